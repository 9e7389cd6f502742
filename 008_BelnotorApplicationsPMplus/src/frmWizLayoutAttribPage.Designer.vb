<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizLayoutAttribPage
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizLayoutAttribPage))
        Me.dgvAttrib = New Belnotor.Applications.Controls.ExtendedDataGridView()
        Me.attribute = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.field = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.value = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.cmdLastValues = New System.Windows.Forms.Button()
        CType(Me.dgvAttrib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvAttrib
        '
        Me.dgvAttrib.AllowUserToAddRows = False
        Me.dgvAttrib.AllowUserToDeleteRows = False
        Me.dgvAttrib.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAttrib.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvAttrib.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvAttrib.ButtonHeightStrain = -2
        Me.dgvAttrib.ButtonMovementX = -1
        Me.dgvAttrib.ButtonMovementY = -1
        Me.dgvAttrib.CellButtonTag = ""
        Me.dgvAttrib.CellButtonText = "..."
        Me.dgvAttrib.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvAttrib.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvAttrib.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttrib.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.attribute, Me.field, Me.value})
        Me.dgvAttrib.DeleteRowByKey = False
        Me.dgvAttrib.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvAttrib.ErrorLabel = Nothing
        Me.dgvAttrib.ErrorLabelMovementX = 0
        Me.dgvAttrib.ErrorLabelMovementY = 2
        Me.dgvAttrib.ErrorType = False
        Me.dgvAttrib.FilterColumn = 0
        Me.dgvAttrib.FilterPictureBox = Nothing
        Me.dgvAttrib.FilterPictureMovementX = -2
        Me.dgvAttrib.FilterPictureMovementY = 1
        Me.dgvAttrib.ForeColorReadOnly = System.Drawing.SystemColors.ControlText
        Me.dgvAttrib.Location = New System.Drawing.Point(234, 81)
        Me.dgvAttrib.Name = "dgvAttrib"
        Me.dgvAttrib.RowTemplate.Height = 20
        Me.dgvAttrib.Size = New System.Drawing.Size(303, 253)
        Me.dgvAttrib.TabIndex = 1
        '
        'attribute
        '
        Me.attribute.AllowedBlank = True
        Me.attribute.AllowedNull = True
        Me.attribute.AutoTextAlign = True
        Me.attribute.ButtonHeight = 0
        Me.attribute.ButtonTag = ""
        Me.attribute.ButtonText = "..."
        Me.attribute.ButtonToolTipText = ""
        Me.attribute.ButtonWidth = 26
        Me.attribute.DataPropertyName = "attribute"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.attribute.DefaultCellStyle = DataGridViewCellStyle1
        Me.attribute.DialogDescription = "Ordner wählen"
        Me.attribute.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.attribute.DialogTag = ""
        Me.attribute.DialogTitle = "Datei wählen"
        Me.attribute.HeaderText = "Attribut"
        Me.attribute.InputType = CType(0, Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType)
        Me.attribute.InvalidChar = ""
        Me.attribute.InvalidCharTag = ""
        Me.attribute.MaxLength = 32767
        Me.attribute.MaxValue = Nothing
        Me.attribute.MinimumWidth = 2
        Me.attribute.MinValue = Nothing
        Me.attribute.Name = "attribute"
        Me.attribute.ReadOnly = True
        Me.attribute.RessoureTag = "3302"
        Me.attribute.ShowButton = False
        Me.attribute.ShowDialog = True
        Me.attribute.Visible = False
        Me.attribute.Width = 2
        '
        'field
        '
        Me.field.AllowedBlank = True
        Me.field.AllowedNull = True
        Me.field.AutoTextAlign = True
        Me.field.ButtonHeight = 0
        Me.field.ButtonTag = ""
        Me.field.ButtonText = "..."
        Me.field.ButtonToolTipText = ""
        Me.field.ButtonWidth = 32
        Me.field.DataPropertyName = "field"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.field.DefaultCellStyle = DataGridViewCellStyle2
        Me.field.DialogDescription = "Ordner wählen"
        Me.field.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.field.DialogTag = ""
        Me.field.DialogTitle = "Datei wählen"
        Me.field.HeaderText = "Bezeichnung"
        Me.field.InputType = CType(0, Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType)
        Me.field.InvalidChar = ""
        Me.field.InvalidCharTag = ""
        Me.field.MaxLength = 32767
        Me.field.MaxValue = Nothing
        Me.field.MinValue = Nothing
        Me.field.Name = "field"
        Me.field.ReadOnly = True
        Me.field.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.field.RessoureTag = "3300"
        Me.field.ShowButton = False
        Me.field.ShowDialog = True
        Me.field.Width = 110
        '
        'value
        '
        Me.value.AllowedBlank = True
        Me.value.AllowedNull = True
        Me.value.AutoTextAlign = True
        Me.value.ButtonHeight = 0
        Me.value.ButtonTag = ""
        Me.value.ButtonText = "..."
        Me.value.ButtonToolTipText = ""
        Me.value.ButtonWidth = 32
        Me.value.DataPropertyName = "value"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.value.DefaultCellStyle = DataGridViewCellStyle3
        Me.value.DialogDescription = "Ordner wählen"
        Me.value.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.value.DialogTag = ""
        Me.value.DialogTitle = "Datei wählen"
        Me.value.HeaderText = "Wert"
        Me.value.InputType = CType(0, Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType)
        Me.value.InvalidChar = ""
        Me.value.InvalidCharTag = ""
        Me.value.MaxLength = 32767
        Me.value.MaxValue = Nothing
        Me.value.MinValue = Nothing
        Me.value.Name = "value"
        Me.value.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.value.RessoureTag = "3301"
        Me.value.ShowButton = False
        Me.value.ShowDialog = True
        Me.value.Width = 140
        '
        'WizardControl
        '
        Me.WizardControl.BackButtonTag = "4001"
        Me.WizardControl.BackButtonText = "< &Zurück"
        Me.WizardControl.BackJumpPage = 0
        Me.WizardControl.ButtonValue = CType(0, Short)
        Me.WizardControl.CancelButtonTag = "4003"
        Me.WizardControl.CancelButtonText = "&Abbrechen"
        Me.WizardControl.CloseButtonTag = ""
        Me.WizardControl.DescriptionTag = "4151"
        Me.WizardControl.DescriptionText = "Beschreibung"
        Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl.EnabledBackButton = True
        Me.WizardControl.EnabledCancelButton = True
        Me.WizardControl.EnabledHelpButton = True
        Me.WizardControl.EnabledNextButton = True
        Me.WizardControl.EnabledRepeatButton = True
        Me.WizardControl.EnabledSaveButton = True
        Me.WizardControl.FormCaption = "Parameter"
        Me.WizardControl.FormReturnValue = 0
        Me.WizardControl.HelpButtonTag = "4000"
        Me.WizardControl.HelpButtonText = "&Hilfe"
        Me.WizardControl.HelpDocItem = CType(23, Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem)
        Me.WizardControl.HelpKey = 0
        Me.WizardControl.InfoTag = Nothing
        Me.WizardControl.InfoText = "Zusammenfassung"
        Me.WizardControl.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl.Name = "WizardControl"
        Me.WizardControl.NextButtonTag = "4002"
        Me.WizardControl.NextButtonText = "&Weiter >"
        Me.WizardControl.NextJumpPage = 0
        Me.WizardControl.PageTypeValue = CType(0, Belnotor.Applications.PMplus.Wizard.WizardpageControl.PageType)
        Me.WizardControl.ProgressBarCustomText = Nothing
        Me.WizardControl.ProgressBarHeight = 16
        Me.WizardControl.ProgressBarTextColor = System.Drawing.Color.Black
        Me.WizardControl.ProgressBarTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WizardControl.ProgressBarTextPositionY = 3.0R
        Me.WizardControl.ProtocolBottom = 11
        Me.WizardControl.ProtocolLeft = 11
        Me.WizardControl.RepeatButtonTag = "4018"
        Me.WizardControl.RepeatButtonText = "Vorgang wiederholen"
        Me.WizardControl.SaveButtonTag = "401"
        Me.WizardControl.SaveButtonText = "Protokoll"
        Me.WizardControl.ShowHelpButton = True
        Me.WizardControl.ShowPicture = False
        Me.WizardControl.ShowProgressBar = False
        Me.WizardControl.ShowProgressBarText = True
        Me.WizardControl.ShowProtocol = False
        Me.WizardControl.ShowRepeatButton = False
        Me.WizardControl.ShowResultinfo = False
        Me.WizardControl.ShowSaveButton = False
        Me.WizardControl.Size = New System.Drawing.Size(559, 392)
        Me.WizardControl.TabIndex = 0
        Me.WizardControl.TitleTag = "4152"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'cmdLastValues
        '
        Me.cmdLastValues.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLastValues.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLastValues.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLastValues.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLastValues.Location = New System.Drawing.Point(12, 358)
        Me.cmdLastValues.Name = "cmdLastValues"
        Me.cmdLastValues.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLastValues.Size = New System.Drawing.Size(123, 25)
        Me.cmdLastValues.TabIndex = 166
        Me.cmdLastValues.Tag = "4128"
        Me.cmdLastValues.Text = "Letzte Eingaben"
        Me.cmdLastValues.UseVisualStyleBackColor = False
        '
        'frmWizLayoutAttribPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.cmdLastValues)
        Me.Controls.Add(Me.dgvAttrib)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizLayoutAttribPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4150"
        Me.Text = "Assistent - Layout-Objekte erstellen"
        CType(Me.dgvAttrib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WizardControl As Belnotor.Applications.PMplus.Wizard.WizardpageControl
    Friend WithEvents dgvAttrib As Belnotor.Applications.Controls.ExtendedDataGridView
    Friend WithEvents attribute As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents field As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents value As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Public WithEvents cmdLastValues As System.Windows.Forms.Button
End Class
