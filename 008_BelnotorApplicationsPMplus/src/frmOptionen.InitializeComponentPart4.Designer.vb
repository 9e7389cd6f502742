Imports System.ComponentModel
Imports Belnotor.Applications.Controls.ExtendedTextBox
Imports Belnotor.Applications.Controls.ExtendedComboBox

Partial Class frmOptionen
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form Designer generierter Code "

    <System.Diagnostics.DebuggerStepThrough()> _
      Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptionen))
        Me.cboTxtLayer.DeleteKeyValue = Nothing
        Me.cboTxtLayer.DeleteTextValue = False
        Me.cboTxtLayer.DialogDescription = "Ordner wählen"
        Me.cboTxtLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboTxtLayer.DialogTag = ""
        Me.cboTxtLayer.DialogTitle = "Datei wählen"
        Me.cboTxtLayer.FormattingEnabled = True
        Me.cboTxtLayer.GenerateKeys = True
        Me.cboTxtLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboTxtLayer.InvalidChar = ""
        Me.cboTxtLayer.InvalidCharTag = "7001"
        Me.cboTxtLayer.Location = New System.Drawing.Point(61, 81)
        Me.cboTxtLayer.MaxValue = Nothing
        Me.cboTxtLayer.MinValue = Nothing
        Me.cboTxtLayer.Name = "cboTxtLayer"
        Me.cboTxtLayer.ShowButton = False
        Me.cboTxtLayer.ShowDialog = True
        Me.cboTxtLayer.Size = New System.Drawing.Size(325, 21)
        Me.cboTxtLayer.Sorted = True
        Me.cboTxtLayer.TabIndex = 220
        Me.cboTxtLayer.Tag = "6511"
        Me.cboTxtLayer.TotalWidth = 428
        '
        'lblRound
        '
        Me.lblRound.BackColor = System.Drawing.SystemColors.Control
        Me.lblRound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRound.Location = New System.Drawing.Point(258, 22)
        Me.lblRound.Name = "lblRound"
        Me.lblRound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRound.Size = New System.Drawing.Size(86, 20)
        Me.lblRound.TabIndex = 210
        Me.lblRound.Tag = "6520"
        Me.lblRound.Text = "Nachkommast.:"
        Me.lblRound.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(65, 17)
        Me.Label4.TabIndex = 216
        Me.Label4.Tag = "6516"
        Me.Label4.Text = "Texthöhe:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.txtRound.DefaultNumericValue = CType(0, Double)
        Me.txtRound.DialogDescription = "Ordner wählen"
        Me.txtRound.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRound.DialogTag = ""
        Me.txtRound.DialogTitle = "Datei wählen"
        Me.txtRound.ErrorHandlerTag = "300"
        Me.txtRound.ErrorTag = ""
        Me.txtRound.ErrorText = "Ungültiger Wert!"
        Me.txtRound.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRound.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtRound.InvalidChar = ""
        Me.txtRound.InvalidCharTag = ""
        Me.txtRound.Location = New System.Drawing.Point(350, 19)
        Me.txtRound.MaxLength = 0
        Me.txtRound.MaxValue = CType(32000, Long?)
        Me.txtRound.MinValue = CType(0, Long?)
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
        'lblStartPos
        '
        Me.lblStartPos.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartPos.Location = New System.Drawing.Point(139, 22)
        Me.lblStartPos.Name = "lblStartPos"
        Me.lblStartPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartPos.Size = New System.Drawing.Size(61, 20)
        Me.lblStartPos.TabIndex = 218
        Me.lblStartPos.Tag = "6518"
        Me.lblStartPos.Text = "Startpos.:"
        Me.lblStartPos.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        'txtDisHor
        '
        Me.txtDisHor.AcceptsReturn = True
        Me.txtDisHor.AllowedBlank = False
        Me.txtDisHor.AllowedNull = True
        Me.txtDisHor.AutoTextAlign = False
        Me.txtDisHor.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisHor.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDisHor.ButtonDistanceLeft = 3
        Me.txtDisHor.ButtonDistanceTop = -3
        Me.txtDisHor.ButtonHeight = 26
        Me.txtDisHor.ButtonTag = ""
        Me.txtDisHor.ButtonText = "Durchsuchen ..."
        Me.txtDisHor.ButtonToolTipText = ""
        Me.txtDisHor.ButtonWidth = 100
        Me.txtDisHor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisHor.DefaultNumericValue = CType(0, Double)
        Me.txtDisHor.DialogDescription = "Ordner wählen"
        Me.txtDisHor.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDisHor.DialogTag = ""
        Me.txtDisHor.DialogTitle = "Datei wählen"
        Me.txtDisHor.ErrorHandlerTag = "300"
        Me.txtDisHor.ErrorTag = ""
        Me.txtDisHor.ErrorText = "Ungültiger Wert!"
        Me.txtDisHor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisHor.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtDisHor.InvalidChar = ""
        Me.txtDisHor.InvalidCharTag = ""
        Me.txtDisHor.Location = New System.Drawing.Point(130, 50)
        Me.txtDisHor.MaxLength = 0
        Me.txtDisHor.MaxValue = Nothing
        Me.txtDisHor.MinValue = CType(-32000, Long?)
        Me.txtDisHor.Name = "txtDisHor"
        Me.txtDisHor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisHor.ShowButton = False
        Me.txtDisHor.ShowDialog = True
        Me.txtDisHor.Size = New System.Drawing.Size(50, 20)
        Me.txtDisHor.TabIndex = 213
        Me.txtDisHor.Tag = "6513"
        Me.txtDisHor.Text = "0"
        Me.txtDisHor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDisHor.TotalWidth = 153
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
        Me.txtStartPos.DefaultNumericValue = CType(0, Double)
        Me.txtStartPos.DialogDescription = "Ordner wählen"
        Me.txtStartPos.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtStartPos.DialogTag = ""
        Me.txtStartPos.DialogTitle = "Datei wählen"
        Me.txtStartPos.ErrorHandlerTag = "300"
        Me.txtStartPos.ErrorTag = ""
        Me.txtStartPos.ErrorText = "Ungültiger Wert!"
        Me.txtStartPos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartPos.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtStartPos.InvalidChar = ""
        Me.txtStartPos.InvalidCharTag = ""
        Me.txtStartPos.Location = New System.Drawing.Point(206, 19)
        Me.txtStartPos.MaxLength = 0
        Me.txtStartPos.MaxValue = CType(32000, Long?)
        Me.txtStartPos.MinValue = CType(1, Long?)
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
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(216, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(117, 20)
        Me.Label5.TabIndex = 211
        Me.Label5.Tag = "6514"
        Me.Label5.Text = "Abstand oben/unten:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.txtTxtHoehe.DefaultNumericValue = CType(0, Double)
        Me.txtTxtHoehe.DialogDescription = "Ordner wählen"
        Me.txtTxtHoehe.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtTxtHoehe.DialogTag = ""
        Me.txtTxtHoehe.DialogTitle = "Datei wählen"
        Me.txtTxtHoehe.ErrorHandlerTag = "300"
        Me.txtTxtHoehe.ErrorTag = ""
        Me.txtTxtHoehe.ErrorText = "Ungültiger Wert!"
        Me.txtTxtHoehe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTxtHoehe.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtTxtHoehe.InvalidChar = ""
        Me.txtTxtHoehe.InvalidCharTag = ""
        Me.txtTxtHoehe.Location = New System.Drawing.Point(76, 19)
        Me.txtTxtHoehe.MaxLength = 0
        Me.txtTxtHoehe.MaxValue = CType(32000, Long?)
        Me.txtTxtHoehe.MinValue = CType(0, Long?)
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
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(14, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.TabIndex = 217
        Me.Label8.Tag = "6512"
        Me.Label8.Text = "Abstand links/rechts:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.txtDisVer.DefaultNumericValue = CType(0, Double)
        Me.txtDisVer.DialogDescription = "Ordner wählen"
        Me.txtDisVer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDisVer.DialogTag = ""
        Me.txtDisVer.DialogTitle = "Datei wählen"
        Me.txtDisVer.ErrorHandlerTag = "300"
        Me.txtDisVer.ErrorTag = ""
        Me.txtDisVer.ErrorText = "Ungültiger Wert!"
        Me.txtDisVer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisVer.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtDisVer.InvalidChar = ""
        Me.txtDisVer.InvalidCharTag = ""
        Me.txtDisVer.Location = New System.Drawing.Point(336, 50)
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
        'grpObjType
        '
        Me.grpObjType.Controls.Add(Me.cboDistance)
        Me.grpObjType.Controls.Add(Me.txtLineLength)
        Me.grpObjType.Controls.Add(Me.txtSymbFactor)
        Me.grpObjType.Controls.Add(Me.Label3)
        Me.grpObjType.Controls.Add(Me.lblDistance)
        Me.grpObjType.Controls.Add(Me.lblSymbFactor)
        Me.grpObjType.Controls.Add(Me.cboSymbLayer)
        Me.grpObjType.Controls.Add(Me.lblSymbLayer)
        Me.grpObjType.Location = New System.Drawing.Point(8, 15)
        Me.grpObjType.Name = "grpObjType"
        Me.grpObjType.Size = New System.Drawing.Size(400, 120)
        Me.grpObjType.TabIndex = 210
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
        Me.cboDistance.DataSourceTag = ""
        Me.cboDistance.DeleteKeyText = ""
        Me.cboDistance.DeleteKeyValue = Nothing
        Me.cboDistance.DeleteTextValue = False
        Me.cboDistance.DialogDescription = "Ordner wählen"
        Me.cboDistance.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboDistance.DialogTag = ""
        Me.cboDistance.DialogTitle = "Datei wählen"
        Me.cboDistance.FormattingEnabled = True
        Me.cboDistance.GenerateKeys = True
        Me.cboDistance.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Integer
        Me.cboDistance.InvalidChar = ""
        Me.cboDistance.InvalidCharTag = ""
        Me.cboDistance.Items.AddRange(New Object() {"10", "25", "50", "100", "200", "250", "500", "1000", "2000", "2500", "5000", "10000", "20000", "50000"})
        Me.cboDistance.Location = New System.Drawing.Point(113, 19)
        Me.cboDistance.MaxValue = Nothing
        Me.cboDistance.MinValue = CType(0, Long?)
        Me.cboDistance.Name = "cboDistance"
        Me.cboDistance.ShowButton = False
        Me.cboDistance.ShowDialog = True
        Me.cboDistance.Size = New System.Drawing.Size(69, 21)
        Me.cboDistance.TabIndex = 140
        Me.cboDistance.Tag = "6534"
        Me.cboDistance.Text = "100"
        Me.cboDistance.TotalWidth = 172
        '
        'txtLineLength
        '
        Me.txtLineLength.AcceptsReturn = True
        Me.txtLineLength.AllowedBlank = False
        Me.txtLineLength.AllowedNull = False
        Me.txtLineLength.AutoTextAlign = False
        Me.txtLineLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtLineLength.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLineLength.ButtonDistanceLeft = 3
        Me.txtLineLength.ButtonDistanceTop = -3
        Me.txtLineLength.ButtonHeight = 26
        Me.txtLineLength.ButtonTag = ""
        Me.txtLineLength.ButtonText = "Durchsuchen ..."
        Me.txtLineLength.ButtonToolTipText = ""
        Me.txtLineLength.ButtonWidth = 100
        Me.txtLineLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLineLength.DefaultNumericValue = CType(0, Double)
        Me.txtLineLength.DialogDescription = "Ordner wählen"
        Me.txtLineLength.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLineLength.DialogTag = ""
        Me.txtLineLength.DialogTitle = "Datei wählen"
        Me.txtLineLength.ErrorHandlerTag = "300"
        Me.txtLineLength.ErrorTag = ""
        Me.txtLineLength.ErrorText = "Ungültiger Wert!"
        Me.txtLineLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLineLength.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtLineLength.InvalidChar = ""
        Me.txtLineLength.InvalidCharTag = ""
        Me.txtLineLength.Location = New System.Drawing.Point(330, 50)
        Me.txtLineLength.MaxLength = 0
        Me.txtLineLength.MaxValue = CType(32000, Long?)
        Me.txtLineLength.MinValue = CType(0, Long?)
        Me.txtLineLength.Name = "txtLineLength"
        Me.txtLineLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLineLength.ShowButton = False
        Me.txtLineLength.ShowDialog = True
        Me.txtLineLength.Size = New System.Drawing.Size(56, 20)
        Me.txtLineLength.TabIndex = 138
        Me.txtLineLength.Tag = "6548"
        Me.txtLineLength.Text = "10"
        Me.txtLineLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLineLength.TotalWidth = 159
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
        Me.txtSymbFactor.DefaultNumericValue = CType(0, Double)
        Me.txtSymbFactor.DialogDescription = "Ordner wählen"
        Me.txtSymbFactor.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtSymbFactor.DialogTag = ""
        Me.txtSymbFactor.DialogTitle = "Datei wählen"
        Me.txtSymbFactor.ErrorHandlerTag = "300"
        Me.txtSymbFactor.ErrorTag = ""
        Me.txtSymbFactor.ErrorText = "Ungültiger Wert!"
        Me.txtSymbFactor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSymbFactor.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtSymbFactor.InvalidChar = ""
        Me.txtSymbFactor.InvalidCharTag = ""
        Me.txtSymbFactor.Location = New System.Drawing.Point(113, 50)
        Me.txtSymbFactor.MaxLength = 0
        Me.txtSymbFactor.MaxValue = CType(32000, Long?)
        Me.txtSymbFactor.MinValue = CType(0, Long?)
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
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(244, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(80, 17)
        Me.Label3.TabIndex = 139
        Me.Label3.Tag = "6547"
        Me.Label3.Text = "Linienlänge:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.cboSymbLayer.DataSourceTag = ""
        Me.cboSymbLayer.DeleteKeyText = ""
        Me.cboSymbLayer.DeleteKeyValue = Nothing
        Me.cboSymbLayer.DeleteTextValue = False
        Me.cboSymbLayer.DialogDescription = "Ordner wählen"
        Me.cboSymbLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboSymbLayer.DialogTag = ""
        Me.cboSymbLayer.DialogTitle = "Datei wählen"
        Me.cboSymbLayer.FormattingEnabled = True
        Me.cboSymbLayer.GenerateKeys = True
        Me.cboSymbLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboSymbLayer.InvalidChar = ""
        Me.cboSymbLayer.InvalidCharTag = "7001"
        Me.cboSymbLayer.Location = New System.Drawing.Point(61, 81)
        Me.cboSymbLayer.MaxValue = Nothing
        Me.cboSymbLayer.MinValue = Nothing
        Me.cboSymbLayer.Name = "cboSymbLayer"
        Me.cboSymbLayer.ShowButton = False
        Me.cboSymbLayer.ShowDialog = True
        Me.cboSymbLayer.Size = New System.Drawing.Size(325, 21)
        Me.cboSymbLayer.Sorted = True
        Me.cboSymbLayer.TabIndex = 208
        Me.cboSymbLayer.Tag = "6541"
        Me.cboSymbLayer.TotalWidth = 428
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
        'tabKartensatz
        '
        Me.tabKartensatz.BackColor = System.Drawing.SystemColors.Control
        Me.tabKartensatz.Controls.Add(Me.txtKartenBez)
        Me.tabKartensatz.Controls.Add(Me.grpKartenPos)
        Me.tabKartensatz.Controls.Add(Me.cmdKartenBez)
        Me.tabKartensatz.Controls.Add(Me.grpNummerierung)
        Me.tabKartensatz.Location = New System.Drawing.Point(4, 40)
        Me.tabKartensatz.Name = "tabKartensatz"
        Me.tabKartensatz.Padding = New System.Windows.Forms.Padding(3)
        Me.tabKartensatz.Size = New System.Drawing.Size(419, 298)
        Me.tabKartensatz.TabIndex = 9
        Me.tabKartensatz.Tag = "1438"
        Me.tabKartensatz.Text = "Kartensatz"
        '
        'txtKartenBez
        '
        Me.txtKartenBez.AllowedBlank = False
        Me.txtKartenBez.AllowedNull = True
        Me.txtKartenBez.AutoTextAlign = True
        Me.txtKartenBez.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtKartenBez.ButtonDistanceLeft = 3
        Me.txtKartenBez.ButtonDistanceTop = -3
        Me.txtKartenBez.ButtonHeight = 26
        Me.txtKartenBez.ButtonTag = ""
        Me.txtKartenBez.ButtonText = "Durchsuchen ..."
        Me.txtKartenBez.ButtonToolTipText = ""
        Me.txtKartenBez.ButtonWidth = 100
        Me.txtKartenBez.DefaultNumericValue = CType(0, Double)
        Me.txtKartenBez.DialogDescription = "Ordner wählen"
        Me.txtKartenBez.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtKartenBez.DialogTag = ""
        Me.txtKartenBez.DialogTitle = "Datei wählen"
        Me.txtKartenBez.ErrorHandlerTag = "300"
        Me.txtKartenBez.ErrorTag = ""
        Me.txtKartenBez.ErrorText = "Ungültiger Wert!"
        Me.txtKartenBez.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtKartenBez.InvalidChar = ""
        Me.txtKartenBez.InvalidCharTag = ""
        Me.txtKartenBez.Location = New System.Drawing.Point(255, 50)
        Me.txtKartenBez.MaxValue = Nothing
        Me.txtKartenBez.MinValue = Nothing
        Me.txtKartenBez.Name = "txtKartenBez"
        Me.txtKartenBez.ShowButton = False
        Me.txtKartenBez.ShowDialog = True
        Me.txtKartenBez.Size = New System.Drawing.Size(150, 20)
        Me.txtKartenBez.TabIndex = 211
        Me.txtKartenBez.Tag = "6669"
        Me.txtKartenBez.TotalWidth = 253
        '
        'grpKartenPos
        '
        Me.grpKartenPos.Controls.Add(Me.optKartenPos2)
        Me.grpKartenPos.Controls.Add(Me.optKartenPos1)
        Me.grpKartenPos.Controls.Add(Me.optKartenPos0)
        Me.grpKartenPos.Controls.Add(Me.txtUeberlappung)
        Me.grpKartenPos.Controls.Add(Me.chkKartenLeer)
        Me.grpKartenPos.Controls.Add(Me.lblUeberlappung)
        Me.grpKartenPos.Location = New System.Drawing.Point(10, 83)
        Me.grpKartenPos.Name = "grpKartenPos"
        Me.grpKartenPos.Size = New System.Drawing.Size(395, 96)
        Me.grpKartenPos.TabIndex = 210
        Me.grpKartenPos.TabStop = False
        Me.grpKartenPos.Tag = "6670"
        Me.grpKartenPos.Text = "Karten-Positionierung"
        '
        'optKartenPos2
        '
        Me.optKartenPos2.AutoSize = True
        Me.optKartenPos2.Location = New System.Drawing.Point(262, 62)
        Me.optKartenPos2.Name = "optKartenPos2"
        Me.optKartenPos2.Size = New System.Drawing.Size(80, 17)
        Me.optKartenPos2.TabIndex = 208
        Me.optKartenPos2.TabStop = True
        Me.optKartenPos2.Tag = "6671"
        Me.optKartenPos2.Text = "Einpassung"
        Me.optKartenPos2.UseVisualStyleBackColor = True
        '
        'optKartenPos1
        '
        Me.optKartenPos1.AutoSize = True
        Me.optKartenPos1.Location = New System.Drawing.Point(131, 62)
        Me.optKartenPos1.Name = "optKartenPos1"
        Me.optKartenPos1.Size = New System.Drawing.Size(100, 17)
        Me.optKartenPos1.TabIndex = 208
        Me.optKartenPos1.TabStop = True
        Me.optKartenPos1.Tag = "6672"
        Me.optKartenPos1.Text = "Minimaler Punkt"
        Me.optKartenPos1.UseVisualStyleBackColor = True
        '
        'optKartenPos0
        '
        Me.optKartenPos0.AutoSize = True
        Me.optKartenPos0.Location = New System.Drawing.Point(25, 62)
        Me.optKartenPos0.Name = "optKartenPos0"
        Me.optKartenPos0.Size = New System.Drawing.Size(64, 17)
        Me.optKartenPos0.TabIndex = 208
        Me.optKartenPos0.TabStop = True
        Me.optKartenPos0.Tag = "6673"
        Me.optKartenPos0.Text = "Zentriert"
        Me.optKartenPos0.UseVisualStyleBackColor = True
        '
        'txtUeberlappung
        '
        Me.txtUeberlappung.AllowedBlank = False
        Me.txtUeberlappung.AllowedNull = True
        Me.txtUeberlappung.AutoTextAlign = False
        Me.txtUeberlappung.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtUeberlappung.ButtonDistanceLeft = 3
        Me.txtUeberlappung.ButtonDistanceTop = -3
        Me.txtUeberlappung.ButtonHeight = 26
        Me.txtUeberlappung.ButtonTag = ""
        Me.txtUeberlappung.ButtonText = "Durchsuchen ..."
        Me.txtUeberlappung.ButtonToolTipText = ""
        Me.txtUeberlappung.ButtonWidth = 100
        Me.txtUeberlappung.DefaultNumericValue = CType(0, Double)
        Me.txtUeberlappung.DialogDescription = "Ordner wählen"
        Me.txtUeberlappung.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtUeberlappung.DialogTag = ""
        Me.txtUeberlappung.DialogTitle = "Datei wählen"
        Me.txtUeberlappung.ErrorHandlerTag = "300"
        Me.txtUeberlappung.ErrorTag = ""
        Me.txtUeberlappung.ErrorText = "Ungültiger Wert!"
        Me.txtUeberlappung.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtUeberlappung.InvalidChar = ""
        Me.txtUeberlappung.InvalidCharTag = ""
        Me.txtUeberlappung.Location = New System.Drawing.Point(95, 26)
        Me.txtUeberlappung.MaxValue = Nothing
        Me.txtUeberlappung.MinValue = Nothing
        Me.txtUeberlappung.Name = "txtUeberlappung"
        Me.txtUeberlappung.ShowButton = False
        Me.txtUeberlappung.ShowDialog = True
        Me.txtUeberlappung.Size = New System.Drawing.Size(56, 20)
        Me.txtUeberlappung.TabIndex = 1
        Me.txtUeberlappung.Tag = "6674"
        Me.txtUeberlappung.Text = "0"
        Me.txtUeberlappung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtUeberlappung.TotalWidth = 159
        '
        'chkKartenLeer
        '
        Me.chkKartenLeer.AutoSize = True
        Me.chkKartenLeer.Location = New System.Drawing.Point(186, 28)
        Me.chkKartenLeer.Name = "chkKartenLeer"
        Me.chkKartenLeer.Size = New System.Drawing.Size(194, 17)
        Me.chkKartenLeer.TabIndex = 0
        Me.chkKartenLeer.Tag = "6675"
        Me.chkKartenLeer.Text = "Bereiche ohne Planinhalt auslassen"
        Me.chkKartenLeer.UseVisualStyleBackColor = True
        '
        'lblUeberlappung
        '
        Me.lblUeberlappung.BackColor = System.Drawing.SystemColors.Control
        Me.lblUeberlappung.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUeberlappung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUeberlappung.Location = New System.Drawing.Point(20, 29)
        Me.lblUeberlappung.Name = "lblUeberlappung"
        Me.lblUeberlappung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUeberlappung.Size = New System.Drawing.Size(69, 17)
        Me.lblUeberlappung.TabIndex = 207
        Me.lblUeberlappung.Tag = "6676"
        Me.lblUeberlappung.Text = "Überlappung:"
        Me.lblUeberlappung.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdKartenBez
        '
        Me.cmdKartenBez.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKartenBez.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKartenBez.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKartenBez.Location = New System.Drawing.Point(255, 23)
        Me.cmdKartenBez.Name = "cmdKartenBez"
        Me.cmdKartenBez.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKartenBez.Size = New System.Drawing.Size(120, 25)
        Me.cmdKartenBez.TabIndex = 93
        Me.cmdKartenBez.Tag = "6677"
        Me.cmdKartenBez.Text = "Kartenbezeichnung"
        Me.cmdKartenBez.UseVisualStyleBackColor = False
        '
        'grpNummerierung
        '
        Me.grpNummerierung.Controls.Add(Me.optNumVertikal)
        Me.grpNummerierung.Controls.Add(Me.optNumHorizontal)
        Me.grpNummerierung.Location = New System.Drawing.Point(10, 15)
        Me.grpNummerierung.Name = "grpNummerierung"
        Me.grpNummerierung.Size = New System.Drawing.Size(223, 62)
        Me.grpNummerierung.TabIndex = 209
        Me.grpNummerierung.TabStop = False
        Me.grpNummerierung.Tag = "6678"
        Me.grpNummerierung.Text = "Laufende Nummerierung"
        '
        'optNumVertikal
        '
        Me.optNumVertikal.AutoSize = True
        Me.optNumVertikal.Location = New System.Drawing.Point(129, 26)
        Me.optNumVertikal.Name = "optNumVertikal"
        Me.optNumVertikal.Size = New System.Drawing.Size(60, 17)
        Me.optNumVertikal.TabIndex = 0
        Me.optNumVertikal.TabStop = True
        Me.optNumVertikal.Tag = "6679"
        Me.optNumVertikal.Text = "Vertikal"
        Me.optNumVertikal.UseVisualStyleBackColor = True
        '
        'optNumHorizontal
        '
        Me.optNumHorizontal.AutoSize = True
        Me.optNumHorizontal.Location = New System.Drawing.Point(24, 26)
        Me.optNumHorizontal.Name = "optNumHorizontal"
        Me.optNumHorizontal.Size = New System.Drawing.Size(72, 17)
        Me.optNumHorizontal.TabIndex = 0
        Me.optNumHorizontal.TabStop = True
        Me.optNumHorizontal.Tag = "6680"
        Me.optNumHorizontal.Text = "Horizontal"
        Me.optNumHorizontal.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(209, 230)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(65, 17)
        Me.Label25.TabIndex = 90
        Me.Label25.Text = "Symbollayer:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmOptionen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 422)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.tabOpt)
        Me.Controls.Add(Me.Label25)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptionen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Optionen"
        Me.Frame1.ResumeLayout(False)
        Me.tabOpt.ResumeLayout(False)
        Me._tabOpt_TabPage0.ResumeLayout(False)
        Me.fraAusrichtung.ResumeLayout(False)
        Me._tabOpt_TabPage1.ResumeLayout(False)
        Me._tabOpt_TabPage1.PerformLayout()
        Me.fraRandUeb.ResumeLayout(False)
        Me.fraRandUeb.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPView.ResumeLayout(False)
        Me.fraRand.ResumeLayout(False)
        Me.fraRand.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tabOpt_TabPage2.ResumeLayout(False)
        Me._tabOpt_TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tabOpt_TabPage3.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        Me.fraPos.ResumeLayout(False)
        Me.fraPos.PerformLayout()
        Me.fraBez.ResumeLayout(False)
        Me.fraBez.PerformLayout()
        Me._tabOpt_TabPage4.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.picStempelEP, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tabOpt_TabPage5.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.picNordEP, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tabOpt_TabPage7.ResumeLayout(False)
        Me.fraLegInsertPoint.ResumeLayout(False)
        Me.fraLegInsertPoint.PerformLayout()
        CType(Me.picLegendenEP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraLegInsertPointSingle.ResumeLayout(False)
        Me.fraLegInsertPointSingle.PerformLayout()
        CType(Me.picLegendeEP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLegenden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsLegenden.ResumeLayout(False)
        CType(Me.legendenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabKoordinaten.ResumeLayout(False)
        Me.grpKoordTxt.ResumeLayout(False)
        Me.grpKoordTxt.PerformLayout()
        Me.grpObjType.ResumeLayout(False)
        Me.grpObjType.PerformLayout()
        Me.tabKartensatz.ResumeLayout(False)
        Me.tabKartensatz.PerformLayout()
        Me.grpKartenPos.ResumeLayout(False)
        Me.grpKartenPos.PerformLayout()
        Me.grpNummerierung.ResumeLayout(False)
        Me.grpNummerierung.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
