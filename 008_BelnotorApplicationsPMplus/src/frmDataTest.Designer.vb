<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataTest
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataTest))
        Me.tabData = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvAttribIn = New Belnotor.Applications.Controls.ExtendedDataGridView()
        Me.attribute = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.field = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.value = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvAttribOut = New Belnotor.Applications.Controls.ExtendedDataGridView()
        Me.ExtendedDataGridViewTextBoxColumn1 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn2 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn3 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.lblClose = New System.Windows.Forms.Label()
        Me.tabData.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvAttribIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvAttribOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabData
        '
        Me.tabData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabData.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabData.Controls.Add(Me.TabPage1)
        Me.tabData.Controls.Add(Me.TabPage2)
        Me.tabData.Location = New System.Drawing.Point(5, 5)
        Me.tabData.Name = "tabData"
        Me.tabData.SelectedIndex = 0
        Me.tabData.Size = New System.Drawing.Size(470, 259)
        Me.tabData.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvAttribIn)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(462, 230)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Tag = "6411"
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvAttribIn
        '
        Me.dgvAttribIn.AllowUserToAddRows = False
        Me.dgvAttribIn.AllowUserToDeleteRows = False
        Me.dgvAttribIn.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvAttribIn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvAttribIn.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvAttribIn.ButtonHeightStrain = -2
        Me.dgvAttribIn.ButtonMovementX = -1
        Me.dgvAttribIn.ButtonMovementY = -1
        Me.dgvAttribIn.CellButtonTag = ""
        Me.dgvAttribIn.CellButtonText = "..."
        Me.dgvAttribIn.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvAttribIn.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvAttribIn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttribIn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.attribute, Me.field, Me.value})
        Me.dgvAttribIn.DeleteRowByKey = False
        Me.dgvAttribIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAttribIn.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvAttribIn.ErrorLabel = Nothing
        Me.dgvAttribIn.ErrorLabelMovementX = 0
        Me.dgvAttribIn.ErrorLabelMovementY = 2
        Me.dgvAttribIn.ErrorType = False
        Me.dgvAttribIn.FilterColumn = 0
        Me.dgvAttribIn.FilterPictureBox = Nothing
        Me.dgvAttribIn.FilterPictureMovementX = -2
        Me.dgvAttribIn.FilterPictureMovementY = 1
        Me.dgvAttribIn.ForeColorReadOnly = System.Drawing.SystemColors.ControlText
        Me.dgvAttribIn.Location = New System.Drawing.Point(3, 3)
        Me.dgvAttribIn.Name = "dgvAttribIn"
        Me.dgvAttribIn.RowTemplate.Height = 20
        Me.dgvAttribIn.Size = New System.Drawing.Size(456, 224)
        Me.dgvAttribIn.TabIndex = 186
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
        Me.attribute.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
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
        Me.attribute.Width = 120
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
        Me.field.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.field.InvalidChar = ""
        Me.field.InvalidCharTag = ""
        Me.field.MaxLength = 32767
        Me.field.MaxValue = Nothing
        Me.field.MinValue = Nothing
        Me.field.Name = "field"
        Me.field.ReadOnly = True
        Me.field.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.field.RessoureTag = "3303"
        Me.field.ShowButton = False
        Me.field.ShowDialog = True
        Me.field.Width = 120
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
        Me.value.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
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
        Me.value.Width = 160
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvAttribOut)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(462, 230)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Tag = "6412"
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvAttribOut
        '
        Me.dgvAttribOut.AllowUserToAddRows = False
        Me.dgvAttribOut.AllowUserToDeleteRows = False
        Me.dgvAttribOut.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvAttribOut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvAttribOut.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvAttribOut.ButtonHeightStrain = -2
        Me.dgvAttribOut.ButtonMovementX = -1
        Me.dgvAttribOut.ButtonMovementY = -1
        Me.dgvAttribOut.CellButtonTag = ""
        Me.dgvAttribOut.CellButtonText = "..."
        Me.dgvAttribOut.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvAttribOut.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvAttribOut.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttribOut.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ExtendedDataGridViewTextBoxColumn1, Me.ExtendedDataGridViewTextBoxColumn2, Me.ExtendedDataGridViewTextBoxColumn3})
        Me.dgvAttribOut.DeleteRowByKey = False
        Me.dgvAttribOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAttribOut.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvAttribOut.ErrorLabel = Nothing
        Me.dgvAttribOut.ErrorLabelMovementX = 0
        Me.dgvAttribOut.ErrorLabelMovementY = 2
        Me.dgvAttribOut.ErrorType = False
        Me.dgvAttribOut.FilterColumn = 0
        Me.dgvAttribOut.FilterPictureBox = Nothing
        Me.dgvAttribOut.FilterPictureMovementX = -2
        Me.dgvAttribOut.FilterPictureMovementY = 1
        Me.dgvAttribOut.ForeColorReadOnly = System.Drawing.SystemColors.ControlText
        Me.dgvAttribOut.Location = New System.Drawing.Point(3, 3)
        Me.dgvAttribOut.Name = "dgvAttribOut"
        Me.dgvAttribOut.RowTemplate.Height = 20
        Me.dgvAttribOut.Size = New System.Drawing.Size(456, 224)
        Me.dgvAttribOut.TabIndex = 187
        '
        'ExtendedDataGridViewTextBoxColumn1
        '
        Me.ExtendedDataGridViewTextBoxColumn1.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn1.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn1.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn1.DataPropertyName = "attribute"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.ExtendedDataGridViewTextBoxColumn1.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn1.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn1.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn1.HeaderText = "Attribut"
        Me.ExtendedDataGridViewTextBoxColumn1.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn1.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn1.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn1.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn1.MinimumWidth = 2
        Me.ExtendedDataGridViewTextBoxColumn1.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn1.Name = "ExtendedDataGridViewTextBoxColumn1"
        Me.ExtendedDataGridViewTextBoxColumn1.ReadOnly = True
        Me.ExtendedDataGridViewTextBoxColumn1.RessoureTag = "3302"
        Me.ExtendedDataGridViewTextBoxColumn1.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn1.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn1.Width = 120
        '
        'ExtendedDataGridViewTextBoxColumn2
        '
        Me.ExtendedDataGridViewTextBoxColumn2.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn2.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn2.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonWidth = 32
        Me.ExtendedDataGridViewTextBoxColumn2.DataPropertyName = "field"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle5
        Me.ExtendedDataGridViewTextBoxColumn2.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn2.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn2.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn2.HeaderText = "Bezeichnung"
        Me.ExtendedDataGridViewTextBoxColumn2.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn2.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn2.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn2.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn2.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn2.Name = "ExtendedDataGridViewTextBoxColumn2"
        Me.ExtendedDataGridViewTextBoxColumn2.ReadOnly = True
        Me.ExtendedDataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExtendedDataGridViewTextBoxColumn2.RessoureTag = "3303"
        Me.ExtendedDataGridViewTextBoxColumn2.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn2.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn2.Width = 120
        '
        'ExtendedDataGridViewTextBoxColumn3
        '
        Me.ExtendedDataGridViewTextBoxColumn3.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn3.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn3.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonWidth = 32
        Me.ExtendedDataGridViewTextBoxColumn3.DataPropertyName = "value"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        Me.ExtendedDataGridViewTextBoxColumn3.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn3.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn3.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn3.HeaderText = "Wert"
        Me.ExtendedDataGridViewTextBoxColumn3.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn3.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn3.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn3.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn3.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn3.Name = "ExtendedDataGridViewTextBoxColumn3"
        Me.ExtendedDataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExtendedDataGridViewTextBoxColumn3.RessoureTag = "3301"
        Me.ExtendedDataGridViewTextBoxColumn3.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn3.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn3.Width = 160
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(391, 271)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 150
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(180, 271)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(118, 25)
        Me.cmdStart.TabIndex = 148
        Me.cmdStart.Tag = "6413"
        Me.cmdStart.Text = "&Übernehmen"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(304, 271)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 149
        Me.cmdAbbruch.Tag = "6414"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'lblClose
        '
        Me.lblClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblClose.AutoSize = True
        Me.lblClose.ForeColor = System.Drawing.Color.Maroon
        Me.lblClose.Location = New System.Drawing.Point(50, 271)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(39, 13)
        Me.lblClose.TabIndex = 213
        Me.lblClose.Tag = "6415"
        Me.lblClose.Text = "Label1"
        Me.lblClose.Visible = False
        '
        'frmDataTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 304)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.tabData)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "6410"
        Me.Text = "frmDataTest"
        Me.tabData.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvAttribIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvAttribOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tabData As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Friend WithEvents dgvAttribIn As Belnotor.Applications.Controls.ExtendedDataGridView
    Friend WithEvents dgvAttribOut As Belnotor.Applications.Controls.ExtendedDataGridView
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents attribute As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents field As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents value As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn1 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn2 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn3 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
End Class
