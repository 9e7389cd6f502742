<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizLayoutBlocksPage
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizLayoutBlocksPage))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvLegenden = New Belnotor.Applications.Controls.ExtendedDataGridView()
        Me.LegendenId = New Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chandle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.optionslegendenid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsLegenden = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.delLegendeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPktLegende = New System.Windows.Forms.Button()
        Me.cmdLegende = New System.Windows.Forms.Button()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.lblMove = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvLegenden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsLegenden.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dgvLegenden)
        Me.GroupBox1.Controls.Add(Me.cmdPktLegende)
        Me.GroupBox1.Controls.Add(Me.cmdLegende)
        Me.GroupBox1.Location = New System.Drawing.Point(224, 81)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(319, 250)
        Me.GroupBox1.TabIndex = 162
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Legenden"
        '
        'dgvLegenden
        '
        Me.dgvLegenden.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLegenden.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvLegenden.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvLegenden.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvLegenden.ButtonHeightStrain = -2
        Me.dgvLegenden.ButtonMovementX = -1
        Me.dgvLegenden.ButtonMovementY = -1
        Me.dgvLegenden.CellButtonTag = ""
        Me.dgvLegenden.CellButtonText = "..."
        Me.dgvLegenden.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvLegenden.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvLegenden.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLegenden.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LegendenId, Me.Column1, Me.chandle, Me.optionslegendenid})
        Me.dgvLegenden.ContextMenuStrip = Me.cmsLegenden
        Me.dgvLegenden.DeleteRowByKey = True
        Me.dgvLegenden.ErrorLabel = Nothing
        Me.dgvLegenden.ErrorLabelMovementX = 0
        Me.dgvLegenden.ErrorLabelMovementY = 2
        Me.dgvLegenden.ErrorType = False
        Me.dgvLegenden.FilterColumn = 0
        Me.dgvLegenden.FilterPictureBox = Nothing
        Me.dgvLegenden.FilterPictureMovementX = -2
        Me.dgvLegenden.FilterPictureMovementY = 1
        Me.dgvLegenden.ForeColorReadOnly = System.Drawing.SystemColors.InactiveCaptionText
        Me.dgvLegenden.Location = New System.Drawing.Point(14, 19)
        Me.dgvLegenden.Name = "dgvLegenden"
        Me.dgvLegenden.Size = New System.Drawing.Size(294, 179)
        Me.dgvLegenden.TabIndex = 164
        Me.dgvLegenden.Tag = "1425"
        '
        'LegendenId
        '
        Me.LegendenId.AllowedBlank = True
        Me.LegendenId.AllowedNull = True
        Me.LegendenId.AutoTextAlign = False
        Me.LegendenId.ButtonHeight = 0
        Me.LegendenId.ButtonTag = ""
        Me.LegendenId.ButtonText = "..."
        Me.LegendenId.ButtonToolTipText = ""
        Me.LegendenId.ButtonWidth = 26
        Me.LegendenId.DeleteKeyText = ""
        Me.LegendenId.DeleteKeyValue = Nothing
        Me.LegendenId.DialogDescription = "Ordner wählen"
        Me.LegendenId.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.LegendenId.DialogTag = ""
        Me.LegendenId.DialogTitle = "Datei wählen"
        Me.LegendenId.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.LegendenId.HeaderText = "Legenden"
        Me.LegendenId.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn.ValueType.Integer
        Me.LegendenId.InvalidChar = ""
        Me.LegendenId.InvalidCharTag = ""
        Me.LegendenId.MaxLength = 32767
        Me.LegendenId.MaxValue = Nothing
        Me.LegendenId.MinValue = Nothing
        Me.LegendenId.Name = "LegendenId"
        Me.LegendenId.RessoureTag = ""
        Me.LegendenId.ShowButton = False
        Me.LegendenId.ShowDialog = True
        Me.LegendenId.Width = 240
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "OptionsId"
        Me.Column1.HeaderText = "OptionsId"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        '
        'chandle
        '
        Me.chandle.DataPropertyName = "chandle"
        Me.chandle.HeaderText = "chandle"
        Me.chandle.Name = "chandle"
        Me.chandle.Visible = False
        '
        'optionslegendenid
        '
        Me.optionslegendenid.DataPropertyName = "optionslegendenid"
        Me.optionslegendenid.HeaderText = "optionslegendenid"
        Me.optionslegendenid.Name = "optionslegendenid"
        Me.optionslegendenid.Visible = False
        '
        'cmsLegenden
        '
        Me.cmsLegenden.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.delLegendeToolStripMenuItem})
        Me.cmsLegenden.Name = "cmsLegenden"
        Me.cmsLegenden.Size = New System.Drawing.Size(163, 26)
        '
        'delLegendeToolStripMenuItem
        '
        Me.delLegendeToolStripMenuItem.Name = "delLegendeToolStripMenuItem"
        Me.delLegendeToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.delLegendeToolStripMenuItem.Text = "Vorgabe löschen"
        '
        'cmdPktLegende
        '
        Me.cmdPktLegende.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPktLegende.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPktLegende.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPktLegende.Enabled = False
        Me.cmdPktLegende.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPktLegende.Location = New System.Drawing.Point(101, 213)
        Me.cmdPktLegende.Name = "cmdPktLegende"
        Me.cmdPktLegende.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPktLegende.Size = New System.Drawing.Size(81, 25)
        Me.cmdPktLegende.TabIndex = 162
        Me.cmdPktLegende.Tag = "4182"
        Me.cmdPktLegende.Text = "Position"
        Me.cmdPktLegende.UseVisualStyleBackColor = False
        '
        'cmdLegende
        '
        Me.cmdLegende.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLegende.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLegende.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLegende.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLegende.Location = New System.Drawing.Point(14, 213)
        Me.cmdLegende.Name = "cmdLegende"
        Me.cmdLegende.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLegende.Size = New System.Drawing.Size(81, 25)
        Me.cmdLegende.TabIndex = 160
        Me.cmdLegende.Tag = "4181"
        Me.cmdLegende.Text = "Auswahl"
        Me.cmdLegende.UseVisualStyleBackColor = False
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
        Me.WizardControl.DescriptionTag = "4046"
        Me.WizardControl.DescriptionText = "Wählen Sie weitere Legenden aus, die Sie in das Layout eingefügen möchten. "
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
        Me.WizardControl.HelpDocItem = CType(25, Global.Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem)
        Me.WizardControl.HelpKey = 0
        Me.WizardControl.InfoTag = Nothing
        Me.WizardControl.InfoText = "Zusammenfassung"
        Me.WizardControl.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl.Name = "WizardControl"
        Me.WizardControl.NextButtonTag = "4002"
        Me.WizardControl.NextButtonText = "&Weiter >"
        Me.WizardControl.NextJumpPage = 0
        Me.WizardControl.PageTypeValue = Belnotor.Applications.PMplus.Wizard.WizardpageControl.PageType.Wizard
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
        Me.WizardControl.TitleTag = "4047"
        Me.WizardControl.TitleText = "Weitere Legenden einfügen"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'lblMove
        '
        Me.lblMove.AutoSize = True
        Me.lblMove.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMove.Location = New System.Drawing.Point(22, 370)
        Me.lblMove.Name = "lblMove"
        Me.lblMove.Size = New System.Drawing.Size(145, 13)
        Me.lblMove.TabIndex = 194
        Me.lblMove.Tag = "4140"
        Me.lblMove.Text = "Neuen Mittelpunkt angeben: "
        Me.lblMove.Visible = False
        '
        'frmWizLayoutBlocksPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.lblMove)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizLayoutBlocksPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4180"
        Me.Text = "Assistent - Layout-Objekte erstellen"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvLegenden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsLegenden.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WizardControl As Belnotor.Applications.PMplus.Wizard.WizardpageControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdPktLegende As System.Windows.Forms.Button
    Public WithEvents cmdLegende As System.Windows.Forms.Button
    Friend WithEvents dgvLegenden As Belnotor.Applications.Controls.ExtendedDataGridView
    Friend WithEvents cmsLegenden As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents delLegendeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblMove As System.Windows.Forms.Label
    Friend WithEvents LegendenId As Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chandle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents optionslegendenid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
