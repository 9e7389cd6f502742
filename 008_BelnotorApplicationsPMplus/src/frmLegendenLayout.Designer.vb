<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegendenLayout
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
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenLayout))
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cboTemplateFile = New Belnotor.Applications.Controls.ExtendedComboBox
		Me.cboPosition = New Belnotor.Applications.Controls.ExtendedComboBox
		Me.lblTemplateFile = New System.Windows.Forms.Label
		Me.lblCadLayout = New System.Windows.Forms.Label
		Me.lblPosition = New System.Windows.Forms.Label
		Me.cboLegLayout = New Belnotor.Applications.Controls.ExtendedComboBox
		Me.lblLegLayout = New System.Windows.Forms.Label
		Me.cmdAddLayout = New System.Windows.Forms.Button
		Me.cmdDelLayout = New System.Windows.Forms.Button
		Me.cboCadLayout = New Belnotor.Applications.Controls.ExtendedComboBox
		Me.errProv = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.cmdEditTemplate = New System.Windows.Forms.Button
		CType(Me.errProv, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdSave
		'
		Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(301, 213)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 25)
		Me.cmdSave.TabIndex = 19
		Me.cmdSave.Tag = "4802"
		Me.cmdSave.Text = "&Übernehmen"
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Enabled = False
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(214, 213)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.TabIndex = 18
		Me.cmdOK.Tag = "4801"
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(388, 213)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
		Me.cmdCancel.TabIndex = 20
		Me.cmdCancel.Tag = "4803"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cboTemplateFile
		'
		Me.cboTemplateFile.AllowedBlank = False
		Me.cboTemplateFile.AllowedNull = True
		Me.cboTemplateFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cboTemplateFile.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cboTemplateFile.ButtonDistanceLeft = 3
		Me.cboTemplateFile.ButtonDistanceTop = -3
		Me.cboTemplateFile.ButtonHeight = 26
		Me.cboTemplateFile.ButtonTag = ""
		Me.cboTemplateFile.ButtonText = "Durchsuchen ..."
		Me.cboTemplateFile.ButtonToolTipText = ""
		Me.cboTemplateFile.ButtonWidth = 100
		Me.cboTemplateFile.DataSourceTag = ""
		Me.cboTemplateFile.DeleteKeyText = ""
		Me.cboTemplateFile.DeleteKeyValue = Nothing
		Me.cboTemplateFile.DeleteTextValue = False
		Me.cboTemplateFile.DialogDescription = "Ordner wählen"
		Me.cboTemplateFile.DialogFilter = "Alle Dateien (*.*)|*.*"
		Me.cboTemplateFile.DialogTag = ""
		Me.cboTemplateFile.DialogTitle = "Datei wählen"
		Me.cboTemplateFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTemplateFile.FormattingEnabled = True
		Me.cboTemplateFile.GenerateKeys = True
		Me.cboTemplateFile.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
		Me.cboTemplateFile.InvalidChar = ""
		Me.cboTemplateFile.InvalidCharTag = ""
		Me.cboTemplateFile.Location = New System.Drawing.Point(122, 82)
		Me.cboTemplateFile.MaxValue = Nothing
		Me.cboTemplateFile.MinValue = Nothing
		Me.cboTemplateFile.Name = "cboTemplateFile"
		Me.cboTemplateFile.ShowButton = False
		Me.cboTemplateFile.ShowDialog = True
		Me.cboTemplateFile.Size = New System.Drawing.Size(346, 21)
		Me.cboTemplateFile.Sorted = True
		Me.cboTemplateFile.TabIndex = 95
		Me.cboTemplateFile.TotalWidth = 449
		'
		'cboPosition
		'
		Me.cboPosition.AllowedBlank = True
		Me.cboPosition.AllowedNull = True
		Me.cboPosition.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cboPosition.ButtonDistanceLeft = 3
		Me.cboPosition.ButtonDistanceTop = -3
		Me.cboPosition.ButtonHeight = 26
		Me.cboPosition.ButtonTag = ""
		Me.cboPosition.ButtonText = "Durchsuchen ..."
		Me.cboPosition.ButtonToolTipText = ""
		Me.cboPosition.ButtonWidth = 100
		Me.cboPosition.DataSourceTag = ""
		Me.cboPosition.DeleteKeyText = ""
		Me.cboPosition.DeleteKeyValue = Nothing
		Me.cboPosition.DeleteTextValue = False
		Me.cboPosition.DialogDescription = "Ordner wählen"
		Me.cboPosition.DialogFilter = "Alle Dateien (*.*)|*.*"
		Me.cboPosition.DialogTag = ""
		Me.cboPosition.DialogTitle = "Datei wählen"
		Me.cboPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPosition.FormattingEnabled = True
		Me.cboPosition.GenerateKeys = True
		Me.cboPosition.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
		Me.cboPosition.InvalidChar = ""
		Me.cboPosition.InvalidCharTag = ""
		Me.cboPosition.Location = New System.Drawing.Point(122, 138)
		Me.cboPosition.MaxValue = Nothing
		Me.cboPosition.MinValue = Nothing
		Me.cboPosition.Name = "cboPosition"
		Me.cboPosition.ShowButton = False
		Me.cboPosition.ShowDialog = True
		Me.cboPosition.Size = New System.Drawing.Size(204, 21)
		Me.cboPosition.TabIndex = 97
		Me.cboPosition.TotalWidth = 307
		'
		'lblTemplateFile
		'
		Me.lblTemplateFile.Location = New System.Drawing.Point(-4, 85)
		Me.lblTemplateFile.Name = "lblTemplateFile"
		Me.lblTemplateFile.Size = New System.Drawing.Size(120, 14)
		Me.lblTemplateFile.TabIndex = 98
		Me.lblTemplateFile.Tag = "4807"
		Me.lblTemplateFile.Text = "Vorlagedatei:"
		Me.lblTemplateFile.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCadLayout
		'
		Me.lblCadLayout.Location = New System.Drawing.Point(-4, 168)
		Me.lblCadLayout.Name = "lblCadLayout"
		Me.lblCadLayout.Size = New System.Drawing.Size(120, 14)
		Me.lblCadLayout.TabIndex = 99
		Me.lblCadLayout.Tag = "4809"
		Me.lblCadLayout.Text = "Layout:"
		Me.lblCadLayout.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPosition
		'
		Me.lblPosition.Location = New System.Drawing.Point(-4, 141)
		Me.lblPosition.Name = "lblPosition"
		Me.lblPosition.Size = New System.Drawing.Size(120, 14)
		Me.lblPosition.TabIndex = 100
		Me.lblPosition.Tag = "4808"
		Me.lblPosition.Text = "Positionierung:"
		Me.lblPosition.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cboLegLayout
		'
		Me.cboLegLayout.AllowedBlank = True
		Me.cboLegLayout.AllowedNull = True
		Me.cboLegLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cboLegLayout.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cboLegLayout.ButtonDistanceLeft = 3
		Me.cboLegLayout.ButtonDistanceTop = -3
		Me.cboLegLayout.ButtonHeight = 26
		Me.cboLegLayout.ButtonTag = ""
		Me.cboLegLayout.ButtonText = "Durchsuchen ..."
		Me.cboLegLayout.ButtonToolTipText = ""
		Me.cboLegLayout.ButtonWidth = 100
		Me.cboLegLayout.DataSourceTag = ""
		Me.cboLegLayout.DeleteKeyText = ""
		Me.cboLegLayout.DeleteKeyValue = Nothing
		Me.cboLegLayout.DeleteTextValue = False
		Me.cboLegLayout.DialogDescription = "Ordner wählen"
		Me.cboLegLayout.DialogFilter = "Alle Dateien (*.*)|*.*"
		Me.cboLegLayout.DialogTag = ""
		Me.cboLegLayout.DialogTitle = "Datei wählen"
		Me.cboLegLayout.FormattingEnabled = True
		Me.cboLegLayout.GenerateKeys = True
		Me.cboLegLayout.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
		Me.cboLegLayout.InvalidChar = ""
		Me.cboLegLayout.InvalidCharTag = ""
		Me.cboLegLayout.Location = New System.Drawing.Point(122, 19)
		Me.cboLegLayout.MaxValue = Nothing
		Me.cboLegLayout.MinValue = Nothing
		Me.cboLegLayout.Name = "cboLegLayout"
		Me.cboLegLayout.ShowButton = False
		Me.cboLegLayout.ShowDialog = True
		Me.cboLegLayout.Size = New System.Drawing.Size(346, 21)
		Me.cboLegLayout.Sorted = True
		Me.cboLegLayout.TabIndex = 96
		Me.cboLegLayout.TotalWidth = 449
		'
		'lblLegLayout
		'
		Me.lblLegLayout.Location = New System.Drawing.Point(-4, 22)
		Me.lblLegLayout.Name = "lblLegLayout"
		Me.lblLegLayout.Size = New System.Drawing.Size(120, 14)
		Me.lblLegLayout.TabIndex = 98
		Me.lblLegLayout.Tag = "4804"
		Me.lblLegLayout.Text = "Legendenabschnitt:"
		Me.lblLegLayout.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdAddLayout
		'
		Me.cmdAddLayout.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddLayout.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddLayout.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddLayout.Location = New System.Drawing.Point(122, 45)
		Me.cmdAddLayout.Name = "cmdAddLayout"
		Me.cmdAddLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddLayout.Size = New System.Drawing.Size(81, 25)
		Me.cmdAddLayout.TabIndex = 102
		Me.cmdAddLayout.Tag = "4805"
		Me.cmdAddLayout.Text = "Hinzufügen"
		Me.cmdAddLayout.UseVisualStyleBackColor = False
		'
		'cmdDelLayout
		'
		Me.cmdDelLayout.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelLayout.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelLayout.Enabled = False
		Me.cmdDelLayout.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelLayout.Location = New System.Drawing.Point(209, 45)
		Me.cmdDelLayout.Name = "cmdDelLayout"
		Me.cmdDelLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelLayout.Size = New System.Drawing.Size(81, 25)
		Me.cmdDelLayout.TabIndex = 103
		Me.cmdDelLayout.Tag = "4806"
		Me.cmdDelLayout.Text = "Entfernen"
		Me.cmdDelLayout.UseVisualStyleBackColor = False
		'
		'cboCadLayout
		'
		Me.cboCadLayout.AllowedBlank = True
		Me.cboCadLayout.AllowedNull = True
		Me.cboCadLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cboCadLayout.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cboCadLayout.ButtonDistanceLeft = 3
		Me.cboCadLayout.ButtonDistanceTop = -3
		Me.cboCadLayout.ButtonHeight = 26
		Me.cboCadLayout.ButtonTag = ""
		Me.cboCadLayout.ButtonText = "Durchsuchen ..."
		Me.cboCadLayout.ButtonToolTipText = ""
		Me.cboCadLayout.ButtonWidth = 100
		Me.cboCadLayout.DataSourceTag = ""
		Me.cboCadLayout.DeleteKeyText = ""
		Me.cboCadLayout.DeleteKeyValue = Nothing
		Me.cboCadLayout.DeleteTextValue = False
		Me.cboCadLayout.DialogDescription = "Ordner wählen"
		Me.cboCadLayout.DialogFilter = "Alle Dateien (*.*)|*.*"
		Me.cboCadLayout.DialogTag = ""
		Me.cboCadLayout.DialogTitle = "Datei wählen"
		Me.cboCadLayout.FormattingEnabled = True
		Me.cboCadLayout.GenerateKeys = True
		Me.cboCadLayout.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
		Me.cboCadLayout.InvalidChar = ""
		Me.cboCadLayout.InvalidCharTag = ""
		Me.cboCadLayout.Location = New System.Drawing.Point(122, 165)
		Me.cboCadLayout.MaxValue = Nothing
		Me.cboCadLayout.MinValue = Nothing
		Me.cboCadLayout.Name = "cboCadLayout"
		Me.cboCadLayout.ShowButton = False
		Me.cboCadLayout.ShowDialog = True
		Me.cboCadLayout.Size = New System.Drawing.Size(346, 21)
		Me.cboCadLayout.Sorted = True
		Me.cboCadLayout.TabIndex = 105
		Me.cboCadLayout.TotalWidth = 449
		'
		'errProv
		'
		Me.errProv.ContainerControl = Me
		'
		'cmdEditTemplate
		'
		Me.cmdEditTemplate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEditTemplate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditTemplate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditTemplate.Location = New System.Drawing.Point(122, 107)
		Me.cmdEditTemplate.Name = "cmdEditTemplate"
		Me.cmdEditTemplate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditTemplate.Size = New System.Drawing.Size(81, 25)
		Me.cmdEditTemplate.TabIndex = 103
		Me.cmdEditTemplate.Tag = "4810"
		Me.cmdEditTemplate.Text = "Bearbeiten"
		Me.cmdEditTemplate.UseVisualStyleBackColor = False
		'
		'frmLegendenLayout
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(482, 249)
		Me.Controls.Add(Me.cboCadLayout)
		Me.Controls.Add(Me.cmdAddLayout)
		Me.Controls.Add(Me.cmdEditTemplate)
		Me.Controls.Add(Me.cmdDelLayout)
		Me.Controls.Add(Me.lblLegLayout)
		Me.Controls.Add(Me.lblTemplateFile)
		Me.Controls.Add(Me.lblCadLayout)
		Me.Controls.Add(Me.lblPosition)
		Me.Controls.Add(Me.cboTemplateFile)
		Me.Controls.Add(Me.cboLegLayout)
		Me.Controls.Add(Me.cboPosition)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(1200, 288)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(406, 288)
		Me.Name = "frmLegendenLayout"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "4800"
		Me.Text = "Optionen Legendenlayout"
		CType(Me.errProv, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents cboTemplateFile As Belnotor.Applications.Controls.ExtendedComboBox
	Friend WithEvents cboPosition As Belnotor.Applications.Controls.ExtendedComboBox
	Friend WithEvents lblTemplateFile As System.Windows.Forms.Label
	Friend WithEvents lblCadLayout As System.Windows.Forms.Label
	Friend WithEvents lblPosition As System.Windows.Forms.Label
	Friend WithEvents cboLegLayout As Belnotor.Applications.Controls.ExtendedComboBox
	Friend WithEvents lblLegLayout As System.Windows.Forms.Label
	Public WithEvents cmdAddLayout As System.Windows.Forms.Button
	Public WithEvents cmdDelLayout As System.Windows.Forms.Button
	Friend WithEvents cboCadLayout As Belnotor.Applications.Controls.ExtendedComboBox
	Friend WithEvents errProv As System.Windows.Forms.ErrorProvider
	Public WithEvents cmdEditTemplate As System.Windows.Forms.Button
End Class
