<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmKartenbezeichnung
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cmdStandard As System.Windows.Forms.Button
	Public WithEvents cmdHilfe As System.Windows.Forms.Button
	Public WithEvents txtPraefix As Belnotor.Applications.Controls.ExtendedTextBox
	Public WithEvents cmdAbbruch As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents fraParam As System.Windows.Forms.GroupBox
	Public WithEvents txtZeichen As Belnotor.Applications.Controls.ExtendedTextBox
	Public WithEvents txtTeilung As Belnotor.Applications.Controls.ExtendedTextBox
	Public WithEvents txtAnzeige As Belnotor.Applications.Controls.ExtendedTextBox
	Public WithEvents txtPosition As Belnotor.Applications.Controls.ExtendedTextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraMaps As System.Windows.Forms.GroupBox
	Public WithEvents lblHoehe As System.Windows.Forms.Label
	Public WithEvents lblPraefix As System.Windows.Forms.Label
	Public WithEvents txtHoehe As Belnotor.Applications.Controls.ExtendedTextBox
	Friend WithEvents optMapNW As Belnotor.Applications.Controls.ExtendedRadioButton
	Friend WithEvents optMapSW As Belnotor.Applications.Controls.ExtendedRadioButton
	Friend WithEvents optMapS As Belnotor.Applications.Controls.ExtendedRadioButton
	Friend WithEvents optMapSO As Belnotor.Applications.Controls.ExtendedRadioButton
	Friend WithEvents optMapO As Belnotor.Applications.Controls.ExtendedRadioButton
	Friend WithEvents optMapNO As Belnotor.Applications.Controls.ExtendedRadioButton
	Friend WithEvents optMap As Belnotor.Applications.Controls.ExtendedRadioButton
	Friend WithEvents optMapN As Belnotor.Applications.Controls.ExtendedRadioButton
	Friend WithEvents optMapW As Belnotor.Applications.Controls.ExtendedRadioButton
	Friend WithEvents picMapGrid As System.Windows.Forms.PictureBox
	Friend WithEvents tagres As System.Windows.Forms.Button
	Friend WithEvents lblMapPrf As System.Windows.Forms.Label
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Friend WithEvents lblAttTitle As System.Windows.Forms.Label
	Friend WithEvents cboAngle As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents lblAngle As System.Windows.Forms.Label
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblGetPoint As System.Windows.Forms.Label
    Friend WithEvents lblAddMap As System.Windows.Forms.Label
    Friend WithEvents grpAttProperties As System.Windows.Forms.GroupBox
    Friend WithEvents cboAlignment As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents lblAlignment As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKartenbezeichnung))
        Me.cmdStandard = New System.Windows.Forms.Button()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.fraParam = New System.Windows.Forms.GroupBox()
        Me.txtZeichen = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtTeilung = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtAnzeige = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtPosition = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fraMaps = New System.Windows.Forms.GroupBox()
        Me.optMapNW = New Belnotor.Applications.Controls.ExtendedRadioButton()
        Me.optMapSW = New Belnotor.Applications.Controls.ExtendedRadioButton()
        Me.optMapS = New Belnotor.Applications.Controls.ExtendedRadioButton()
        Me.optMapSO = New Belnotor.Applications.Controls.ExtendedRadioButton()
        Me.optMapO = New Belnotor.Applications.Controls.ExtendedRadioButton()
        Me.optMapNO = New Belnotor.Applications.Controls.ExtendedRadioButton()
        Me.optMap = New Belnotor.Applications.Controls.ExtendedRadioButton()
        Me.optMapN = New Belnotor.Applications.Controls.ExtendedRadioButton()
        Me.optMapW = New Belnotor.Applications.Controls.ExtendedRadioButton()
        Me.picMapGrid = New System.Windows.Forms.PictureBox()
        Me.lblHoehe = New System.Windows.Forms.Label()
        Me.lblPraefix = New System.Windows.Forms.Label()
        Me.tagres = New System.Windows.Forms.Button()
        Me.lblMapPrf = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.lblAttTitle = New System.Windows.Forms.Label()
        Me.lblAngle = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cboAngle = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtHoehe = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtPraefix = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblGetPoint = New System.Windows.Forms.Label()
        Me.lblAddMap = New System.Windows.Forms.Label()
        Me.grpAttProperties = New System.Windows.Forms.GroupBox()
        Me.cboAlignment = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblAlignment = New System.Windows.Forms.Label()
        Me.fraParam.SuspendLayout()
        Me.fraMaps.SuspendLayout()
        CType(Me.picMapGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAttProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdStandard
        '
        Me.cmdStandard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStandard.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStandard.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStandard.Location = New System.Drawing.Point(12, 220)
        Me.cmdStandard.Name = "cmdStandard"
        Me.cmdStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStandard.Size = New System.Drawing.Size(81, 25)
        Me.cmdStandard.TabIndex = 33
        Me.cmdStandard.Tag = "6702"
        Me.cmdStandard.Text = "&Standard"
        Me.cmdStandard.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(367, 220)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 32
        Me.cmdHilfe.Tag = "6703"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(280, 220)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 28
        Me.cmdAbbruch.Tag = "6705"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(193, 220)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 27
        Me.cmdOK.Tag = "6706"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'fraParam
        '
        Me.fraParam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fraParam.BackColor = System.Drawing.SystemColors.Control
        Me.fraParam.Controls.Add(Me.txtZeichen)
        Me.fraParam.Controls.Add(Me.txtTeilung)
        Me.fraParam.Controls.Add(Me.txtAnzeige)
        Me.fraParam.Controls.Add(Me.txtPosition)
        Me.fraParam.Controls.Add(Me.Label4)
        Me.fraParam.Controls.Add(Me.Label3)
        Me.fraParam.Controls.Add(Me.Label2)
        Me.fraParam.Controls.Add(Me.Label1)
        Me.fraParam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraParam.Location = New System.Drawing.Point(12, 77)
        Me.fraParam.Name = "fraParam"
        Me.fraParam.Padding = New System.Windows.Forms.Padding(0)
        Me.fraParam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraParam.Size = New System.Drawing.Size(304, 125)
        Me.fraParam.TabIndex = 31
        Me.fraParam.TabStop = False
        Me.fraParam.Tag = "6707"
        Me.fraParam.Text = "Parameter für Kartenbezeichnung"
        '
        'txtZeichen
        '
        Me.txtZeichen.AcceptsReturn = True
        Me.txtZeichen.AllowedBlank = True
        Me.txtZeichen.AllowedNull = True
        Me.txtZeichen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZeichen.AutoTextAlign = True
        Me.txtZeichen.BackColor = System.Drawing.SystemColors.Window
        Me.txtZeichen.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtZeichen.ButtonDistanceLeft = 3
        Me.txtZeichen.ButtonDistanceTop = -3
        Me.txtZeichen.ButtonHeight = 26
        Me.txtZeichen.ButtonTag = ""
        Me.txtZeichen.ButtonText = "Durchsuchen ..."
        Me.txtZeichen.ButtonToolTipText = ""
        Me.txtZeichen.ButtonWidth = 100
        Me.txtZeichen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZeichen.DefaultNumericValue = 0.0R
        Me.txtZeichen.DialogDescription = "Ordner wählen"
        Me.txtZeichen.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtZeichen.DialogTag = ""
        Me.txtZeichen.DialogTitle = "Datei wählen"
        Me.txtZeichen.ErrorTag = ""
        Me.txtZeichen.ErrorText = "Ungültiger Wert!"
        Me.txtZeichen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZeichen.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtZeichen.InvalidChar = ""
        Me.txtZeichen.InvalidCharTag = ""
        Me.txtZeichen.Location = New System.Drawing.Point(251, 92)
        Me.txtZeichen.MaxLength = 0
        Me.txtZeichen.MaxValue = Nothing
        Me.txtZeichen.MinValue = Nothing
        Me.txtZeichen.Name = "txtZeichen"
        Me.txtZeichen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZeichen.ShowButton = False
        Me.txtZeichen.ShowDialog = True
        Me.txtZeichen.Size = New System.Drawing.Size(37, 20)
        Me.txtZeichen.TabIndex = 11
        Me.txtZeichen.Tag = "6708"
        Me.txtZeichen.TotalWidth = 140
        '
        'txtTeilung
        '
        Me.txtTeilung.AcceptsReturn = True
        Me.txtTeilung.AllowedBlank = False
        Me.txtTeilung.AllowedNull = False
        Me.txtTeilung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTeilung.AutoTextAlign = False
        Me.txtTeilung.BackColor = System.Drawing.SystemColors.Window
        Me.txtTeilung.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTeilung.ButtonDistanceLeft = 3
        Me.txtTeilung.ButtonDistanceTop = -3
        Me.txtTeilung.ButtonHeight = 26
        Me.txtTeilung.ButtonTag = ""
        Me.txtTeilung.ButtonText = "Durchsuchen ..."
        Me.txtTeilung.ButtonToolTipText = ""
        Me.txtTeilung.ButtonWidth = 100
        Me.txtTeilung.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTeilung.DefaultNumericValue = 2.0R
        Me.txtTeilung.DialogDescription = "Ordner wählen"
        Me.txtTeilung.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtTeilung.DialogTag = ""
        Me.txtTeilung.DialogTitle = "Datei wählen"
        Me.txtTeilung.ErrorTag = ""
        Me.txtTeilung.ErrorText = "Ungültiger Wert!"
        Me.txtTeilung.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTeilung.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtTeilung.InvalidChar = ""
        Me.txtTeilung.InvalidCharTag = ""
        Me.txtTeilung.Location = New System.Drawing.Point(251, 68)
        Me.txtTeilung.MaxLength = 0
        Me.txtTeilung.MaxValue = CType(99, Long)
        Me.txtTeilung.MinValue = CType(1, Long)
        Me.txtTeilung.Name = "txtTeilung"
        Me.txtTeilung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTeilung.ShowButton = False
        Me.txtTeilung.ShowDialog = True
        Me.txtTeilung.Size = New System.Drawing.Size(37, 20)
        Me.txtTeilung.TabIndex = 9
        Me.txtTeilung.Tag = "6709"
        Me.txtTeilung.Text = "2"
        Me.txtTeilung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTeilung.TotalWidth = 140
        '
        'txtAnzeige
        '
        Me.txtAnzeige.AcceptsReturn = True
        Me.txtAnzeige.AllowedBlank = False
        Me.txtAnzeige.AllowedNull = False
        Me.txtAnzeige.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnzeige.AutoTextAlign = False
        Me.txtAnzeige.BackColor = System.Drawing.SystemColors.Window
        Me.txtAnzeige.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAnzeige.ButtonDistanceLeft = 3
        Me.txtAnzeige.ButtonDistanceTop = -3
        Me.txtAnzeige.ButtonHeight = 26
        Me.txtAnzeige.ButtonTag = ""
        Me.txtAnzeige.ButtonText = "Durchsuchen ..."
        Me.txtAnzeige.ButtonToolTipText = ""
        Me.txtAnzeige.ButtonWidth = 100
        Me.txtAnzeige.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAnzeige.DefaultNumericValue = 2.0R
        Me.txtAnzeige.DialogDescription = "Ordner wählen"
        Me.txtAnzeige.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtAnzeige.DialogTag = ""
        Me.txtAnzeige.DialogTitle = "Datei wählen"
        Me.txtAnzeige.ErrorTag = ""
        Me.txtAnzeige.ErrorText = "Ungültiger Wert!"
        Me.txtAnzeige.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAnzeige.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtAnzeige.InvalidChar = ""
        Me.txtAnzeige.InvalidCharTag = ""
        Me.txtAnzeige.Location = New System.Drawing.Point(251, 44)
        Me.txtAnzeige.MaxLength = 0
        Me.txtAnzeige.MaxValue = CType(99, Long)
        Me.txtAnzeige.MinValue = CType(1, Long)
        Me.txtAnzeige.Name = "txtAnzeige"
        Me.txtAnzeige.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAnzeige.ShowButton = False
        Me.txtAnzeige.ShowDialog = True
        Me.txtAnzeige.Size = New System.Drawing.Size(37, 20)
        Me.txtAnzeige.TabIndex = 7
        Me.txtAnzeige.Tag = "6710"
        Me.txtAnzeige.Text = "2"
        Me.txtAnzeige.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAnzeige.TotalWidth = 140
        '
        'txtPosition
        '
        Me.txtPosition.AcceptsReturn = True
        Me.txtPosition.AllowedBlank = False
        Me.txtPosition.AllowedNull = False
        Me.txtPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPosition.AutoTextAlign = False
        Me.txtPosition.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPosition.ButtonDistanceLeft = 3
        Me.txtPosition.ButtonDistanceTop = -3
        Me.txtPosition.ButtonHeight = 26
        Me.txtPosition.ButtonTag = ""
        Me.txtPosition.ButtonText = "Durchsuchen ..."
        Me.txtPosition.ButtonToolTipText = ""
        Me.txtPosition.ButtonWidth = 100
        Me.txtPosition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition.DefaultNumericValue = 5.0R
        Me.txtPosition.DialogDescription = "Ordner wählen"
        Me.txtPosition.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPosition.DialogTag = ""
        Me.txtPosition.DialogTitle = "Datei wählen"
        Me.txtPosition.ErrorTag = ""
        Me.txtPosition.ErrorText = "Ungültiger Wert!"
        Me.txtPosition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtPosition.InvalidChar = ""
        Me.txtPosition.InvalidCharTag = ""
        Me.txtPosition.Location = New System.Drawing.Point(251, 20)
        Me.txtPosition.MaxLength = 0
        Me.txtPosition.MaxValue = CType(99, Long)
        Me.txtPosition.MinValue = CType(1, Long)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPosition.ShowButton = False
        Me.txtPosition.ShowDialog = True
        Me.txtPosition.Size = New System.Drawing.Size(36, 20)
        Me.txtPosition.TabIndex = 5
        Me.txtPosition.Tag = "6711"
        Me.txtPosition.Text = "5"
        Me.txtPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPosition.TotalWidth = 139
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(20, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(228, 23)
        Me.Label4.TabIndex = 12
        Me.Label4.Tag = "6712"
        Me.Label4.Text = "Trennzeichen vor dem Raster-Buchstaben:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(17, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(231, 23)
        Me.Label3.TabIndex = 10
        Me.Label3.Tag = "6713"
        Me.Label3.Text = "Spalten-/Zeilen-Anzahl des Kartenrasters:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(28, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(220, 23)
        Me.Label2.TabIndex = 8
        Me.Label2.Tag = "6714"
        Me.Label2.Text = "Anzahl der Zeichen ab Startposition:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(240, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Tag = "6715"
        Me.Label1.Text = "Startposition von rechts der ganzahl. Ordinate:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraMaps
        '
        Me.fraMaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fraMaps.BackColor = System.Drawing.SystemColors.Control
        Me.fraMaps.Controls.Add(Me.optMapNW)
        Me.fraMaps.Controls.Add(Me.optMapSW)
        Me.fraMaps.Controls.Add(Me.optMapS)
        Me.fraMaps.Controls.Add(Me.optMapSO)
        Me.fraMaps.Controls.Add(Me.optMapO)
        Me.fraMaps.Controls.Add(Me.optMapNO)
        Me.fraMaps.Controls.Add(Me.optMap)
        Me.fraMaps.Controls.Add(Me.optMapN)
        Me.fraMaps.Controls.Add(Me.optMapW)
        Me.fraMaps.Controls.Add(Me.picMapGrid)
        Me.fraMaps.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMaps.Location = New System.Drawing.Point(329, 77)
        Me.fraMaps.Name = "fraMaps"
        Me.fraMaps.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMaps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMaps.Size = New System.Drawing.Size(118, 125)
        Me.fraMaps.TabIndex = 36
        Me.fraMaps.TabStop = False
        Me.fraMaps.Tag = "6716"
        Me.fraMaps.Text = "Angrenzende Karte"
        '
        'optMapNW
        '
        Me.optMapNW.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMapNW.BackColor = System.Drawing.Color.White
        Me.optMapNW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.optMapNW.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optMapNW.Location = New System.Drawing.Point(25, 28)
        Me.optMapNW.Name = "optMapNW"
        Me.optMapNW.NonSelectedColor = System.Drawing.SystemColors.Control
        Me.optMapNW.NonSelectedImage = Nothing
        Me.optMapNW.SelectedColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMapNW.SelectedImage = Nothing
        Me.optMapNW.Size = New System.Drawing.Size(22, 22)
        Me.optMapNW.TabIndex = 9
        Me.optMapNW.Tag = "6717"
        Me.optMapNW.Text = "   "
        Me.optMapNW.UseVisualStyleBackColor = False
        '
        'optMapSW
        '
        Me.optMapSW.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMapSW.BackColor = System.Drawing.Color.White
        Me.optMapSW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.optMapSW.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optMapSW.Location = New System.Drawing.Point(25, 76)
        Me.optMapSW.Name = "optMapSW"
        Me.optMapSW.NonSelectedColor = System.Drawing.SystemColors.Control
        Me.optMapSW.NonSelectedImage = Nothing
        Me.optMapSW.SelectedColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMapSW.SelectedImage = Nothing
        Me.optMapSW.Size = New System.Drawing.Size(22, 22)
        Me.optMapSW.TabIndex = 8
        Me.optMapSW.Tag = "6718"
        Me.optMapSW.Text = "   "
        Me.optMapSW.UseVisualStyleBackColor = False
        '
        'optMapS
        '
        Me.optMapS.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMapS.BackColor = System.Drawing.Color.White
        Me.optMapS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.optMapS.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optMapS.Location = New System.Drawing.Point(49, 76)
        Me.optMapS.Name = "optMapS"
        Me.optMapS.NonSelectedColor = System.Drawing.SystemColors.Control
        Me.optMapS.NonSelectedImage = Nothing
        Me.optMapS.SelectedColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMapS.SelectedImage = Nothing
        Me.optMapS.Size = New System.Drawing.Size(22, 22)
        Me.optMapS.TabIndex = 11
        Me.optMapS.Tag = "6719"
        Me.optMapS.Text = "   "
        Me.optMapS.UseVisualStyleBackColor = False
        '
        'optMapSO
        '
        Me.optMapSO.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMapSO.BackColor = System.Drawing.Color.White
        Me.optMapSO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.optMapSO.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optMapSO.Location = New System.Drawing.Point(73, 76)
        Me.optMapSO.Name = "optMapSO"
        Me.optMapSO.NonSelectedColor = System.Drawing.SystemColors.Control
        Me.optMapSO.NonSelectedImage = Nothing
        Me.optMapSO.SelectedColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMapSO.SelectedImage = Nothing
        Me.optMapSO.Size = New System.Drawing.Size(22, 22)
        Me.optMapSO.TabIndex = 10
        Me.optMapSO.Tag = "6720"
        Me.optMapSO.Text = "   "
        Me.optMapSO.UseVisualStyleBackColor = False
        '
        'optMapO
        '
        Me.optMapO.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMapO.BackColor = System.Drawing.Color.White
        Me.optMapO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.optMapO.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optMapO.Location = New System.Drawing.Point(73, 52)
        Me.optMapO.Name = "optMapO"
        Me.optMapO.NonSelectedColor = System.Drawing.SystemColors.Control
        Me.optMapO.NonSelectedImage = Nothing
        Me.optMapO.SelectedColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMapO.SelectedImage = Nothing
        Me.optMapO.Size = New System.Drawing.Size(22, 22)
        Me.optMapO.TabIndex = 7
        Me.optMapO.Tag = "6721"
        Me.optMapO.Text = "   "
        Me.optMapO.UseVisualStyleBackColor = False
        '
        'optMapNO
        '
        Me.optMapNO.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMapNO.BackColor = System.Drawing.Color.White
        Me.optMapNO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.optMapNO.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optMapNO.Location = New System.Drawing.Point(73, 28)
        Me.optMapNO.Name = "optMapNO"
        Me.optMapNO.NonSelectedColor = System.Drawing.SystemColors.Control
        Me.optMapNO.NonSelectedImage = Nothing
        Me.optMapNO.SelectedColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMapNO.SelectedImage = Nothing
        Me.optMapNO.Size = New System.Drawing.Size(22, 22)
        Me.optMapNO.TabIndex = 4
        Me.optMapNO.Tag = "6722"
        Me.optMapNO.Text = "   "
        Me.optMapNO.UseVisualStyleBackColor = False
        '
        'optMap
        '
        Me.optMap.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMap.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.optMap.Checked = True
        Me.optMap.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optMap.Location = New System.Drawing.Point(49, 52)
        Me.optMap.Name = "optMap"
        Me.optMap.NonSelectedColor = System.Drawing.SystemColors.Control
        Me.optMap.NonSelectedImage = Nothing
        Me.optMap.SelectedColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMap.SelectedImage = Nothing
        Me.optMap.Size = New System.Drawing.Size(22, 22)
        Me.optMap.TabIndex = 3
        Me.optMap.TabStop = True
        Me.optMap.Tag = "6723"
        Me.optMap.Text = "   "
        Me.optMap.UseVisualStyleBackColor = False
        '
        'optMapN
        '
        Me.optMapN.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMapN.BackColor = System.Drawing.Color.White
        Me.optMapN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.optMapN.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optMapN.Location = New System.Drawing.Point(49, 28)
        Me.optMapN.Name = "optMapN"
        Me.optMapN.NonSelectedColor = System.Drawing.SystemColors.Control
        Me.optMapN.NonSelectedImage = Nothing
        Me.optMapN.SelectedColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMapN.SelectedImage = Nothing
        Me.optMapN.Size = New System.Drawing.Size(22, 22)
        Me.optMapN.TabIndex = 6
        Me.optMapN.Tag = "6724"
        Me.optMapN.Text = "   "
        Me.optMapN.UseVisualStyleBackColor = False
        '
        'optMapW
        '
        Me.optMapW.Appearance = System.Windows.Forms.Appearance.Button
        Me.optMapW.BackColor = System.Drawing.Color.White
        Me.optMapW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.optMapW.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optMapW.Location = New System.Drawing.Point(25, 52)
        Me.optMapW.Name = "optMapW"
        Me.optMapW.NonSelectedColor = System.Drawing.SystemColors.Control
        Me.optMapW.NonSelectedImage = Nothing
        Me.optMapW.SelectedColor = System.Drawing.SystemColors.ActiveCaption
        Me.optMapW.SelectedImage = Nothing
        Me.optMapW.Size = New System.Drawing.Size(22, 22)
        Me.optMapW.TabIndex = 5
        Me.optMapW.Tag = "6725"
        Me.optMapW.Text = "   "
        Me.optMapW.UseVisualStyleBackColor = False
        '
        'picMapGrid
        '
        Me.picMapGrid.BackColor = System.Drawing.Color.Black
        Me.picMapGrid.Location = New System.Drawing.Point(25, 28)
        Me.picMapGrid.Name = "picMapGrid"
        Me.picMapGrid.Size = New System.Drawing.Size(70, 70)
        Me.picMapGrid.TabIndex = 12
        Me.picMapGrid.TabStop = False
        Me.picMapGrid.Tag = ""
        '
        'lblHoehe
        '
        Me.lblHoehe.BackColor = System.Drawing.SystemColors.Control
        Me.lblHoehe.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHoehe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHoehe.Location = New System.Drawing.Point(3, 22)
        Me.lblHoehe.Name = "lblHoehe"
        Me.lblHoehe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHoehe.Size = New System.Drawing.Size(62, 18)
        Me.lblHoehe.TabIndex = 35
        Me.lblHoehe.Tag = "6728"
        Me.lblHoehe.Text = "Texthöhe:"
        Me.lblHoehe.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHoehe.Visible = False
        '
        'lblPraefix
        '
        Me.lblPraefix.BackColor = System.Drawing.SystemColors.Control
        Me.lblPraefix.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPraefix.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPraefix.Location = New System.Drawing.Point(12, 15)
        Me.lblPraefix.Name = "lblPraefix"
        Me.lblPraefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPraefix.Size = New System.Drawing.Size(42, 17)
        Me.lblPraefix.TabIndex = 30
        Me.lblPraefix.Tag = "6727"
        Me.lblPraefix.Text = "Präfix:"
        Me.lblPraefix.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tagres
        '
        Me.tagres.Location = New System.Drawing.Point(131, 185)
        Me.tagres.Name = "tagres"
        Me.tagres.Size = New System.Drawing.Size(50, 23)
        Me.tagres.TabIndex = 37
        Me.tagres.Text = "Button1"
        Me.tagres.UseVisualStyleBackColor = True
        Me.tagres.Visible = False
        '
        'lblMapPrf
        '
        Me.lblMapPrf.AutoSize = True
        Me.lblMapPrf.ForeColor = System.Drawing.Color.Maroon
        Me.lblMapPrf.Location = New System.Drawing.Point(118, 187)
        Me.lblMapPrf.Name = "lblMapPrf"
        Me.lblMapPrf.Size = New System.Drawing.Size(28, 13)
        Me.lblMapPrf.TabIndex = 38
        Me.lblMapPrf.Tag = "6729"
        Me.lblMapPrf.Text = "Map"
        Me.lblMapPrf.Visible = False
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(193, 220)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(81, 25)
        Me.cmdAdd.TabIndex = 39
        Me.cmdAdd.Tag = "6730"
        Me.cmdAdd.Text = "&Einfügen"
        Me.cmdAdd.UseVisualStyleBackColor = False
        Me.cmdAdd.Visible = False
        '
        'lblAttTitle
        '
        Me.lblAttTitle.AutoSize = True
        Me.lblAttTitle.ForeColor = System.Drawing.Color.Maroon
        Me.lblAttTitle.Location = New System.Drawing.Point(79, 171)
        Me.lblAttTitle.Name = "lblAttTitle"
        Me.lblAttTitle.Size = New System.Drawing.Size(40, 13)
        Me.lblAttTitle.TabIndex = 38
        Me.lblAttTitle.Tag = "6731"
        Me.lblAttTitle.Text = "Attribut"
        Me.lblAttTitle.Visible = False
        '
        'lblAngle
        '
        Me.lblAngle.BackColor = System.Drawing.SystemColors.Control
        Me.lblAngle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAngle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAngle.Location = New System.Drawing.Point(119, 22)
        Me.lblAngle.Name = "lblAngle"
        Me.lblAngle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAngle.Size = New System.Drawing.Size(60, 18)
        Me.lblAngle.TabIndex = 35
        Me.lblAngle.Tag = "6733"
        Me.lblAngle.Text = "Drehung:"
        Me.lblAngle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(280, 220)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(81, 25)
        Me.cmdClose.TabIndex = 28
        Me.cmdClose.Tag = "6735"
        Me.cmdClose.Text = "&Schließen"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cboAngle
        '
        Me.cboAngle.AllowedBlank = False
        Me.cboAngle.AllowedNull = True
        Me.cboAngle.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboAngle.ButtonDistanceLeft = 3
        Me.cboAngle.ButtonDistanceTop = -3
        Me.cboAngle.ButtonHeight = 26
        Me.cboAngle.ButtonTag = ""
        Me.cboAngle.ButtonText = "Durchsuchen ..."
        Me.cboAngle.ButtonToolTipText = ""
        Me.cboAngle.ButtonWidth = 100
        Me.cboAngle.DeleteKeyText = ""
        Me.cboAngle.DeleteKeyValue = Nothing
        Me.cboAngle.DeleteTextValue = False
        Me.cboAngle.DialogDescription = "Ordner wählen"
        Me.cboAngle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboAngle.DialogTag = ""
        Me.cboAngle.DialogTitle = "Datei wählen"
        Me.cboAngle.FormattingEnabled = True
        Me.cboAngle.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Integer
        Me.cboAngle.InvalidChar = ""
        Me.cboAngle.InvalidCharTag = ""
        Me.cboAngle.Items.AddRange(New Object() {"0", "90", "180", "270"})
        Me.cboAngle.Location = New System.Drawing.Point(184, 19)
        Me.cboAngle.MaxValue = CType(360, Long)
        Me.cboAngle.MinValue = CType(0, Long)
        Me.cboAngle.Name = "cboAngle"
        Me.cboAngle.ShowButton = False
        Me.cboAngle.ShowDialog = True
        Me.cboAngle.Size = New System.Drawing.Size(44, 21)
        Me.cboAngle.TabIndex = 40
        Me.cboAngle.Tag = "6734"
        Me.cboAngle.Text = "0"
        Me.cboAngle.TotalWidth = 147
        '
        'txtHoehe
        '
        Me.txtHoehe.AcceptsReturn = True
        Me.txtHoehe.AllowedBlank = False
        Me.txtHoehe.AllowedNull = False
        Me.txtHoehe.AutoTextAlign = False
        Me.txtHoehe.BackColor = System.Drawing.SystemColors.Window
        Me.txtHoehe.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtHoehe.ButtonDistanceLeft = 3
        Me.txtHoehe.ButtonDistanceTop = -3
        Me.txtHoehe.ButtonHeight = 26
        Me.txtHoehe.ButtonTag = ""
        Me.txtHoehe.ButtonText = "Durchsuchen ..."
        Me.txtHoehe.ButtonToolTipText = ""
        Me.txtHoehe.ButtonWidth = 100
        Me.txtHoehe.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHoehe.DefaultNumericValue = 0.0R
        Me.txtHoehe.DialogDescription = "Ordner wählen"
        Me.txtHoehe.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtHoehe.DialogTag = ""
        Me.txtHoehe.DialogTitle = "Datei wählen"
        Me.txtHoehe.ErrorTag = ""
        Me.txtHoehe.ErrorText = "Ungültiger Wert!"
        Me.txtHoehe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHoehe.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtHoehe.InvalidChar = ""
        Me.txtHoehe.InvalidCharTag = ""
        Me.txtHoehe.Location = New System.Drawing.Point(69, 19)
        Me.txtHoehe.MaxLength = 0
        Me.txtHoehe.MaxValue = Nothing
        Me.txtHoehe.MinValue = CType(0, Long)
        Me.txtHoehe.Name = "txtHoehe"
        Me.txtHoehe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHoehe.ShowButton = False
        Me.txtHoehe.ShowDialog = True
        Me.txtHoehe.Size = New System.Drawing.Size(46, 20)
        Me.txtHoehe.TabIndex = 34
        Me.txtHoehe.Tag = "6701"
        Me.txtHoehe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHoehe.TotalWidth = 149
        Me.txtHoehe.Visible = False
        '
        'txtPraefix
        '
        Me.txtPraefix.AcceptsReturn = True
        Me.txtPraefix.AllowedBlank = True
        Me.txtPraefix.AllowedNull = True
        Me.txtPraefix.AutoTextAlign = True
        Me.txtPraefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtPraefix.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPraefix.ButtonDistanceLeft = 3
        Me.txtPraefix.ButtonDistanceTop = -3
        Me.txtPraefix.ButtonHeight = 26
        Me.txtPraefix.ButtonTag = ""
        Me.txtPraefix.ButtonText = "Durchsuchen ..."
        Me.txtPraefix.ButtonToolTipText = ""
        Me.txtPraefix.ButtonWidth = 100
        Me.txtPraefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPraefix.DefaultNumericValue = 0.0R
        Me.txtPraefix.DialogDescription = "Ordner wählen"
        Me.txtPraefix.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPraefix.DialogTag = ""
        Me.txtPraefix.DialogTitle = "Datei wählen"
        Me.txtPraefix.ErrorTag = ""
        Me.txtPraefix.ErrorText = "Ungültiger Wert!"
        Me.txtPraefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPraefix.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtPraefix.InvalidChar = ""
        Me.txtPraefix.InvalidCharTag = ""
        Me.txtPraefix.Location = New System.Drawing.Point(60, 12)
        Me.txtPraefix.MaxLength = 0
        Me.txtPraefix.MaxValue = Nothing
        Me.txtPraefix.MinValue = Nothing
        Me.txtPraefix.Name = "txtPraefix"
        Me.txtPraefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPraefix.ShowButton = False
        Me.txtPraefix.ShowDialog = True
        Me.txtPraefix.Size = New System.Drawing.Size(112, 20)
        Me.txtPraefix.TabIndex = 29
        Me.txtPraefix.Tag = "6704"
        Me.txtPraefix.TotalWidth = 215
        '
        'lblGetPoint
        '
        Me.lblGetPoint.AutoSize = True
        Me.lblGetPoint.ForeColor = System.Drawing.Color.Maroon
        Me.lblGetPoint.Location = New System.Drawing.Point(152, 172)
        Me.lblGetPoint.Name = "lblGetPoint"
        Me.lblGetPoint.Size = New System.Drawing.Size(72, 13)
        Me.lblGetPoint.TabIndex = 38
        Me.lblGetPoint.Tag = "6736"
        Me.lblGetPoint.Text = "Punkt wählen"
        Me.lblGetPoint.Visible = False
        '
        'lblAddMap
        '
        Me.lblAddMap.AutoSize = True
        Me.lblAddMap.ForeColor = System.Drawing.Color.Maroon
        Me.lblAddMap.Location = New System.Drawing.Point(220, 172)
        Me.lblAddMap.Name = "lblAddMap"
        Me.lblAddMap.Size = New System.Drawing.Size(99, 13)
        Me.lblAddMap.TabIndex = 38
        Me.lblAddMap.Tag = "6737"
        Me.lblAddMap.Text = "Kartenbezeichnung"
        Me.lblAddMap.Visible = False
        '
        'grpAttProperties
        '
        Me.grpAttProperties.Controls.Add(Me.cboAlignment)
        Me.grpAttProperties.Controls.Add(Me.txtHoehe)
        Me.grpAttProperties.Controls.Add(Me.lblHoehe)
        Me.grpAttProperties.Controls.Add(Me.cboAngle)
        Me.grpAttProperties.Controls.Add(Me.lblAlignment)
        Me.grpAttProperties.Controls.Add(Me.lblAngle)
        Me.grpAttProperties.Location = New System.Drawing.Point(15, 12)
        Me.grpAttProperties.Name = "grpAttProperties"
        Me.grpAttProperties.Size = New System.Drawing.Size(432, 55)
        Me.grpAttProperties.TabIndex = 42
        Me.grpAttProperties.TabStop = False
        Me.grpAttProperties.Tag = "6740"
        Me.grpAttProperties.Text = "Attribut-Eigenschaften"
        '
        'cboAlignment
        '
        Me.cboAlignment.AllowedBlank = True
        Me.cboAlignment.AllowedNull = True
        Me.cboAlignment.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboAlignment.ButtonDistanceLeft = 3
        Me.cboAlignment.ButtonDistanceTop = -3
        Me.cboAlignment.ButtonHeight = 26
        Me.cboAlignment.ButtonTag = ""
        Me.cboAlignment.ButtonText = "Durchsuchen ..."
        Me.cboAlignment.ButtonToolTipText = ""
        Me.cboAlignment.ButtonWidth = 100
        Me.cboAlignment.DeleteKeyText = ""
        Me.cboAlignment.DeleteKeyValue = Nothing
        Me.cboAlignment.DeleteTextValue = False
        Me.cboAlignment.DialogDescription = "Ordner wählen"
        Me.cboAlignment.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboAlignment.DialogTag = ""
        Me.cboAlignment.DialogTitle = "Datei wählen"
        Me.cboAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignment.FormattingEnabled = True
        Me.cboAlignment.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboAlignment.InvalidChar = ""
        Me.cboAlignment.InvalidCharTag = ""
        Me.cboAlignment.Location = New System.Drawing.Point(316, 19)
        Me.cboAlignment.MaxValue = Nothing
        Me.cboAlignment.MinValue = Nothing
        Me.cboAlignment.Name = "cboAlignment"
        Me.cboAlignment.ShowButton = False
        Me.cboAlignment.ShowDialog = True
        Me.cboAlignment.Size = New System.Drawing.Size(100, 21)
        Me.cboAlignment.TabIndex = 42
        Me.cboAlignment.Tag = "6755"
        Me.cboAlignment.TotalWidth = 203
        '
        'lblAlignment
        '
        Me.lblAlignment.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlignment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlignment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlignment.Location = New System.Drawing.Point(238, 22)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlignment.Size = New System.Drawing.Size(75, 18)
        Me.lblAlignment.TabIndex = 35
        Me.lblAlignment.Tag = "6738"
        Me.lblAlignment.Text = "Ausrichtung:"
        Me.lblAlignment.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmKartenbezeichnung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 253)
        Me.Controls.Add(Me.grpAttProperties)
        Me.Controls.Add(Me.lblAddMap)
        Me.Controls.Add(Me.lblGetPoint)
        Me.Controls.Add(Me.lblAttTitle)
        Me.Controls.Add(Me.lblMapPrf)
        Me.Controls.Add(Me.tagres)
        Me.Controls.Add(Me.cmdStandard)
        Me.Controls.Add(Me.txtPraefix)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.fraParam)
        Me.Controls.Add(Me.fraMaps)
        Me.Controls.Add(Me.lblPraefix)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKartenbezeichnung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "6700"
        Me.Text = "Vorgaben Kartenbezeichnung"
        Me.fraParam.ResumeLayout(False)
        Me.fraParam.PerformLayout()
        Me.fraMaps.ResumeLayout(False)
        CType(Me.picMapGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAttProperties.ResumeLayout(False)
        Me.grpAttProperties.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
