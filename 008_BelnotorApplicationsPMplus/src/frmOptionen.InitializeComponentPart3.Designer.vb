Partial Class frmOptionen
    Inherits System.Windows.Forms.Form

#Region "Windows-Form-Designer-Code"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'txtPlanBez
        '
        Me.txtPlanBez.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlanBez.DefaultNumericValue = 0.0R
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
        Me.txtPlanBez.Location = New System.Drawing.Point(88, 48)
        Me.txtPlanBez.MaxLength = 0
        Me.txtPlanBez.MaxValue = Nothing
        Me.txtPlanBez.MinValue = Nothing
        Me.txtPlanBez.Name = "txtPlanBez"
        Me.txtPlanBez.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlanBez.ShowButton = False
        Me.txtPlanBez.ShowDialog = True
        Me.txtPlanBez.Size = New System.Drawing.Size(288, 20)
        Me.txtPlanBez.TabIndex = 30
        Me.txtPlanBez.Tag = "1265"
        Me.txtPlanBez.TotalWidth = 391
        '
        'txtPlanBezGroesse
        '
        Me.txtPlanBezGroesse.AcceptsReturn = True
        Me.txtPlanBezGroesse.AllowedBlank = True
        Me.txtPlanBezGroesse.AllowedNull = True
        Me.txtPlanBezGroesse.AutoTextAlign = True
        Me.txtPlanBezGroesse.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlanBezGroesse.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPlanBezGroesse.ButtonDistanceLeft = 3
        Me.txtPlanBezGroesse.ButtonDistanceTop = -3
        Me.txtPlanBezGroesse.ButtonHeight = 26
        Me.txtPlanBezGroesse.ButtonTag = ""
        Me.txtPlanBezGroesse.ButtonText = "Durchsuchen ..."
        Me.txtPlanBezGroesse.ButtonToolTipText = ""
        Me.txtPlanBezGroesse.ButtonWidth = 100
        Me.txtPlanBezGroesse.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlanBezGroesse.DefaultNumericValue = 0.0R
        Me.txtPlanBezGroesse.DialogDescription = "Ordner wählen"
        Me.txtPlanBezGroesse.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPlanBezGroesse.DialogTag = ""
        Me.txtPlanBezGroesse.DialogTitle = "Datei wählen"
        Me.txtPlanBezGroesse.ErrorHandlerTag = "300"
        Me.txtPlanBezGroesse.ErrorTag = ""
        Me.txtPlanBezGroesse.ErrorText = "Ungültiger Wert!"
        Me.txtPlanBezGroesse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlanBezGroesse.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtPlanBezGroesse.InvalidChar = ""
        Me.txtPlanBezGroesse.InvalidCharTag = ""
        Me.txtPlanBezGroesse.Location = New System.Drawing.Point(88, 24)
        Me.txtPlanBezGroesse.MaxLength = 0
        Me.txtPlanBezGroesse.MaxValue = Nothing
        Me.txtPlanBezGroesse.MinValue = Nothing
        Me.txtPlanBezGroesse.Name = "txtPlanBezGroesse"
        Me.txtPlanBezGroesse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlanBezGroesse.ShowButton = False
        Me.txtPlanBezGroesse.ShowDialog = True
        Me.txtPlanBezGroesse.Size = New System.Drawing.Size(57, 20)
        Me.txtPlanBezGroesse.TabIndex = 27
        Me.txtPlanBezGroesse.Tag = "1262"
        Me.txtPlanBezGroesse.TotalWidth = 160
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(3, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(78, 20)
        Me.Label16.TabIndex = 111
        Me.Label16.Text = "Bezeichnung:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(16, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(65, 17)
        Me.Label15.TabIndex = 110
        Me.Label15.Text = "Layer:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(16, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(65, 17)
        Me.Label17.TabIndex = 109
        Me.Label17.Text = "Textgröße:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_tabOpt_TabPage4
        '
        Me._tabOpt_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me._tabOpt_TabPage4.Controls.Add(Me.cboDateFormat)
        Me._tabOpt_TabPage4.Controls.Add(Me.cmdStempel)
        Me._tabOpt_TabPage4.Controls.Add(Me.lblStFeld)
        Me._tabOpt_TabPage4.Controls.Add(Me.lblDFormat)
        Me._tabOpt_TabPage4.Controls.Add(Me.Frame6)
        Me._tabOpt_TabPage4.Controls.Add(Me.chkPM_Stempel)
        Me._tabOpt_TabPage4.Controls.Add(Me.cboStempel)
        Me._tabOpt_TabPage4.Location = New System.Drawing.Point(4, 40)
        Me._tabOpt_TabPage4.Name = "_tabOpt_TabPage4"
        Me._tabOpt_TabPage4.Size = New System.Drawing.Size(419, 298)
        Me._tabOpt_TabPage4.TabIndex = 4
        Me._tabOpt_TabPage4.Tag = "1434"
        Me._tabOpt_TabPage4.Text = "Stempelfeld"
        '
        'cboDateFormat
        '
        Me.cboDateFormat.DisplayMember = "Text"
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.InputType = Belnotor.Applications.Controls.ExtendedFormatComboBox.ValueType.Text
        Me.cboDateFormat.ItemBlankText = "#"
        Me.cboDateFormat.ItemTags = "9000;;9001;;9002;;9003;;9004;;9005;"
        Me.cboDateFormat.ItemValues = ""
        Me.cboDateFormat.Location = New System.Drawing.Point(98, 47)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(147, 21)
        Me.cboDateFormat.TabIndex = 163
        Me.cboDateFormat.ValueMember = "Value"
        '
        'cmdStempel
        '
        Me.cmdStempel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStempel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStempel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStempel.Location = New System.Drawing.Point(314, 44)
        Me.cmdStempel.Name = "cmdStempel"
        Me.cmdStempel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStempel.Size = New System.Drawing.Size(81, 25)
        Me.cmdStempel.TabIndex = 161
        Me.cmdStempel.Tag = "1272"
        Me.cmdStempel.Text = "Auswahl"
        Me.cmdStempel.UseVisualStyleBackColor = False
        '
        'lblStFeld
        '
        Me.lblStFeld.BackColor = System.Drawing.SystemColors.Control
        Me.lblStFeld.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStFeld.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStFeld.Location = New System.Drawing.Point(24, 23)
        Me.lblStFeld.Name = "lblStFeld"
        Me.lblStFeld.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStFeld.Size = New System.Drawing.Size(68, 18)
        Me.lblStFeld.TabIndex = 150
        Me.lblStFeld.Text = "Stempelfeld:"
        Me.lblStFeld.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDFormat
        '
        Me.lblDFormat.BackColor = System.Drawing.SystemColors.Control
        Me.lblDFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDFormat.Location = New System.Drawing.Point(16, 50)
        Me.lblDFormat.Name = "lblDFormat"
        Me.lblDFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDFormat.Size = New System.Drawing.Size(76, 21)
        Me.lblDFormat.TabIndex = 123
        Me.lblDFormat.Text = "Datumsformat:"
        Me.lblDFormat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.picStempelEP)
        Me.Frame6.Controls.Add(Me.lsbStempelPosition)
        Me.Frame6.Controls.Add(Me.txtStempelEPX)
        Me.Frame6.Controls.Add(Me.txtStempelEPY)
        Me.Frame6.Controls.Add(Me.Label21)
        Me.Frame6.Controls.Add(Me.Label23)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(19, 80)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(386, 143)
        Me.Frame6.TabIndex = 100
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Einfügepunkt"
        '
        'picStempelEP
        '
        Me.picStempelEP.Location = New System.Drawing.Point(218, 16)
        Me.picStempelEP.Name = "picStempelEP"
        Me.picStempelEP.Size = New System.Drawing.Size(158, 117)
        Me.picStempelEP.TabIndex = 165
        Me.picStempelEP.TabStop = False
        '
        'lsbStempelPosition
        '
        Me.lsbStempelPosition.FormattingEnabled = True
        Me.lsbStempelPosition.Location = New System.Drawing.Point(82, 81)
        Me.lsbStempelPosition.Name = "lsbStempelPosition"
        Me.lsbStempelPosition.Size = New System.Drawing.Size(123, 43)
        Me.lsbStempelPosition.TabIndex = 164
        Me.lsbStempelPosition.Tag = "1301"
        '
        'txtStempelEPX
        '
        Me.txtStempelEPX.AcceptsReturn = True
        Me.txtStempelEPX.AllowedBlank = True
        Me.txtStempelEPX.AllowedNull = True
        Me.txtStempelEPX.AutoTextAlign = True
        Me.txtStempelEPX.BackColor = System.Drawing.SystemColors.Window
        Me.txtStempelEPX.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStempelEPX.ButtonDistanceLeft = 3
        Me.txtStempelEPX.ButtonDistanceTop = -3
        Me.txtStempelEPX.ButtonHeight = 26
        Me.txtStempelEPX.ButtonTag = ""
        Me.txtStempelEPX.ButtonText = "Durchsuchen ..."
        Me.txtStempelEPX.ButtonToolTipText = ""
        Me.txtStempelEPX.ButtonWidth = 100
        Me.txtStempelEPX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStempelEPX.DefaultNumericValue = 0.0R
        Me.txtStempelEPX.DialogDescription = "Ordner wählen"
        Me.txtStempelEPX.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtStempelEPX.DialogTag = ""
        Me.txtStempelEPX.DialogTitle = "Datei wählen"
        Me.txtStempelEPX.ErrorHandlerTag = "300"
        Me.txtStempelEPX.ErrorTag = ""
        Me.txtStempelEPX.ErrorText = "Ungültiger Wert!"
        Me.txtStempelEPX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStempelEPX.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtStempelEPX.InvalidChar = ""
        Me.txtStempelEPX.InvalidCharTag = ""
        Me.txtStempelEPX.Location = New System.Drawing.Point(82, 20)
        Me.txtStempelEPX.MaxLength = 0
        Me.txtStempelEPX.MaxValue = Nothing
        Me.txtStempelEPX.MinValue = Nothing
        Me.txtStempelEPX.Name = "txtStempelEPX"
        Me.txtStempelEPX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStempelEPX.ShowButton = False
        Me.txtStempelEPX.ShowDialog = True
        Me.txtStempelEPX.Size = New System.Drawing.Size(57, 20)
        Me.txtStempelEPX.TabIndex = 43
        Me.txtStempelEPX.Tag = "1278"
        Me.txtStempelEPX.TotalWidth = 160
        '
        'txtStempelEPY
        '
        Me.txtStempelEPY.AcceptsReturn = True
        Me.txtStempelEPY.AllowedBlank = True
        Me.txtStempelEPY.AllowedNull = True
        Me.txtStempelEPY.AutoTextAlign = True
        Me.txtStempelEPY.BackColor = System.Drawing.SystemColors.Window
        Me.txtStempelEPY.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStempelEPY.ButtonDistanceLeft = 3
        Me.txtStempelEPY.ButtonDistanceTop = -3
        Me.txtStempelEPY.ButtonHeight = 26
        Me.txtStempelEPY.ButtonTag = ""
        Me.txtStempelEPY.ButtonText = "Durchsuchen ..."
        Me.txtStempelEPY.ButtonToolTipText = ""
        Me.txtStempelEPY.ButtonWidth = 100
        Me.txtStempelEPY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStempelEPY.DefaultNumericValue = 0.0R
        Me.txtStempelEPY.DialogDescription = "Ordner wählen"
        Me.txtStempelEPY.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtStempelEPY.DialogTag = ""
        Me.txtStempelEPY.DialogTitle = "Datei wählen"
        Me.txtStempelEPY.ErrorHandlerTag = "300"
        Me.txtStempelEPY.ErrorTag = ""
        Me.txtStempelEPY.ErrorText = "Ungültiger Wert!"
        Me.txtStempelEPY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStempelEPY.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtStempelEPY.InvalidChar = ""
        Me.txtStempelEPY.InvalidCharTag = ""
        Me.txtStempelEPY.Location = New System.Drawing.Point(82, 43)
        Me.txtStempelEPY.MaxLength = 0
        Me.txtStempelEPY.MaxValue = Nothing
        Me.txtStempelEPY.MinValue = Nothing
        Me.txtStempelEPY.Name = "txtStempelEPY"
        Me.txtStempelEPY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStempelEPY.ShowButton = False
        Me.txtStempelEPY.ShowDialog = True
        Me.txtStempelEPY.Size = New System.Drawing.Size(57, 20)
        Me.txtStempelEPY.TabIndex = 44
        Me.txtStempelEPY.Tag = "1279"
        Me.txtStempelEPY.TotalWidth = 160
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(11, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(65, 17)
        Me.Label21.TabIndex = 103
        Me.Label21.Text = "Abstand  X:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(59, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(17, 17)
        Me.Label23.TabIndex = 101
        Me.Label23.Text = "Y:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkPM_Stempel
        '
        Me.chkPM_Stempel.BackColor = System.Drawing.SystemColors.Control
        Me.chkPM_Stempel.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPM_Stempel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPM_Stempel.Location = New System.Drawing.Point(19, 229)
        Me.chkPM_Stempel.Name = "chkPM_Stempel"
        Me.chkPM_Stempel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPM_Stempel.Size = New System.Drawing.Size(129, 33)
        Me.chkPM_Stempel.TabIndex = 40
        Me.chkPM_Stempel.Tag = "1275"
        Me.chkPM_Stempel.Text = "Nur PMplus- Blöcke"
        Me.chkPM_Stempel.UseVisualStyleBackColor = False
        Me.chkPM_Stempel.Visible = False
        '
        'cboStempel
        '
        Me.cboStempel.AllowedBlank = True
        Me.cboStempel.AllowedNull = True
        Me.cboStempel.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboStempel.ButtonDistanceLeft = 3
        Me.cboStempel.ButtonDistanceTop = -3
        Me.cboStempel.ButtonHeight = 26
        Me.cboStempel.ButtonTag = ""
        Me.cboStempel.ButtonText = "Durchsuchen ..."
        Me.cboStempel.ButtonToolTipText = ""
        Me.cboStempel.ButtonWidth = 100
        Me.cboStempel.DataSourceTag = ""
        Me.cboStempel.DeleteKeyText = ""
        Me.cboStempel.DeleteKeyValue = Nothing
        Me.cboStempel.DeleteTextValue = False
        Me.cboStempel.DialogDescription = "Ordner wählen"
        Me.cboStempel.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboStempel.DialogTag = ""
        Me.cboStempel.DialogTitle = "Datei wählen"
        Me.cboStempel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStempel.FormattingEnabled = True
        Me.cboStempel.GenerateKeys = True
        Me.cboStempel.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboStempel.InvalidChar = ""
        Me.cboStempel.InvalidCharTag = ""
        Me.cboStempel.Location = New System.Drawing.Point(98, 20)
        Me.cboStempel.MaxValue = Nothing
        Me.cboStempel.MinValue = Nothing
        Me.cboStempel.Name = "cboStempel"
        Me.cboStempel.ShowButton = False
        Me.cboStempel.ShowDialog = True
        Me.cboStempel.Size = New System.Drawing.Size(297, 21)
        Me.cboStempel.TabIndex = 36
        Me.cboStempel.Tag = "1271"
        Me.cboStempel.TotalWidth = 400
        '
        '_tabOpt_TabPage5
        '
        Me._tabOpt_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me._tabOpt_TabPage5.Controls.Add(Me.cmdNord)
        Me._tabOpt_TabPage5.Controls.Add(Me.Label43)
        Me._tabOpt_TabPage5.Controls.Add(Me.Frame3)
        Me._tabOpt_TabPage5.Controls.Add(Me.cboNordpfeil)
        Me._tabOpt_TabPage5.Location = New System.Drawing.Point(4, 40)
        Me._tabOpt_TabPage5.Name = "_tabOpt_TabPage5"
        Me._tabOpt_TabPage5.Size = New System.Drawing.Size(419, 298)
        Me._tabOpt_TabPage5.TabIndex = 5
        Me._tabOpt_TabPage5.Tag = "1435"
        Me._tabOpt_TabPage5.Text = "Nordpfeil"
        '
        'cmdNord
        '
        Me.cmdNord.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNord.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNord.Location = New System.Drawing.Point(314, 47)
        Me.cmdNord.Name = "cmdNord"
        Me.cmdNord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNord.Size = New System.Drawing.Size(81, 25)
        Me.cmdNord.TabIndex = 161
        Me.cmdNord.Tag = "1272"
        Me.cmdNord.Text = "Auswahl"
        Me.cmdNord.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(22, 23)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(63, 18)
        Me.Label43.TabIndex = 151
        Me.Label43.Text = "Nordpfeil:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.picNordEP)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.lsbNordPosition)
        Me.Frame3.Controls.Add(Me.txtNordpfeilEPY)
        Me.Frame3.Controls.Add(Me.txtNordpfeilEPX)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(16, 74)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(389, 143)
        Me.Frame3.TabIndex = 104
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Einfügepunkt"
        '
        'picNordEP
        '
        Me.picNordEP.Location = New System.Drawing.Point(221, 14)
        Me.picNordEP.Name = "picNordEP"
        Me.picNordEP.Size = New System.Drawing.Size(158, 117)
        Me.picNordEP.TabIndex = 168
        Me.picNordEP.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 167
        Me.Label1.Text = "Abstand  X:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(59, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(17, 17)
        Me.Label2.TabIndex = 166
        Me.Label2.Text = "Y:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lsbNordPosition
        '
        Me.lsbNordPosition.FormattingEnabled = True
        Me.lsbNordPosition.Location = New System.Drawing.Point(82, 81)
        Me.lsbNordPosition.Name = "lsbNordPosition"
        Me.lsbNordPosition.Size = New System.Drawing.Size(123, 43)
        Me.lsbNordPosition.TabIndex = 165
        Me.lsbNordPosition.Tag = "1301"
        '
        'txtNordpfeilEPY
        '
        Me.txtNordpfeilEPY.AcceptsReturn = True
        Me.txtNordpfeilEPY.AllowedBlank = True
        Me.txtNordpfeilEPY.AllowedNull = True
        Me.txtNordpfeilEPY.AutoTextAlign = True
        Me.txtNordpfeilEPY.BackColor = System.Drawing.SystemColors.Window
        Me.txtNordpfeilEPY.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNordpfeilEPY.ButtonDistanceLeft = 3
        Me.txtNordpfeilEPY.ButtonDistanceTop = -3
        Me.txtNordpfeilEPY.ButtonHeight = 26
        Me.txtNordpfeilEPY.ButtonTag = ""
        Me.txtNordpfeilEPY.ButtonText = "Durchsuchen ..."
        Me.txtNordpfeilEPY.ButtonToolTipText = ""
        Me.txtNordpfeilEPY.ButtonWidth = 100
        Me.txtNordpfeilEPY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNordpfeilEPY.DefaultNumericValue = 0.0R
        Me.txtNordpfeilEPY.DialogDescription = "Ordner wählen"
        Me.txtNordpfeilEPY.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtNordpfeilEPY.DialogTag = ""
        Me.txtNordpfeilEPY.DialogTitle = "Datei wählen"
        Me.txtNordpfeilEPY.ErrorHandlerTag = "300"
        Me.txtNordpfeilEPY.ErrorTag = ""
        Me.txtNordpfeilEPY.ErrorText = "Ungültiger Wert!"
        Me.txtNordpfeilEPY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNordpfeilEPY.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtNordpfeilEPY.InvalidChar = ""
        Me.txtNordpfeilEPY.InvalidCharTag = ""
        Me.txtNordpfeilEPY.Location = New System.Drawing.Point(82, 46)
        Me.txtNordpfeilEPY.MaxLength = 0
        Me.txtNordpfeilEPY.MaxValue = Nothing
        Me.txtNordpfeilEPY.MinValue = Nothing
        Me.txtNordpfeilEPY.Name = "txtNordpfeilEPY"
        Me.txtNordpfeilEPY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNordpfeilEPY.ShowButton = False
        Me.txtNordpfeilEPY.ShowDialog = True
        Me.txtNordpfeilEPY.Size = New System.Drawing.Size(57, 20)
        Me.txtNordpfeilEPY.TabIndex = 51
        Me.txtNordpfeilEPY.Tag = "1286"
        Me.txtNordpfeilEPY.TotalWidth = 160
        '
        'txtNordpfeilEPX
        '
        Me.txtNordpfeilEPX.AcceptsReturn = True
        Me.txtNordpfeilEPX.AllowedBlank = True
        Me.txtNordpfeilEPX.AllowedNull = True
        Me.txtNordpfeilEPX.AutoTextAlign = True
        Me.txtNordpfeilEPX.BackColor = System.Drawing.SystemColors.Window
        Me.txtNordpfeilEPX.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNordpfeilEPX.ButtonDistanceLeft = 3
        Me.txtNordpfeilEPX.ButtonDistanceTop = -3
        Me.txtNordpfeilEPX.ButtonHeight = 26
        Me.txtNordpfeilEPX.ButtonTag = ""
        Me.txtNordpfeilEPX.ButtonText = "Durchsuchen ..."
        Me.txtNordpfeilEPX.ButtonToolTipText = ""
        Me.txtNordpfeilEPX.ButtonWidth = 100
        Me.txtNordpfeilEPX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNordpfeilEPX.DefaultNumericValue = 0.0R
        Me.txtNordpfeilEPX.DialogDescription = "Ordner wählen"
        Me.txtNordpfeilEPX.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtNordpfeilEPX.DialogTag = ""
        Me.txtNordpfeilEPX.DialogTitle = "Datei wählen"
        Me.txtNordpfeilEPX.ErrorHandlerTag = "300"
        Me.txtNordpfeilEPX.ErrorTag = ""
        Me.txtNordpfeilEPX.ErrorText = "Ungültiger Wert!"
        Me.txtNordpfeilEPX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNordpfeilEPX.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtNordpfeilEPX.InvalidChar = ""
        Me.txtNordpfeilEPX.InvalidCharTag = ""
        Me.txtNordpfeilEPX.Location = New System.Drawing.Point(82, 20)
        Me.txtNordpfeilEPX.MaxLength = 0
        Me.txtNordpfeilEPX.MaxValue = Nothing
        Me.txtNordpfeilEPX.MinValue = Nothing
        Me.txtNordpfeilEPX.Name = "txtNordpfeilEPX"
        Me.txtNordpfeilEPX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNordpfeilEPX.ShowButton = False
        Me.txtNordpfeilEPX.ShowDialog = True
        Me.txtNordpfeilEPX.Size = New System.Drawing.Size(57, 20)
        Me.txtNordpfeilEPX.TabIndex = 50
        Me.txtNordpfeilEPX.Tag = "1285"
        Me.txtNordpfeilEPX.TotalWidth = 160
        '
        'cboNordpfeil
        '
        Me.cboNordpfeil.AllowedBlank = True
        Me.cboNordpfeil.AllowedNull = True
        Me.cboNordpfeil.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboNordpfeil.ButtonDistanceLeft = 3
        Me.cboNordpfeil.ButtonDistanceTop = -3
        Me.cboNordpfeil.ButtonHeight = 26
        Me.cboNordpfeil.ButtonTag = ""
        Me.cboNordpfeil.ButtonText = "Durchsuchen ..."
        Me.cboNordpfeil.ButtonToolTipText = ""
        Me.cboNordpfeil.ButtonWidth = 100
        Me.cboNordpfeil.DataSourceTag = ""
        Me.cboNordpfeil.DeleteKeyText = ""
        Me.cboNordpfeil.DeleteKeyValue = Nothing
        Me.cboNordpfeil.DeleteTextValue = False
        Me.cboNordpfeil.DialogDescription = "Ordner wählen"
        Me.cboNordpfeil.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboNordpfeil.DialogTag = ""
        Me.cboNordpfeil.DialogTitle = "Datei wählen"
        Me.cboNordpfeil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNordpfeil.FormattingEnabled = True
        Me.cboNordpfeil.GenerateKeys = True
        Me.cboNordpfeil.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboNordpfeil.InvalidChar = ""
        Me.cboNordpfeil.InvalidCharTag = ""
        Me.cboNordpfeil.Location = New System.Drawing.Point(91, 20)
        Me.cboNordpfeil.MaxValue = Nothing
        Me.cboNordpfeil.MinValue = Nothing
        Me.cboNordpfeil.Name = "cboNordpfeil"
        Me.cboNordpfeil.ShowButton = False
        Me.cboNordpfeil.ShowDialog = True
        Me.cboNordpfeil.Size = New System.Drawing.Size(304, 21)
        Me.cboNordpfeil.TabIndex = 45
        Me.cboNordpfeil.Tag = "1280"
        Me.cboNordpfeil.TotalWidth = 407
        '
        '_tabOpt_TabPage7
        '
        Me._tabOpt_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me._tabOpt_TabPage7.Controls.Add(Me.cmdLegende)
        Me._tabOpt_TabPage7.Controls.Add(Me.fraLegInsertPoint)
        Me._tabOpt_TabPage7.Controls.Add(Me.fraLegInsertPointSingle)
        Me._tabOpt_TabPage7.Controls.Add(Me.Label42)
        Me._tabOpt_TabPage7.Controls.Add(Me.dgvLegenden)
        Me._tabOpt_TabPage7.Location = New System.Drawing.Point(4, 40)
        Me._tabOpt_TabPage7.Name = "_tabOpt_TabPage7"
        Me._tabOpt_TabPage7.Size = New System.Drawing.Size(419, 298)
        Me._tabOpt_TabPage7.TabIndex = 7
        Me._tabOpt_TabPage7.Tag = "1436"
        Me._tabOpt_TabPage7.Text = "Legenden"
        '
        'cmdLegende
        '
        Me.cmdLegende.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLegende.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLegende.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLegende.Location = New System.Drawing.Point(16, 112)
        Me.cmdLegende.Name = "cmdLegende"
        Me.cmdLegende.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLegende.Size = New System.Drawing.Size(72, 25)
        Me.cmdLegende.TabIndex = 163
        Me.cmdLegende.Tag = "1272"
        Me.cmdLegende.Text = "Auswahl"
        Me.cmdLegende.UseVisualStyleBackColor = False
        '
        'fraLegInsertPoint
        '
        Me.fraLegInsertPoint.BackColor = System.Drawing.SystemColors.Control
        Me.fraLegInsertPoint.Controls.Add(Me.picLegendenEP)
        Me.fraLegInsertPoint.Controls.Add(Me.lsbLegendenPosition)
        Me.fraLegInsertPoint.Controls.Add(Me.txtLegendenEPX)
        Me.fraLegInsertPoint.Controls.Add(Me.txtLegendenEPY)
        Me.fraLegInsertPoint.Controls.Add(Me.Label34)
        Me.fraLegInsertPoint.Controls.Add(Me.Label35)
        Me.fraLegInsertPoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLegInsertPoint.Location = New System.Drawing.Point(16, 144)
        Me.fraLegInsertPoint.Name = "fraLegInsertPoint"
        Me.fraLegInsertPoint.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLegInsertPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLegInsertPoint.Size = New System.Drawing.Size(389, 143)
        Me.fraLegInsertPoint.TabIndex = 84
        Me.fraLegInsertPoint.TabStop = False
        Me.fraLegInsertPoint.Tag = "1300"
        Me.fraLegInsertPoint.Text = "Einfügepunkt"
        Me.fraLegInsertPoint.Visible = False
        '
        'picLegendenEP
        '
        Me.picLegendenEP.Location = New System.Drawing.Point(220, 16)
        Me.picLegendenEP.Name = "picLegendenEP"
        Me.picLegendenEP.Size = New System.Drawing.Size(158, 117)
        Me.picLegendenEP.TabIndex = 166
        Me.picLegendenEP.TabStop = False
        '
        'lsbLegendenPosition
        '
        Me.lsbLegendenPosition.FormattingEnabled = True
        Me.lsbLegendenPosition.Location = New System.Drawing.Point(82, 81)
        Me.lsbLegendenPosition.Name = "lsbLegendenPosition"
        Me.lsbLegendenPosition.Size = New System.Drawing.Size(123, 43)
        Me.lsbLegendenPosition.TabIndex = 163
        Me.lsbLegendenPosition.Tag = "1301"
        '
        'txtLegendenEPX
        '
        Me.txtLegendenEPX.AcceptsReturn = True
        Me.txtLegendenEPX.AllowedBlank = True
        Me.txtLegendenEPX.AllowedNull = True
        Me.txtLegendenEPX.AutoTextAlign = True
        Me.txtLegendenEPX.BackColor = System.Drawing.SystemColors.Window
        Me.txtLegendenEPX.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLegendenEPX.ButtonDistanceLeft = 3
        Me.txtLegendenEPX.ButtonDistanceTop = -3
        Me.txtLegendenEPX.ButtonHeight = 26
        Me.txtLegendenEPX.ButtonTag = ""
        Me.txtLegendenEPX.ButtonText = "Durchsuchen ..."
        Me.txtLegendenEPX.ButtonToolTipText = ""
        Me.txtLegendenEPX.ButtonWidth = 100
        Me.txtLegendenEPX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLegendenEPX.DefaultNumericValue = 0.0R
        Me.txtLegendenEPX.DialogDescription = "Ordner wählen"
        Me.txtLegendenEPX.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLegendenEPX.DialogTag = ""
        Me.txtLegendenEPX.DialogTitle = "Datei wählen"
        Me.txtLegendenEPX.ErrorHandlerTag = "300"
        Me.txtLegendenEPX.ErrorTag = ""
        Me.txtLegendenEPX.ErrorText = "Ungültiger Wert!"
        Me.txtLegendenEPX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLegendenEPX.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtLegendenEPX.InvalidChar = ""
        Me.txtLegendenEPX.InvalidCharTag = ""
        Me.txtLegendenEPX.Location = New System.Drawing.Point(82, 20)
        Me.txtLegendenEPX.MaxLength = 0
        Me.txtLegendenEPX.MaxValue = Nothing
        Me.txtLegendenEPX.MinValue = Nothing
        Me.txtLegendenEPX.Name = "txtLegendenEPX"
        Me.txtLegendenEPX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLegendenEPX.ShowButton = False
        Me.txtLegendenEPX.ShowDialog = True
        Me.txtLegendenEPX.Size = New System.Drawing.Size(57, 20)
        Me.txtLegendenEPX.TabIndex = 67
        Me.txtLegendenEPX.Tag = "1302"
        Me.txtLegendenEPX.TotalWidth = 160
        '
        'txtLegendenEPY
        '
        Me.txtLegendenEPY.AcceptsReturn = True
        Me.txtLegendenEPY.AllowedBlank = True
        Me.txtLegendenEPY.AllowedNull = True
        Me.txtLegendenEPY.AutoTextAlign = True
        Me.txtLegendenEPY.BackColor = System.Drawing.SystemColors.Window
        Me.txtLegendenEPY.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLegendenEPY.ButtonDistanceLeft = 3
        Me.txtLegendenEPY.ButtonDistanceTop = -3
        Me.txtLegendenEPY.ButtonHeight = 26
        Me.txtLegendenEPY.ButtonTag = ""
        Me.txtLegendenEPY.ButtonText = "Durchsuchen ..."
        Me.txtLegendenEPY.ButtonToolTipText = ""
        Me.txtLegendenEPY.ButtonWidth = 100
        Me.txtLegendenEPY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLegendenEPY.DefaultNumericValue = 0.0R
        Me.txtLegendenEPY.DialogDescription = "Ordner wählen"
        Me.txtLegendenEPY.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLegendenEPY.DialogTag = ""
        Me.txtLegendenEPY.DialogTitle = "Datei wählen"
        Me.txtLegendenEPY.ErrorHandlerTag = "300"
        Me.txtLegendenEPY.ErrorTag = ""
        Me.txtLegendenEPY.ErrorText = "Ungültiger Wert!"
        Me.txtLegendenEPY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLegendenEPY.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtLegendenEPY.InvalidChar = ""
        Me.txtLegendenEPY.InvalidCharTag = ""
        Me.txtLegendenEPY.Location = New System.Drawing.Point(82, 46)
        Me.txtLegendenEPY.MaxLength = 0
        Me.txtLegendenEPY.MaxValue = Nothing
        Me.txtLegendenEPY.MinValue = Nothing
        Me.txtLegendenEPY.Name = "txtLegendenEPY"
        Me.txtLegendenEPY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLegendenEPY.ShowButton = False
        Me.txtLegendenEPY.ShowDialog = True
        Me.txtLegendenEPY.Size = New System.Drawing.Size(57, 20)
        Me.txtLegendenEPY.TabIndex = 68
        Me.txtLegendenEPY.Tag = "1303"
        Me.txtLegendenEPY.TotalWidth = 160
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(9, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(67, 17)
        Me.Label34.TabIndex = 86
        Me.Label34.Text = "Abstand  X:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(59, 49)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(17, 17)
        Me.Label35.TabIndex = 85
        Me.Label35.Text = "Y:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraLegInsertPointSingle
        '
        Me.fraLegInsertPointSingle.BackColor = System.Drawing.SystemColors.Control
        Me.fraLegInsertPointSingle.Controls.Add(Me.picLegendeEP)
        Me.fraLegInsertPointSingle.Controls.Add(Me.lsbLegendePosition)
        Me.fraLegInsertPointSingle.Controls.Add(Me.txtLegendeEPX)
        Me.fraLegInsertPointSingle.Controls.Add(Me.txtLegendeEPY)
        Me.fraLegInsertPointSingle.Controls.Add(Me.Label10)
        Me.fraLegInsertPointSingle.Controls.Add(Me.Label14)
        Me.fraLegInsertPointSingle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLegInsertPointSingle.Location = New System.Drawing.Point(16, 144)
        Me.fraLegInsertPointSingle.Name = "fraLegInsertPointSingle"
        Me.fraLegInsertPointSingle.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLegInsertPointSingle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLegInsertPointSingle.Size = New System.Drawing.Size(389, 143)
        Me.fraLegInsertPointSingle.TabIndex = 162
        Me.fraLegInsertPointSingle.TabStop = False
        Me.fraLegInsertPointSingle.Tag = "1300"
        Me.fraLegInsertPointSingle.Text = "Einfügepunkt"
        '
        'picLegendeEP
        '
        Me.picLegendeEP.Location = New System.Drawing.Point(221, 16)
        Me.picLegendeEP.Name = "picLegendeEP"
        Me.picLegendeEP.Size = New System.Drawing.Size(158, 117)
        Me.picLegendeEP.TabIndex = 167
        Me.picLegendeEP.TabStop = False
        '
        'lsbLegendePosition
        '
        Me.lsbLegendePosition.FormattingEnabled = True
        Me.lsbLegendePosition.Location = New System.Drawing.Point(82, 81)
        Me.lsbLegendePosition.Name = "lsbLegendePosition"
        Me.lsbLegendePosition.Size = New System.Drawing.Size(123, 43)
        Me.lsbLegendePosition.TabIndex = 163
        Me.lsbLegendePosition.Tag = "1301"
        '
        'txtLegendeEPX
        '
        Me.txtLegendeEPX.AcceptsReturn = True
        Me.txtLegendeEPX.AllowedBlank = True
        Me.txtLegendeEPX.AllowedNull = True
        Me.txtLegendeEPX.AutoTextAlign = True
        Me.txtLegendeEPX.BackColor = System.Drawing.SystemColors.Window
        Me.txtLegendeEPX.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLegendeEPX.ButtonDistanceLeft = 3
        Me.txtLegendeEPX.ButtonDistanceTop = -3
        Me.txtLegendeEPX.ButtonHeight = 26
        Me.txtLegendeEPX.ButtonTag = ""
        Me.txtLegendeEPX.ButtonText = "Durchsuchen ..."
        Me.txtLegendeEPX.ButtonToolTipText = ""
        Me.txtLegendeEPX.ButtonWidth = 100
        Me.txtLegendeEPX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLegendeEPX.DefaultNumericValue = 0.0R
        Me.txtLegendeEPX.DialogDescription = "Ordner wählen"
        Me.txtLegendeEPX.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLegendeEPX.DialogTag = ""
        Me.txtLegendeEPX.DialogTitle = "Datei wählen"
        Me.txtLegendeEPX.ErrorHandlerTag = "300"
        Me.txtLegendeEPX.ErrorTag = ""
        Me.txtLegendeEPX.ErrorText = "Ungültiger Wert!"
        Me.txtLegendeEPX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLegendeEPX.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtLegendeEPX.InvalidChar = ""
        Me.txtLegendeEPX.InvalidCharTag = ""
        Me.txtLegendeEPX.Location = New System.Drawing.Point(82, 20)
        Me.txtLegendeEPX.MaxLength = 0
        Me.txtLegendeEPX.MaxValue = Nothing
        Me.txtLegendeEPX.MinValue = Nothing
        Me.txtLegendeEPX.Name = "txtLegendeEPX"
        Me.txtLegendeEPX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLegendeEPX.ShowButton = False
        Me.txtLegendeEPX.ShowDialog = True
        Me.txtLegendeEPX.Size = New System.Drawing.Size(57, 20)
        Me.txtLegendeEPX.TabIndex = 67
        Me.txtLegendeEPX.Tag = "1302"
        Me.txtLegendeEPX.TotalWidth = 160
        '
        'txtLegendeEPY
        '
        Me.txtLegendeEPY.AcceptsReturn = True
        Me.txtLegendeEPY.AllowedBlank = True
        Me.txtLegendeEPY.AllowedNull = True
        Me.txtLegendeEPY.AutoTextAlign = True
        Me.txtLegendeEPY.BackColor = System.Drawing.SystemColors.Window
        Me.txtLegendeEPY.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLegendeEPY.ButtonDistanceLeft = 3
        Me.txtLegendeEPY.ButtonDistanceTop = -3
        Me.txtLegendeEPY.ButtonHeight = 26
        Me.txtLegendeEPY.ButtonTag = ""
        Me.txtLegendeEPY.ButtonText = "Durchsuchen ..."
        Me.txtLegendeEPY.ButtonToolTipText = ""
        Me.txtLegendeEPY.ButtonWidth = 100
        Me.txtLegendeEPY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLegendeEPY.DefaultNumericValue = 0.0R
        Me.txtLegendeEPY.DialogDescription = "Ordner wählen"
        Me.txtLegendeEPY.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLegendeEPY.DialogTag = ""
        Me.txtLegendeEPY.DialogTitle = "Datei wählen"
        Me.txtLegendeEPY.ErrorHandlerTag = "300"
        Me.txtLegendeEPY.ErrorTag = ""
        Me.txtLegendeEPY.ErrorText = "Ungültiger Wert!"
        Me.txtLegendeEPY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLegendeEPY.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtLegendeEPY.InvalidChar = ""
        Me.txtLegendeEPY.InvalidCharTag = ""
        Me.txtLegendeEPY.Location = New System.Drawing.Point(82, 46)
        Me.txtLegendeEPY.MaxLength = 0
        Me.txtLegendeEPY.MaxValue = Nothing
        Me.txtLegendeEPY.MinValue = Nothing
        Me.txtLegendeEPY.Name = "txtLegendeEPY"
        Me.txtLegendeEPY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLegendeEPY.ShowButton = False
        Me.txtLegendeEPY.ShowDialog = True
        Me.txtLegendeEPY.Size = New System.Drawing.Size(57, 20)
        Me.txtLegendeEPY.TabIndex = 68
        Me.txtLegendeEPY.Tag = "1303"
        Me.txtLegendeEPY.TotalWidth = 160
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(13, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(63, 17)
        Me.Label10.TabIndex = 86
        Me.Label10.Text = "Abstand  X:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(59, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(17, 17)
        Me.Label14.TabIndex = 85
        Me.Label14.Text = "Y:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(21, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(63, 18)
        Me.Label42.TabIndex = 87
        Me.Label42.Text = "Legenden:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgvLegenden
        '
        Me.dgvLegenden.AutoGenerateColumns = False
        Me.dgvLegenden.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvLegenden.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvLegenden.ButtonHeightStrain = -2
        Me.dgvLegenden.ButtonMovementX = -1
        Me.dgvLegenden.ButtonMovementY = -1
        Me.dgvLegenden.CellButtonTag = ""
        Me.dgvLegenden.CellButtonText = "..."
        Me.dgvLegenden.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvLegenden.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvLegenden.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLegenden.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LegendenId, Me.Column1})
        Me.dgvLegenden.ContextMenuStrip = Me.cmsLegenden
        Me.dgvLegenden.DataSource = Me.legendenBindingSource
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
        Me.dgvLegenden.GroupedColor = False
        Me.dgvLegenden.Location = New System.Drawing.Point(90, 20)
        Me.dgvLegenden.Name = "dgvLegenden"
        Me.dgvLegenden.Size = New System.Drawing.Size(315, 118)
        Me.dgvLegenden.SqlLines = Nothing
        Me.dgvLegenden.TabIndex = 161
        Me.dgvLegenden.ValidatingRow = False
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
        Me.LegendenId.DialogDefaultPath = ""
        Me.LegendenId.DialogDescription = "Ordner wählen"
        Me.LegendenId.DialogFileName = ""
        Me.LegendenId.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.LegendenId.DialogTag = ""
        Me.LegendenId.DialogTitle = "Datei wählen"
        Me.LegendenId.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.LegendenId.HeaderText = "Legenden"
        Me.LegendenId.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn.ValueType.Text
        Me.LegendenId.InvalidChar = ""
        Me.LegendenId.InvalidCharTag = ""
        Me.LegendenId.MaxLength = 32767
        Me.LegendenId.MaxValue = Nothing
        Me.LegendenId.MinValue = Nothing
        Me.LegendenId.Name = "LegendenId"
        Me.LegendenId.RessoureTag = ""
        Me.LegendenId.ShowButton = False
        Me.LegendenId.ShowDialog = True
        Me.LegendenId.Width = 260
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "OptionsId"
        Me.Column1.HeaderText = "OptionsId"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        '
        'cmsLegenden
        '
        Me.cmsLegenden.AddItem = True
        Me.cmsLegenden.AddItemTag = ""
        Me.cmsLegenden.AllItemTag = ""
        Me.cmsLegenden.AscendingItemTag = ""
        Me.cmsLegenden.CheckBoxSelection = False
        Me.cmsLegenden.ColItemTag = ""
        Me.cmsLegenden.CopyItem = True
        Me.cmsLegenden.CopyItemTag = ""
        Me.cmsLegenden.DeleteItem = True
        Me.cmsLegenden.DeleteItemTag = ""
        Me.cmsLegenden.DescendingItemTag = ""
        Me.cmsLegenden.DetailsItemTag = ""
        Me.cmsLegenden.EditMenu = True
        Me.cmsLegenden.EnabledAddItem = True
        Me.cmsLegenden.EnabledCopyItem = True
        Me.cmsLegenden.EnabledDeleteItem = True
        Me.cmsLegenden.EnabledInsertItem = True
        Me.cmsLegenden.EnabledRenameItem = True
        Me.cmsLegenden.GroupItemTag = ""
        Me.cmsLegenden.InsertItem = True
        Me.cmsLegenden.InsertItemTag = ""
        Me.cmsLegenden.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.delLegendeToolStripMenuItem})
        Me.cmsLegenden.LargeItemTag = ""
        Me.cmsLegenden.ListItemTag = ""
        Me.cmsLegenden.Name = "cmsLegenden"
        Me.cmsLegenden.ParentListView = Nothing
        Me.cmsLegenden.RenameItem = True
        Me.cmsLegenden.RenameItemTag = ""
        Me.cmsLegenden.ReverseItemTag = ""
        Me.cmsLegenden.SelectMenu = True
        Me.cmsLegenden.ShowEventInfo = True
        Me.cmsLegenden.Size = New System.Drawing.Size(162, 26)
        Me.cmsLegenden.SmallItemTag = ""
        Me.cmsLegenden.SortItemTag = ""
        Me.cmsLegenden.SortMenu = True
        Me.cmsLegenden.TileItemTag = ""
        Me.cmsLegenden.ViewItemTag = ""
        Me.cmsLegenden.ViewMenu = True
        Me.cmsLegenden.VisibleAddItem = True
        Me.cmsLegenden.VisibleCopyItem = True
        Me.cmsLegenden.VisibleDeleteItem = True
        Me.cmsLegenden.VisibleInsertItem = True
        Me.cmsLegenden.VisibleRenameItem = True
        '
        'delLegendeToolStripMenuItem
        '
        Me.delLegendeToolStripMenuItem.Name = "delLegendeToolStripMenuItem"
        Me.delLegendeToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.delLegendeToolStripMenuItem.Text = "Vorgabe löschen"
        '
        'tabKoordinaten
        '
        Me.tabKoordinaten.BackColor = System.Drawing.SystemColors.Control
        Me.tabKoordinaten.Controls.Add(Me.grpKoordTxt)
        Me.tabKoordinaten.Controls.Add(Me.grpObjType)
        Me.tabKoordinaten.Location = New System.Drawing.Point(4, 40)
        Me.tabKoordinaten.Name = "tabKoordinaten"
        Me.tabKoordinaten.Padding = New System.Windows.Forms.Padding(3)
        Me.tabKoordinaten.Size = New System.Drawing.Size(419, 298)
        Me.tabKoordinaten.TabIndex = 8
        Me.tabKoordinaten.Tag = "1437"
        Me.tabKoordinaten.Text = "Koordinaten"
        '
        'grpKoordTxt
        '
        Me.grpKoordTxt.Controls.Add(Me.cboTxtLayer)
        Me.grpKoordTxt.Controls.Add(Me.lblRound)
        Me.grpKoordTxt.Controls.Add(Me.Label4)
        Me.grpKoordTxt.Controls.Add(Me.txtRound)
        Me.grpKoordTxt.Controls.Add(Me.lblStartPos)
        Me.grpKoordTxt.Controls.Add(Me.lblTxtLayer)
        Me.grpKoordTxt.Controls.Add(Me.txtDisHor)
        Me.grpKoordTxt.Controls.Add(Me.txtStartPos)
        Me.grpKoordTxt.Controls.Add(Me.Label5)
        Me.grpKoordTxt.Controls.Add(Me.txtTxtHoehe)
        Me.grpKoordTxt.Controls.Add(Me.Label8)
        Me.grpKoordTxt.Controls.Add(Me.txtDisVer)
        Me.grpKoordTxt.Location = New System.Drawing.Point(8, 141)
        Me.grpKoordTxt.Name = "grpKoordTxt"
        Me.grpKoordTxt.Size = New System.Drawing.Size(400, 120)
        Me.grpKoordTxt.TabIndex = 222
        Me.grpKoordTxt.TabStop = False
        Me.grpKoordTxt.Tag = "6586"
        Me.grpKoordTxt.Text = "Beschriftung:"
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
        Me.cboTxtLayer.DataSourceTag = ""
        Me.cboTxtLayer.DeleteKeyText = ""

    End Sub

#End Region

End Class
