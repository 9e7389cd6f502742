<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizLayoutProperties
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizLayoutProperties))
        Me.wizPageCtl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl
        Me.fraRename = New System.Windows.Forms.GroupBox
        Me.txtPlanBez = New Belnotor.Applications.Controls.ExtendedTextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblStil = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblFormat = New System.Windows.Forms.Label
        Me.cboPlotstil = New Belnotor.Applications.Controls.ExtendedComboBox
        Me.fraAusrichtung = New System.Windows.Forms.GroupBox
        Me._optAusrichtung = New System.Windows.Forms.RadioButton
        Me._optAusrichtung_1 = New System.Windows.Forms.RadioButton
        Me._optAusrichtung_0 = New System.Windows.Forms.RadioButton
        Me.cboFormat = New Belnotor.Applications.Controls.ExtendedComboBox
        Me.cboPlotter = New Belnotor.Applications.Controls.ExtendedComboBox
        Me.fraRename.SuspendLayout()
        Me.fraAusrichtung.SuspendLayout()
        Me.SuspendLayout()
        '
        'wizPageCtl
        '
        Me.wizPageCtl.BackButtonTag = "4001"
        Me.wizPageCtl.BackButtonText = "< &Zurück"
        Me.wizPageCtl.BackJumpPage = 0
        Me.wizPageCtl.ButtonValue = CType(0, Short)
        Me.wizPageCtl.CancelButtonTag = "4003"
        Me.wizPageCtl.CancelButtonText = "&Abbrechen"
        Me.wizPageCtl.CloseButtonTag = ""
        Me.wizPageCtl.DescriptionTag = "1482"
        Me.wizPageCtl.DescriptionText = "Beschreibung"
        Me.wizPageCtl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wizPageCtl.EnabledBackButton = False
        Me.wizPageCtl.EnabledCancelButton = True
        Me.wizPageCtl.EnabledHelpButton = True
        Me.wizPageCtl.EnabledNextButton = False
        Me.wizPageCtl.EnabledRepeatButton = True
        Me.wizPageCtl.EnabledSaveButton = True
        Me.wizPageCtl.FormCaption = "Parameter"
        Me.wizPageCtl.FormReturnValue = 0
        Me.wizPageCtl.HelpButtonTag = "4000"
        Me.wizPageCtl.HelpButtonText = "&Hilfe"
        Me.wizPageCtl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizlayoutproperties
        Me.wizPageCtl.HelpKey = 0
        Me.wizPageCtl.InfoTag = Nothing
        Me.wizPageCtl.InfoText = "Zusammenfassung"
        Me.wizPageCtl.Location = New System.Drawing.Point(0, 0)
        Me.wizPageCtl.Name = "wizPageCtl"
        Me.wizPageCtl.NextButtonTag = "4002"
        Me.wizPageCtl.NextButtonText = "&Weiter >"
        Me.wizPageCtl.NextJumpPage = 0
        Me.wizPageCtl.PageTypeValue = Belnotor.Applications.PMplus.Wizard.WizardpageControl.PageType.Wizard
        Me.wizPageCtl.ProgressBarCustomText = Nothing
        Me.wizPageCtl.ProgressBarHeight = 16
        Me.wizPageCtl.ProgressBarTextColor = System.Drawing.Color.Black
        Me.wizPageCtl.ProgressBarTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.wizPageCtl.ProgressBarTextPositionY = 3
        Me.wizPageCtl.ProtocolBottom = 11
        Me.wizPageCtl.ProtocolLeft = 11
        Me.wizPageCtl.RepeatButtonTag = "4018"
        Me.wizPageCtl.RepeatButtonText = "Vorgang wiederholen"
        Me.wizPageCtl.SaveButtonTag = "4006"
        Me.wizPageCtl.SaveButtonText = "Protokoll"
        Me.wizPageCtl.ShowHelpButton = True
        Me.wizPageCtl.ShowPicture = False
        Me.wizPageCtl.ShowProgressBar = False
        Me.wizPageCtl.ShowProgressBarText = False
        Me.wizPageCtl.ShowProtocol = False
        Me.wizPageCtl.ShowRepeatButton = False
        Me.wizPageCtl.ShowResultinfo = False
        Me.wizPageCtl.ShowSaveButton = False
        Me.wizPageCtl.Size = New System.Drawing.Size(504, 348)
        Me.wizPageCtl.TabIndex = 0
        Me.wizPageCtl.TitleTag = "1481"
        Me.wizPageCtl.TitleText = "Titel"
        Me.wizPageCtl.WizardpageImage = CType(resources.GetObject("wizPageCtl.WizardpageImage"), System.Drawing.Image)
        '
        'fraRename
        '
        Me.fraRename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraRename.Controls.Add(Me.txtPlanBez)
        Me.fraRename.Controls.Add(Me.Label16)
        Me.fraRename.Location = New System.Drawing.Point(35, 239)
        Me.fraRename.Name = "fraRename"
        Me.fraRename.Size = New System.Drawing.Size(435, 53)
        Me.fraRename.TabIndex = 173
        Me.fraRename.TabStop = False
        Me.fraRename.Tag = "1472"
        Me.fraRename.Text = "Layouts umbenennen"
        '
        'txtPlanBez
        '
        Me.txtPlanBez.AcceptsReturn = True
        Me.txtPlanBez.AllowedBlank = True
        Me.txtPlanBez.AllowedNull = True
        Me.txtPlanBez.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlanBez.AutoTextAlign = True
        Me.txtPlanBez.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlanBez.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPlanBez.ButtonDistanceLeft = 3
        Me.txtPlanBez.ButtonDistanceTop = -3
        Me.txtPlanBez.ButtonHeight = 26
        Me.txtPlanBez.ButtonTag = ""
        Me.txtPlanBez.ButtonText = "Durchsuchen ..."
        Me.txtPlanBez.ButtonToolTipText = ""
        Me.txtPlanBez.ButtonWidth = 100
        Me.txtPlanBez.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlanBez.DefaultNumericValue = 0
        Me.txtPlanBez.DialogDescription = "Ordner wählen"
        Me.txtPlanBez.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPlanBez.DialogTag = ""
        Me.txtPlanBez.DialogTitle = "Datei wählen"
        Me.txtPlanBez.ErrorHandlerTag = "300"
        Me.txtPlanBez.ErrorTag = ""
        Me.txtPlanBez.ErrorText = "Ungültiger Wert!"
        Me.txtPlanBez.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlanBez.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtPlanBez.InvalidChar = ""
        Me.txtPlanBez.InvalidCharTag = ""
        Me.txtPlanBez.Location = New System.Drawing.Point(90, 19)
        Me.txtPlanBez.MaxLength = 0
        Me.txtPlanBez.MaxValue = Nothing
        Me.txtPlanBez.MinValue = Nothing
        Me.txtPlanBez.Name = "txtPlanBez"
        Me.txtPlanBez.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlanBez.ShowButton = False
        Me.txtPlanBez.ShowDialog = True
        Me.txtPlanBez.Size = New System.Drawing.Size(332, 20)
        Me.txtPlanBez.TabIndex = 165
        Me.txtPlanBez.Tag = "1474"
        Me.txtPlanBez.TotalWidth = 435
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(78, 20)
        Me.Label16.TabIndex = 166
        Me.Label16.Tag = "1473"
        Me.Label16.Text = "Bezeichnung:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStil
        '
        Me.lblStil.BackColor = System.Drawing.SystemColors.Control
        Me.lblStil.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStil.Location = New System.Drawing.Point(38, 155)
        Me.lblStil.Name = "lblStil"
        Me.lblStil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStil.Size = New System.Drawing.Size(65, 17)
        Me.lblStil.TabIndex = 170
        Me.lblStil.Text = "Plotstil:"
        Me.lblStil.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(38, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(65, 17)
        Me.Label7.TabIndex = 171
        Me.Label7.Text = "Plotter:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFormat
        '
        Me.lblFormat.BackColor = System.Drawing.SystemColors.Control
        Me.lblFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormat.Location = New System.Drawing.Point(25, 120)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormat.Size = New System.Drawing.Size(78, 18)
        Me.lblFormat.TabIndex = 172
        Me.lblFormat.Text = "Papierformat:"
        Me.lblFormat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboPlotstil
        '
        Me.cboPlotstil.AllowedBlank = True
        Me.cboPlotstil.AllowedNull = True
        Me.cboPlotstil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPlotstil.BackColor = System.Drawing.SystemColors.Window
        Me.cboPlotstil.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboPlotstil.ButtonDistanceLeft = 3
        Me.cboPlotstil.ButtonDistanceTop = -3
        Me.cboPlotstil.ButtonHeight = 26
        Me.cboPlotstil.ButtonTag = ""
        Me.cboPlotstil.ButtonText = "Durchsuchen ..."
        Me.cboPlotstil.ButtonToolTipText = ""
        Me.cboPlotstil.ButtonWidth = 100
        Me.cboPlotstil.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPlotstil.DataSourceTag = ""
        Me.cboPlotstil.DeleteKeyText = ""
        Me.cboPlotstil.DeleteKeyValue = Nothing
        Me.cboPlotstil.DeleteTextValue = True
        Me.cboPlotstil.DialogDescription = "Ordner wählen"
        Me.cboPlotstil.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPlotstil.DialogTag = ""
        Me.cboPlotstil.DialogTitle = "Datei wählen"
        Me.cboPlotstil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlotstil.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPlotstil.GenerateKeys = True
        Me.cboPlotstil.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPlotstil.InvalidChar = ""
        Me.cboPlotstil.InvalidCharTag = ""
        Me.cboPlotstil.Location = New System.Drawing.Point(108, 152)
        Me.cboPlotstil.MaxValue = Nothing
        Me.cboPlotstil.MinValue = Nothing
        Me.cboPlotstil.Name = "cboPlotstil"
        Me.cboPlotstil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPlotstil.ShowButton = False
        Me.cboPlotstil.ShowDialog = True
        Me.cboPlotstil.Size = New System.Drawing.Size(362, 21)
        Me.cboPlotstil.TabIndex = 168
        Me.cboPlotstil.Tag = "1239"
        Me.cboPlotstil.TotalWidth = 465
        '
        'fraAusrichtung
        '
        Me.fraAusrichtung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraAusrichtung.BackColor = System.Drawing.SystemColors.Control
        Me.fraAusrichtung.Controls.Add(Me._optAusrichtung)
        Me.fraAusrichtung.Controls.Add(Me._optAusrichtung_1)
        Me.fraAusrichtung.Controls.Add(Me._optAusrichtung_0)
        Me.fraAusrichtung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAusrichtung.Location = New System.Drawing.Point(34, 184)
        Me.fraAusrichtung.Name = "fraAusrichtung"
        Me.fraAusrichtung.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAusrichtung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAusrichtung.Size = New System.Drawing.Size(436, 49)
        Me.fraAusrichtung.TabIndex = 169
        Me.fraAusrichtung.TabStop = False
        Me.fraAusrichtung.Tag = "1471"
        Me.fraAusrichtung.Text = "Zeichnungsausrichtung"
        '
        '_optAusrichtung
        '
        Me._optAusrichtung.BackColor = System.Drawing.SystemColors.Control
        Me._optAusrichtung.Checked = True
        Me._optAusrichtung.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAusrichtung.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optAusrichtung.Location = New System.Drawing.Point(74, 16)
        Me._optAusrichtung.Name = "_optAusrichtung"
        Me._optAusrichtung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAusrichtung.Size = New System.Drawing.Size(103, 25)
        Me._optAusrichtung.TabIndex = 7
        Me._optAusrichtung.TabStop = True
        Me._optAusrichtung.Tag = "1475"
        Me._optAusrichtung.Text = "Keine Änderung"
        Me._optAusrichtung.UseVisualStyleBackColor = False
        '
        '_optAusrichtung_1
        '
        Me._optAusrichtung_1.BackColor = System.Drawing.SystemColors.Control
        Me._optAusrichtung_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAusrichtung_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optAusrichtung_1.Location = New System.Drawing.Point(319, 16)
        Me._optAusrichtung_1.Name = "_optAusrichtung_1"
        Me._optAusrichtung_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAusrichtung_1.Size = New System.Drawing.Size(81, 25)
        Me._optAusrichtung_1.TabIndex = 6
        Me._optAusrichtung_1.Tag = "1041"
        Me._optAusrichtung_1.Text = "Querformat"
        Me._optAusrichtung_1.UseVisualStyleBackColor = False
        '
        '_optAusrichtung_0
        '
        Me._optAusrichtung_0.BackColor = System.Drawing.SystemColors.Control
        Me._optAusrichtung_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAusrichtung_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optAusrichtung_0.Location = New System.Drawing.Point(205, 16)
        Me._optAusrichtung_0.Name = "_optAusrichtung_0"
        Me._optAusrichtung_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAusrichtung_0.Size = New System.Drawing.Size(81, 25)
        Me._optAusrichtung_0.TabIndex = 5
        Me._optAusrichtung_0.Tag = "1240"
        Me._optAusrichtung_0.Text = "Hochformat"
        Me._optAusrichtung_0.UseVisualStyleBackColor = False
        '
        'cboFormat
        '
        Me.cboFormat.AllowedBlank = True
        Me.cboFormat.AllowedNull = True
        Me.cboFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFormat.BackColor = System.Drawing.SystemColors.Window
        Me.cboFormat.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboFormat.ButtonDistanceLeft = 3
        Me.cboFormat.ButtonDistanceTop = -3
        Me.cboFormat.ButtonHeight = 26
        Me.cboFormat.ButtonTag = ""
        Me.cboFormat.ButtonText = "Durchsuchen ..."
        Me.cboFormat.ButtonToolTipText = ""
        Me.cboFormat.ButtonWidth = 100
        Me.cboFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFormat.DataSourceTag = ""
        Me.cboFormat.DeleteKeyText = ""
        Me.cboFormat.DeleteKeyValue = Nothing
        Me.cboFormat.DeleteTextValue = True
        Me.cboFormat.DialogDescription = "Ordner wählen"
        Me.cboFormat.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboFormat.DialogTag = ""
        Me.cboFormat.DialogTitle = "Datei wählen"
        Me.cboFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormat.Enabled = False
        Me.cboFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFormat.GenerateKeys = True
        Me.cboFormat.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboFormat.InvalidChar = ""
        Me.cboFormat.InvalidCharTag = ""
        Me.cboFormat.Location = New System.Drawing.Point(108, 117)
        Me.cboFormat.MaxValue = Nothing
        Me.cboFormat.MinValue = Nothing
        Me.cboFormat.Name = "cboFormat"
        Me.cboFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFormat.ShowButton = False
        Me.cboFormat.ShowDialog = True
        Me.cboFormat.Size = New System.Drawing.Size(362, 21)
        Me.cboFormat.TabIndex = 167
        Me.cboFormat.Tag = "1238"
        Me.cboFormat.TotalWidth = 465
        '
        'cboPlotter
        '
        Me.cboPlotter.AllowedBlank = True
        Me.cboPlotter.AllowedNull = True
        Me.cboPlotter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPlotter.BackColor = System.Drawing.SystemColors.Window
        Me.cboPlotter.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboPlotter.ButtonDistanceLeft = 3
        Me.cboPlotter.ButtonDistanceTop = -3
        Me.cboPlotter.ButtonHeight = 26
        Me.cboPlotter.ButtonTag = ""
        Me.cboPlotter.ButtonText = "Durchsuchen ..."
        Me.cboPlotter.ButtonToolTipText = ""
        Me.cboPlotter.ButtonWidth = 100
        Me.cboPlotter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPlotter.DataSourceTag = ""
        Me.cboPlotter.DeleteKeyText = ""
        Me.cboPlotter.DeleteKeyValue = Nothing
        Me.cboPlotter.DeleteTextValue = True
        Me.cboPlotter.DialogDescription = "Ordner wählen"
        Me.cboPlotter.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPlotter.DialogTag = ""
        Me.cboPlotter.DialogTitle = "Datei wählen"
        Me.cboPlotter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlotter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPlotter.GenerateKeys = True
        Me.cboPlotter.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPlotter.InvalidChar = ""
        Me.cboPlotter.InvalidCharTag = ""
        Me.cboPlotter.Location = New System.Drawing.Point(108, 82)
        Me.cboPlotter.MaxValue = Nothing
        Me.cboPlotter.MinValue = Nothing
        Me.cboPlotter.Name = "cboPlotter"
        Me.cboPlotter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPlotter.ShowButton = False
        Me.cboPlotter.ShowDialog = True
        Me.cboPlotter.Size = New System.Drawing.Size(362, 21)
        Me.cboPlotter.Sorted = True
        Me.cboPlotter.TabIndex = 166
        Me.cboPlotter.Tag = "1237"
        Me.cboPlotter.TotalWidth = 465
        '
        'frmWizLayoutProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 348)
        Me.Controls.Add(Me.fraRename)
        Me.Controls.Add(Me.lblStil)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblFormat)
        Me.Controls.Add(Me.cboPlotstil)
        Me.Controls.Add(Me.fraAusrichtung)
        Me.Controls.Add(Me.cboFormat)
        Me.Controls.Add(Me.cboPlotter)
        Me.Controls.Add(Me.wizPageCtl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(5520, 386)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 386)
        Me.Name = "frmWizLayoutProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1470"
        Me.Text = "frmWizLayoutProperties"
        Me.fraRename.ResumeLayout(False)
        Me.fraRename.PerformLayout()
        Me.fraAusrichtung.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	#End Region 
	Friend WithEvents wizPageCtl As Belnotor.Applications.PMplus.Wizard.WizardpageControl
    Friend WithEvents fraRename As System.Windows.Forms.GroupBox
	Public WithEvents txtPlanBez As Belnotor.Applications.Controls.ExtendedTextBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents lblStil As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents lblFormat As System.Windows.Forms.Label
    Public WithEvents cboPlotstil As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents fraAusrichtung As System.Windows.Forms.GroupBox
    Public WithEvents _optAusrichtung As System.Windows.Forms.RadioButton
    Public WithEvents _optAusrichtung_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optAusrichtung_0 As System.Windows.Forms.RadioButton
    Public WithEvents cboFormat As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents cboPlotter As Belnotor.Applications.Controls.ExtendedComboBox
End Class
