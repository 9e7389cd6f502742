<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKoordinatenLayout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKoordinatenLayout))
        Me.tagres = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lstViewports = New Belnotor.Applications.Controls.ExtendedListView()
        Me.Bezeichnung = New System.Windows.Forms.ColumnHeader()
        Me.Typ = New System.Windows.Forms.ColumnHeader()
        Me.Massstab = New System.Windows.Forms.ColumnHeader()
        Me.AreaModel = New System.Windows.Forms.ColumnHeader()
        Me.AreaLayout = New System.Windows.Forms.ColumnHeader()
        Me.Winkel = New System.Windows.Forms.ColumnHeader()
        Me.grpObjType = New System.Windows.Forms.GroupBox()
        Me.cboDistance = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.ExtendedTextBox1 = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtSymbFactor = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDistance = New System.Windows.Forms.Label()
        Me.lblSymbFactor = New System.Windows.Forms.Label()
        Me.cboSymbLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblSymbLayer = New System.Windows.Forms.Label()
        Me.lblLBreite = New System.Windows.Forms.Label()
        Me.lblRound = New System.Windows.Forms.Label()
        Me.lblHo = New System.Windows.Forms.Label()
        Me.lblStartPos = New System.Windows.Forms.Label()
        Me.lblBr = New System.Windows.Forms.Label()
        Me.txtTxtHoehe = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtStartPos = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtDisVer = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtDisHor1 = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblTxtLayer = New System.Windows.Forms.Label()
        Me.cboTxtLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.grpKoordTxt = New System.Windows.Forms.GroupBox()
        Me.txtRound = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.grpObjType.SuspendLayout()
        Me.grpKoordTxt.SuspendLayout()
        Me.SuspendLayout()
        '
        'tagres
        '
        Me.tagres.Location = New System.Drawing.Point(481, -2)
        Me.tagres.Name = "tagres"
        Me.tagres.Size = New System.Drawing.Size(92, 39)
        Me.tagres.TabIndex = 21
        Me.tagres.Text = "Button1"
        Me.tagres.UseVisualStyleBackColor = True
        Me.tagres.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(405, 503)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 158
        Me.cmdCancel.Tag = ""
        Me.cmdCancel.Text = "Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(492, 503)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 157
        Me.cmdHelp.Tag = ""
        Me.cmdHelp.Text = "Hilfe"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Enabled = False
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(318, 503)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 156
        Me.cmdOK.Tag = ""
        Me.cmdOK.Text = "Ausführen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lstViewports
        '
        Me.lstViewports.AllowColumnReorder = True
        Me.lstViewports.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstViewports.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstViewports.ColorLight = System.Drawing.SystemColors.Window
        Me.lstViewports.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Bezeichnung, Me.Typ, Me.Massstab, Me.AreaModel, Me.AreaLayout, Me.Winkel})
        Me.lstViewports.CorrectionLength = -4
        Me.lstViewports.CorrectionX = 21
        Me.lstViewports.CorrectionY = 68
        Me.lstViewports.FullRowSelect = True
        Me.lstViewports.HideSelection = False
        Me.lstViewports.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lstViewports.LabelEdit = True
        Me.lstViewports.Location = New System.Drawing.Point(18, 59)
        Me.lstViewports.MultiSelect = False
        Me.lstViewports.Name = "lstViewports"
        Me.lstViewports.ShowItemToolTips = True
        Me.lstViewports.Size = New System.Drawing.Size(567, 88)
        Me.lstViewports.TabIndex = 206
        Me.lstViewports.UniqueItemText = False
        Me.lstViewports.UseCompatibleStateImageBehavior = False
        Me.lstViewports.View = System.Windows.Forms.View.Details
        '
        'Bezeichnung
        '
        Me.Bezeichnung.Text = "Bezeichnung"
        Me.Bezeichnung.Width = 128
        '
        'Typ
        '
        Me.Typ.Text = "Typ"
        Me.Typ.Width = 0
        '
        'Massstab
        '
        Me.Massstab.Text = "Maßstab"
        '
        'AreaModel
        '
        Me.AreaModel.Text = "Plangröße"
        Me.AreaModel.Width = 100
        '
        'AreaLayout
        '
        Me.AreaLayout.Text = "Fenstergröße "
        Me.AreaLayout.Width = 100
        '
        'Winkel
        '
        Me.Winkel.Text = "Winkel"
        '
        'grpObjType
        '
        Me.grpObjType.Controls.Add(Me.cboDistance)
        Me.grpObjType.Controls.Add(Me.ExtendedTextBox1)
        Me.grpObjType.Controls.Add(Me.txtSymbFactor)
        Me.grpObjType.Controls.Add(Me.Label1)
        Me.grpObjType.Controls.Add(Me.lblDistance)
        Me.grpObjType.Controls.Add(Me.lblSymbFactor)
        Me.grpObjType.Controls.Add(Me.cboSymbLayer)
        Me.grpObjType.Controls.Add(Me.lblSymbLayer)
        Me.grpObjType.Location = New System.Drawing.Point(32, 166)
        Me.grpObjType.Name = "grpObjType"
        Me.grpObjType.Size = New System.Drawing.Size(390, 118)
        Me.grpObjType.TabIndex = 209
        Me.grpObjType.TabStop = False
        Me.grpObjType.Tag = "6585"
        Me.grpObjType.Text = "Koordinaten-Raster:"
        '
        'cboDistance
        '
        Me.cboDistance.AllowedBlank = False
        Me.cboDistance.AllowedNull = False
        Me.cboDistance.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboDistance.ButtonDistanceLeft = 3
        Me.cboDistance.ButtonDistanceTop = -3
        Me.cboDistance.ButtonHeight = 26
        Me.cboDistance.ButtonTag = ""
        Me.cboDistance.ButtonText = "Durchsuchen ..."
        Me.cboDistance.ButtonToolTipText = ""
        Me.cboDistance.ButtonWidth = 100
        Me.cboDistance.DeleteKeyText = ""
        Me.cboDistance.DeleteKeyValue = Nothing
        Me.cboDistance.DialogDescription = "Ordner wählen"
        Me.cboDistance.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboDistance.DialogTag = ""
        Me.cboDistance.DialogTitle = "Datei wählen"
        Me.cboDistance.FormattingEnabled = True
        Me.cboDistance.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Integer
        Me.cboDistance.InvalidChar = ""
        Me.cboDistance.InvalidCharTag = ""
        Me.cboDistance.Location = New System.Drawing.Point(113, 19)
        Me.cboDistance.MaxValue = Nothing
        Me.cboDistance.MinValue = New System.Nullable(Of Long)(CType(0, Long))
        Me.cboDistance.Name = "cboDistance"
        Me.cboDistance.ShowButton = False
        Me.cboDistance.ShowDialog = True
        Me.cboDistance.Size = New System.Drawing.Size(69, 21)
        Me.cboDistance.TabIndex = 140
        Me.cboDistance.Tag = "6534"
        Me.cboDistance.Text = "100"
        Me.cboDistance.TotalWidth = 172
        '
        'ExtendedTextBox1
        '
        Me.ExtendedTextBox1.AcceptsReturn = True
        Me.ExtendedTextBox1.AllowedBlank = False
        Me.ExtendedTextBox1.AllowedNull = False
        Me.ExtendedTextBox1.AutoTextAlign = False
        Me.ExtendedTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ExtendedTextBox1.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ExtendedTextBox1.ButtonDistanceLeft = 3
        Me.ExtendedTextBox1.ButtonDistanceTop = -3
        Me.ExtendedTextBox1.ButtonHeight = 26
        Me.ExtendedTextBox1.ButtonTag = ""
        Me.ExtendedTextBox1.ButtonText = "Durchsuchen ..."
        Me.ExtendedTextBox1.ButtonToolTipText = ""
        Me.ExtendedTextBox1.ButtonWidth = 100
        Me.ExtendedTextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ExtendedTextBox1.DialogDescription = "Ordner wählen"
        Me.ExtendedTextBox1.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedTextBox1.DialogTag = ""
        Me.ExtendedTextBox1.DialogTitle = "Datei wählen"
        Me.ExtendedTextBox1.ErrorTag = ""
        Me.ExtendedTextBox1.ErrorText = "Ungültiger Wert!"
        Me.ExtendedTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ExtendedTextBox1.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.ExtendedTextBox1.InvalidChar = ""
        Me.ExtendedTextBox1.InvalidCharTag = ""
        Me.ExtendedTextBox1.Location = New System.Drawing.Point(319, 50)
        Me.ExtendedTextBox1.MaxLength = 0
        Me.ExtendedTextBox1.MaxValue = New System.Nullable(Of Long)(CType(32000, Long))
        Me.ExtendedTextBox1.MinValue = New System.Nullable(Of Long)(CType(0, Long))
        Me.ExtendedTextBox1.Name = "ExtendedTextBox1"
        Me.ExtendedTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtendedTextBox1.ShowButton = False
        Me.ExtendedTextBox1.ShowDialog = True
        Me.ExtendedTextBox1.Size = New System.Drawing.Size(56, 20)
        Me.ExtendedTextBox1.TabIndex = 138
        Me.ExtendedTextBox1.Tag = ""
        Me.ExtendedTextBox1.Text = "10"
        Me.ExtendedTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ExtendedTextBox1.TotalWidth = 159
        '
        'txtSymbFactor
        '
        Me.txtSymbFactor.AcceptsReturn = True
        Me.txtSymbFactor.AllowedBlank = False
        Me.txtSymbFactor.AllowedNull = False
        Me.txtSymbFactor.AutoTextAlign = False
        Me.txtSymbFactor.BackColor = System.Drawing.SystemColors.Window
        Me.txtSymbFactor.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSymbFactor.ButtonDistanceLeft = 3
        Me.txtSymbFactor.ButtonDistanceTop = -3
        Me.txtSymbFactor.ButtonHeight = 26
        Me.txtSymbFactor.ButtonTag = ""
        Me.txtSymbFactor.ButtonText = "Durchsuchen ..."
        Me.txtSymbFactor.ButtonToolTipText = ""
        Me.txtSymbFactor.ButtonWidth = 100
        Me.txtSymbFactor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSymbFactor.DialogDescription = "Ordner wählen"
        Me.txtSymbFactor.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtSymbFactor.DialogTag = ""
        Me.txtSymbFactor.DialogTitle = "Datei wählen"
        Me.txtSymbFactor.ErrorTag = ""
        Me.txtSymbFactor.ErrorText = "Ungültiger Wert!"
        Me.txtSymbFactor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSymbFactor.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtSymbFactor.InvalidChar = ""
        Me.txtSymbFactor.InvalidCharTag = ""
        Me.txtSymbFactor.Location = New System.Drawing.Point(113, 50)
        Me.txtSymbFactor.MaxLength = 0
        Me.txtSymbFactor.MaxValue = New System.Nullable(Of Long)(CType(32000, Long))
        Me.txtSymbFactor.MinValue = New System.Nullable(Of Long)(CType(0, Long))
        Me.txtSymbFactor.Name = "txtSymbFactor"
        Me.txtSymbFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSymbFactor.ShowButton = False
        Me.txtSymbFactor.ShowDialog = True
        Me.txtSymbFactor.Size = New System.Drawing.Size(56, 20)
        Me.txtSymbFactor.TabIndex = 138
        Me.txtSymbFactor.Tag = "6535"
        Me.txtSymbFactor.Text = "1"
        Me.txtSymbFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSymbFactor.TotalWidth = 159
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(233, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(80, 17)
        Me.Label1.TabIndex = 139
        Me.Label1.Tag = ""
        Me.Label1.Text = "Linienlänge:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDistance
        '
        Me.lblDistance.BackColor = System.Drawing.SystemColors.Control
        Me.lblDistance.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDistance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDistance.Location = New System.Drawing.Point(11, 22)
        Me.lblDistance.Name = "lblDistance"
        Me.lblDistance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDistance.Size = New System.Drawing.Size(96, 17)
        Me.lblDistance.TabIndex = 139
        Me.lblDistance.Tag = "6536"
        Me.lblDistance.Text = "Rasterdichte [m]:"
        Me.lblDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSymbFactor
        '
        Me.lblSymbFactor.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbFactor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbFactor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbFactor.Location = New System.Drawing.Point(24, 53)
        Me.lblSymbFactor.Name = "lblSymbFactor"
        Me.lblSymbFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbFactor.Size = New System.Drawing.Size(83, 17)
        Me.lblSymbFactor.TabIndex = 139
        Me.lblSymbFactor.Tag = "6537"
        Me.lblSymbFactor.Text = "Symbolfaktor:"
        Me.lblSymbFactor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboSymbLayer
        '
        Me.cboSymbLayer.AllowedBlank = False
        Me.cboSymbLayer.AllowedNull = False
        Me.cboSymbLayer.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboSymbLayer.ButtonDistanceLeft = 3
        Me.cboSymbLayer.ButtonDistanceTop = -3
        Me.cboSymbLayer.ButtonHeight = 26
        Me.cboSymbLayer.ButtonTag = ""
        Me.cboSymbLayer.ButtonText = "Durchsuchen ..."
        Me.cboSymbLayer.ButtonToolTipText = ""
        Me.cboSymbLayer.ButtonWidth = 100
        Me.cboSymbLayer.DeleteKeyText = ""
        Me.cboSymbLayer.DeleteKeyValue = Nothing
        Me.cboSymbLayer.DialogDescription = "Ordner wählen"
        Me.cboSymbLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboSymbLayer.DialogTag = ""
        Me.cboSymbLayer.DialogTitle = "Datei wählen"
        Me.cboSymbLayer.FormattingEnabled = True
        Me.cboSymbLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboSymbLayer.InvalidChar = ""
        Me.cboSymbLayer.InvalidCharTag = "7001"
        Me.cboSymbLayer.Location = New System.Drawing.Point(61, 81)
        Me.cboSymbLayer.MaxValue = Nothing
        Me.cboSymbLayer.MinValue = Nothing
        Me.cboSymbLayer.Name = "cboSymbLayer"
        Me.cboSymbLayer.ShowButton = False
        Me.cboSymbLayer.ShowDialog = True
        Me.cboSymbLayer.Size = New System.Drawing.Size(314, 21)
        Me.cboSymbLayer.Sorted = True
        Me.cboSymbLayer.TabIndex = 208
        Me.cboSymbLayer.Tag = "6541"
        Me.cboSymbLayer.TotalWidth = 417
        '
        'lblSymbLayer
        '
        Me.lblSymbLayer.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbLayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbLayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbLayer.Location = New System.Drawing.Point(11, 84)
        Me.lblSymbLayer.Name = "lblSymbLayer"
        Me.lblSymbLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbLayer.Size = New System.Drawing.Size(47, 17)
        Me.lblSymbLayer.TabIndex = 207
        Me.lblSymbLayer.Tag = "6540"
        Me.lblSymbLayer.Text = "Layer:"
        Me.lblSymbLayer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLBreite
        '
        Me.lblLBreite.BackColor = System.Drawing.SystemColors.Control
        Me.lblLBreite.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLBreite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLBreite.Location = New System.Drawing.Point(5, 22)
        Me.lblLBreite.Name = "lblLBreite"
        Me.lblLBreite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLBreite.Size = New System.Drawing.Size(65, 17)
        Me.lblLBreite.TabIndex = 216
        Me.lblLBreite.Tag = "6516"
        Me.lblLBreite.Text = "Texthöhe:"
        Me.lblLBreite.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRound
        '
        Me.lblRound.BackColor = System.Drawing.SystemColors.Control
        Me.lblRound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRound.Location = New System.Drawing.Point(247, 22)
        Me.lblRound.Name = "lblRound"
        Me.lblRound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRound.Size = New System.Drawing.Size(86, 20)
        Me.lblRound.TabIndex = 210
        Me.lblRound.Tag = "6520"
        Me.lblRound.Text = "Nachkommast.:"
        Me.lblRound.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHo
        '
        Me.lblHo.BackColor = System.Drawing.SystemColors.Control
        Me.lblHo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHo.Location = New System.Drawing.Point(202, 53)
        Me.lblHo.Name = "lblHo"
        Me.lblHo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHo.Size = New System.Drawing.Size(117, 20)
        Me.lblHo.TabIndex = 211
        Me.lblHo.Tag = "6514"
        Me.lblHo.Text = "Abstand oben/unten:"
        Me.lblHo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStartPos
        '
        Me.lblStartPos.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartPos.Location = New System.Drawing.Point(130, 22)
        Me.lblStartPos.Name = "lblStartPos"
        Me.lblStartPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartPos.Size = New System.Drawing.Size(61, 20)
        Me.lblStartPos.TabIndex = 218
        Me.lblStartPos.Tag = "6518"
        Me.lblStartPos.Text = "Startpos.:"
        Me.lblStartPos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBr
        '
        Me.lblBr.BackColor = System.Drawing.SystemColors.Control
        Me.lblBr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBr.Location = New System.Drawing.Point(14, 53)
        Me.lblBr.Name = "lblBr"
        Me.lblBr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBr.Size = New System.Drawing.Size(110, 20)
        Me.lblBr.TabIndex = 217
        Me.lblBr.Tag = "6512"
        Me.lblBr.Text = "Abstand links/rechts:"
        Me.lblBr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTxtHoehe
        '
        Me.txtTxtHoehe.AcceptsReturn = True
        Me.txtTxtHoehe.AllowedBlank = False
        Me.txtTxtHoehe.AllowedNull = False
        Me.txtTxtHoehe.AutoTextAlign = False
        Me.txtTxtHoehe.BackColor = System.Drawing.SystemColors.Window
        Me.txtTxtHoehe.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTxtHoehe.ButtonDistanceLeft = 3
        Me.txtTxtHoehe.ButtonDistanceTop = -3
        Me.txtTxtHoehe.ButtonHeight = 26
        Me.txtTxtHoehe.ButtonTag = ""
        Me.txtTxtHoehe.ButtonText = "Durchsuchen ..."
        Me.txtTxtHoehe.ButtonToolTipText = ""
        Me.txtTxtHoehe.ButtonWidth = 100
        Me.txtTxtHoehe.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTxtHoehe.DialogDescription = "Ordner wählen"
        Me.txtTxtHoehe.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtTxtHoehe.DialogTag = ""
        Me.txtTxtHoehe.DialogTitle = "Datei wählen"
        Me.txtTxtHoehe.ErrorTag = ""
        Me.txtTxtHoehe.ErrorText = "Ungültiger Wert!"
        Me.txtTxtHoehe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTxtHoehe.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtTxtHoehe.InvalidChar = ""
        Me.txtTxtHoehe.InvalidCharTag = ""
        Me.txtTxtHoehe.Location = New System.Drawing.Point(76, 19)
        Me.txtTxtHoehe.MaxLength = 0
        Me.txtTxtHoehe.MaxValue = New System.Nullable(Of Long)(CType(32000, Long))
        Me.txtTxtHoehe.MinValue = New System.Nullable(Of Long)(CType(0, Long))
        Me.txtTxtHoehe.Name = "txtTxtHoehe"
        Me.txtTxtHoehe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTxtHoehe.ShowButton = False
        Me.txtTxtHoehe.ShowDialog = True
        Me.txtTxtHoehe.Size = New System.Drawing.Size(36, 20)
        Me.txtTxtHoehe.TabIndex = 215
        Me.txtTxtHoehe.Tag = "6517"
        Me.txtTxtHoehe.Text = "1"
        Me.txtTxtHoehe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTxtHoehe.TotalWidth = 139
        '
        'txtStartPos
        '
        Me.txtStartPos.AcceptsReturn = True
        Me.txtStartPos.AllowedBlank = False
        Me.txtStartPos.AllowedNull = False
        Me.txtStartPos.AutoTextAlign = False
        Me.txtStartPos.BackColor = System.Drawing.SystemColors.Window
        Me.txtStartPos.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStartPos.ButtonDistanceLeft = 3
        Me.txtStartPos.ButtonDistanceTop = -3
        Me.txtStartPos.ButtonHeight = 26
        Me.txtStartPos.ButtonTag = ""
        Me.txtStartPos.ButtonText = "Durchsuchen ..."
        Me.txtStartPos.ButtonToolTipText = ""
        Me.txtStartPos.ButtonWidth = 100
        Me.txtStartPos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStartPos.DialogDescription = "Ordner wählen"
        Me.txtStartPos.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtStartPos.DialogTag = ""
        Me.txtStartPos.DialogTitle = "Datei wählen"
        Me.txtStartPos.ErrorTag = ""
        Me.txtStartPos.ErrorText = "Ungültiger Wert!"
        Me.txtStartPos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartPos.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtStartPos.InvalidChar = ""
        Me.txtStartPos.InvalidCharTag = ""
        Me.txtStartPos.Location = New System.Drawing.Point(197, 19)
        Me.txtStartPos.MaxLength = 0
        Me.txtStartPos.MaxValue = New System.Nullable(Of Long)(CType(32000, Long))
        Me.txtStartPos.MinValue = New System.Nullable(Of Long)(CType(1, Long))
        Me.txtStartPos.Name = "txtStartPos"
        Me.txtStartPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStartPos.ShowButton = False
        Me.txtStartPos.ShowDialog = True
        Me.txtStartPos.Size = New System.Drawing.Size(36, 20)
        Me.txtStartPos.TabIndex = 212
        Me.txtStartPos.Tag = "6519"
        Me.txtStartPos.Text = "1"
        Me.txtStartPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtStartPos.TotalWidth = 139
        '
        'txtDisVer
        '
        Me.txtDisVer.AcceptsReturn = True
        Me.txtDisVer.AllowedBlank = False
        Me.txtDisVer.AllowedNull = True
        Me.txtDisVer.AutoTextAlign = False
        Me.txtDisVer.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisVer.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDisVer.ButtonDistanceLeft = 3
        Me.txtDisVer.ButtonDistanceTop = -3
        Me.txtDisVer.ButtonHeight = 26
        Me.txtDisVer.ButtonTag = ""
        Me.txtDisVer.ButtonText = "Durchsuchen ..."
        Me.txtDisVer.ButtonToolTipText = ""
        Me.txtDisVer.ButtonWidth = 100
        Me.txtDisVer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisVer.DialogDescription = "Ordner wählen"
        Me.txtDisVer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDisVer.DialogTag = ""
        Me.txtDisVer.DialogTitle = "Datei wählen"
        Me.txtDisVer.ErrorTag = ""
        Me.txtDisVer.ErrorText = "Ungültiger Wert!"
        Me.txtDisVer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisVer.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtDisVer.InvalidChar = ""
        Me.txtDisVer.InvalidCharTag = ""
        Me.txtDisVer.Location = New System.Drawing.Point(325, 50)
        Me.txtDisVer.MaxLength = 0
        Me.txtDisVer.MaxValue = Nothing
        Me.txtDisVer.MinValue = Nothing
        Me.txtDisVer.Name = "txtDisVer"
        Me.txtDisVer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisVer.ShowButton = False
        Me.txtDisVer.ShowDialog = True
        Me.txtDisVer.Size = New System.Drawing.Size(50, 20)
        Me.txtDisVer.TabIndex = 214
        Me.txtDisVer.Tag = "6515"
        Me.txtDisVer.Text = "0"
        Me.txtDisVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDisVer.TotalWidth = 153
        '
        'txtDisHor1
        '
        Me.txtDisHor1.AcceptsReturn = True
        Me.txtDisHor1.AllowedBlank = False
        Me.txtDisHor1.AllowedNull = True
        Me.txtDisHor1.AutoTextAlign = False
        Me.txtDisHor1.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisHor1.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDisHor1.ButtonDistanceLeft = 3
        Me.txtDisHor1.ButtonDistanceTop = -3
        Me.txtDisHor1.ButtonHeight = 26
        Me.txtDisHor1.ButtonTag = ""
        Me.txtDisHor1.ButtonText = "Durchsuchen ..."
        Me.txtDisHor1.ButtonToolTipText = ""
        Me.txtDisHor1.ButtonWidth = 100
        Me.txtDisHor1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisHor1.DialogDescription = "Ordner wählen"
        Me.txtDisHor1.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDisHor1.DialogTag = ""
        Me.txtDisHor1.DialogTitle = "Datei wählen"
        Me.txtDisHor1.ErrorTag = ""
        Me.txtDisHor1.ErrorText = "Ungültiger Wert!"
        Me.txtDisHor1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisHor1.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtDisHor1.InvalidChar = ""
        Me.txtDisHor1.InvalidCharTag = ""
        Me.txtDisHor1.Location = New System.Drawing.Point(130, 50)
        Me.txtDisHor1.MaxLength = 0
        Me.txtDisHor1.MaxValue = Nothing
        Me.txtDisHor1.MinValue = New System.Nullable(Of Long)(CType(-32000, Long))
        Me.txtDisHor1.Name = "txtDisHor1"
        Me.txtDisHor1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisHor1.ShowButton = False
        Me.txtDisHor1.ShowDialog = True
        Me.txtDisHor1.Size = New System.Drawing.Size(50, 20)
        Me.txtDisHor1.TabIndex = 213
        Me.txtDisHor1.Tag = "6513"
        Me.txtDisHor1.Text = "0"
        Me.txtDisHor1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDisHor1.TotalWidth = 153
        '
        'lblTxtLayer
        '
        Me.lblTxtLayer.BackColor = System.Drawing.SystemColors.Control
        Me.lblTxtLayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTxtLayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxtLayer.Location = New System.Drawing.Point(11, 84)
        Me.lblTxtLayer.Name = "lblTxtLayer"
        Me.lblTxtLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTxtLayer.Size = New System.Drawing.Size(47, 17)
        Me.lblTxtLayer.TabIndex = 219
        Me.lblTxtLayer.Tag = "6510"
        Me.lblTxtLayer.Text = "Layer:"
        Me.lblTxtLayer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboTxtLayer
        '
        Me.cboTxtLayer.AllowedBlank = False
        Me.cboTxtLayer.AllowedNull = False
        Me.cboTxtLayer.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboTxtLayer.ButtonDistanceLeft = 3
        Me.cboTxtLayer.ButtonDistanceTop = -3
        Me.cboTxtLayer.ButtonHeight = 26
        Me.cboTxtLayer.ButtonTag = ""
        Me.cboTxtLayer.ButtonText = "Durchsuchen ..."
        Me.cboTxtLayer.ButtonToolTipText = ""
        Me.cboTxtLayer.ButtonWidth = 100
        Me.cboTxtLayer.DeleteKeyText = ""
        Me.cboTxtLayer.DeleteKeyValue = Nothing
        Me.cboTxtLayer.DialogDescription = "Ordner wählen"
        Me.cboTxtLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboTxtLayer.DialogTag = ""
        Me.cboTxtLayer.DialogTitle = "Datei wählen"
        Me.cboTxtLayer.FormattingEnabled = True
        Me.cboTxtLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboTxtLayer.InvalidChar = ""
        Me.cboTxtLayer.InvalidCharTag = "7001"
        Me.cboTxtLayer.Location = New System.Drawing.Point(61, 81)
        Me.cboTxtLayer.MaxValue = Nothing
        Me.cboTxtLayer.MinValue = Nothing
        Me.cboTxtLayer.Name = "cboTxtLayer"
        Me.cboTxtLayer.ShowButton = False
        Me.cboTxtLayer.ShowDialog = True
        Me.cboTxtLayer.Size = New System.Drawing.Size(314, 21)
        Me.cboTxtLayer.Sorted = True
        Me.cboTxtLayer.TabIndex = 220
        Me.cboTxtLayer.Tag = "6511"
        Me.cboTxtLayer.TotalWidth = 417
        '
        'grpKoordTxt
        '
        Me.grpKoordTxt.Controls.Add(Me.cboTxtLayer)
        Me.grpKoordTxt.Controls.Add(Me.lblRound)
        Me.grpKoordTxt.Controls.Add(Me.lblLBreite)
        Me.grpKoordTxt.Controls.Add(Me.txtRound)
        Me.grpKoordTxt.Controls.Add(Me.lblStartPos)
        Me.grpKoordTxt.Controls.Add(Me.lblTxtLayer)
        Me.grpKoordTxt.Controls.Add(Me.txtDisHor1)
        Me.grpKoordTxt.Controls.Add(Me.txtStartPos)
        Me.grpKoordTxt.Controls.Add(Me.lblHo)
        Me.grpKoordTxt.Controls.Add(Me.txtTxtHoehe)
        Me.grpKoordTxt.Controls.Add(Me.lblBr)
        Me.grpKoordTxt.Controls.Add(Me.txtDisVer)
        Me.grpKoordTxt.Location = New System.Drawing.Point(32, 290)
        Me.grpKoordTxt.Name = "grpKoordTxt"
        Me.grpKoordTxt.Size = New System.Drawing.Size(390, 113)
        Me.grpKoordTxt.TabIndex = 221
        Me.grpKoordTxt.TabStop = False
        Me.grpKoordTxt.Tag = "6586"
        Me.grpKoordTxt.Text = "Beschriftung:"
        '
        'txtRound
        '
        Me.txtRound.AcceptsReturn = True
        Me.txtRound.AllowedBlank = False
        Me.txtRound.AllowedNull = True
        Me.txtRound.AutoTextAlign = False
        Me.txtRound.BackColor = System.Drawing.SystemColors.Window
        Me.txtRound.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRound.ButtonDistanceLeft = 3
        Me.txtRound.ButtonDistanceTop = -3
        Me.txtRound.ButtonHeight = 26
        Me.txtRound.ButtonTag = ""
        Me.txtRound.ButtonText = "Durchsuchen ..."
        Me.txtRound.ButtonToolTipText = ""
        Me.txtRound.ButtonWidth = 100
        Me.txtRound.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRound.DialogDescription = "Ordner wählen"
        Me.txtRound.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRound.DialogTag = ""
        Me.txtRound.DialogTitle = "Datei wählen"
        Me.txtRound.ErrorTag = ""
        Me.txtRound.ErrorText = "Ungültiger Wert!"
        Me.txtRound.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRound.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtRound.InvalidChar = ""
        Me.txtRound.InvalidCharTag = ""
        Me.txtRound.Location = New System.Drawing.Point(339, 19)
        Me.txtRound.MaxLength = 0
        Me.txtRound.MaxValue = New System.Nullable(Of Long)(CType(32000, Long))
        Me.txtRound.MinValue = New System.Nullable(Of Long)(CType(0, Long))
        Me.txtRound.Name = "txtRound"
        Me.txtRound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRound.ShowButton = False
        Me.txtRound.ShowDialog = True
        Me.txtRound.Size = New System.Drawing.Size(36, 20)
        Me.txtRound.TabIndex = 212
        Me.txtRound.Tag = "6521"
        Me.txtRound.Text = "1"
        Me.txtRound.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRound.TotalWidth = 139
        '
        'frmKoordinatenLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 540)
        Me.Controls.Add(Me.grpKoordTxt)
        Me.Controls.Add(Me.grpObjType)
        Me.Controls.Add(Me.lstViewports)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.tagres)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKoordinatenLayout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmKoordinatenLayout"
        Me.grpObjType.ResumeLayout(False)
        Me.grpObjType.PerformLayout()
        Me.grpKoordTxt.ResumeLayout(False)
        Me.grpKoordTxt.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tagres As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lstViewports As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents Bezeichnung As System.Windows.Forms.ColumnHeader
    Friend WithEvents Typ As System.Windows.Forms.ColumnHeader
    Friend WithEvents Massstab As System.Windows.Forms.ColumnHeader
    Friend WithEvents AreaModel As System.Windows.Forms.ColumnHeader
    Friend WithEvents AreaLayout As System.Windows.Forms.ColumnHeader
    Friend WithEvents Winkel As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpObjType As System.Windows.Forms.GroupBox
    Friend WithEvents cboDistance As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents txtSymbFactor As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents lblDistance As System.Windows.Forms.Label
    Public WithEvents lblSymbFactor As System.Windows.Forms.Label
    Public WithEvents lblSymbLayer As System.Windows.Forms.Label
    Friend WithEvents cboSymbLayer As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents lblLBreite As System.Windows.Forms.Label
    Public WithEvents lblRound As System.Windows.Forms.Label
    Public WithEvents lblHo As System.Windows.Forms.Label
    Public WithEvents lblStartPos As System.Windows.Forms.Label
    Public WithEvents lblBr As System.Windows.Forms.Label
    Public WithEvents txtTxtHoehe As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents txtStartPos As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents txtDisVer As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents txtDisHor1 As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents lblTxtLayer As System.Windows.Forms.Label
    Friend WithEvents cboTxtLayer As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents grpKoordTxt As System.Windows.Forms.GroupBox
    Public WithEvents ExtendedTextBox1 As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtRound As Belnotor.Applications.Controls.ExtendedTextBox
End Class
