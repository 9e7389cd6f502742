Partial Class frmOptionen
    Inherits System.Windows.Forms.Form

#Region " Windows Form-Designer generierter Code "

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptionen))
        Me.txtRandAbO.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtRandAbO.InvalidChar = ""
        Me.txtRandAbO.InvalidCharTag = ""
        Me.txtRandAbO.Location = New System.Drawing.Point(92, 18)
        Me.txtRandAbO.MaxLength = 0
        Me.txtRandAbO.MaxValue = Nothing
        Me.txtRandAbO.MinValue = New Long?(0L)
        Me.txtRandAbO.Name = "txtRandAbO"
        Me.txtRandAbO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRandAbO.ShowButton = False
        Me.txtRandAbO.ShowDialog = True
        Me.txtRandAbO.Size = New System.Drawing.Size(57, 20)
        Me.txtRandAbO.TabIndex = 12
        Me.txtRandAbO.Tag = "1250"
        Me.txtRandAbO.Text = "5"
        Me.txtRandAbO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRandAbO.TotalWidth = 160
        Me.txtRandAbR.AcceptsReturn = True
        Me.txtRandAbR.AllowedBlank = False
        Me.txtRandAbR.AllowedNull = True
        Me.txtRandAbR.AutoTextAlign = False
        Me.txtRandAbR.BackColor = System.Drawing.SystemColors.Window
        Me.txtRandAbR.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtRandAbR.ButtonDistanceLeft = 3
        Me.txtRandAbR.ButtonDistanceTop = -3
        Me.txtRandAbR.ButtonHeight = 26
        Me.txtRandAbR.ButtonTag = ""
        Me.txtRandAbR.ButtonText = "Durchsuchen ..."
        Me.txtRandAbR.ButtonToolTipText = ""
        Me.txtRandAbR.ButtonWidth = 100
        Me.txtRandAbR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRandAbR.DefaultNumericValue = 0R
        Me.txtRandAbR.DialogDescription = "Ordner wählen"
        Me.txtRandAbR.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRandAbR.DialogTag = ""
        Me.txtRandAbR.DialogTitle = "Datei wählen"
        Me.txtRandAbR.ErrorHandlerTag = "300"
        Me.txtRandAbR.ErrorTag = ""
        Me.txtRandAbR.ErrorText = "Ungültiger Wert!"
        Me.txtRandAbR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRandAbR.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtRandAbR.InvalidChar = ""
        Me.txtRandAbR.InvalidCharTag = ""
        Me.txtRandAbR.Location = New System.Drawing.Point(147, 65)
        Me.txtRandAbR.MaxLength = 0
        Me.txtRandAbR.MaxValue = Nothing
        Me.txtRandAbR.MinValue = New Long?(0L)
        Me.txtRandAbR.Name = "txtRandAbR"
        Me.txtRandAbR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRandAbR.ShowButton = False
        Me.txtRandAbR.ShowDialog = True
        Me.txtRandAbR.Size = New System.Drawing.Size(57, 20)
        Me.txtRandAbR.TabIndex = 14
        Me.txtRandAbR.Tag = "1252"
        Me.txtRandAbR.Text = "180"
        Me.txtRandAbR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRandAbR.TotalWidth = 160
        Me.txtRandAbU.AcceptsReturn = True
        Me.txtRandAbU.AllowedBlank = False
        Me.txtRandAbU.AllowedNull = True
        Me.txtRandAbU.AutoTextAlign = False
        Me.txtRandAbU.BackColor = System.Drawing.SystemColors.Window
        Me.txtRandAbU.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtRandAbU.ButtonDistanceLeft = 3
        Me.txtRandAbU.ButtonDistanceTop = -3
        Me.txtRandAbU.ButtonHeight = 26
        Me.txtRandAbU.ButtonTag = ""
        Me.txtRandAbU.ButtonText = "Durchsuchen ..."
        Me.txtRandAbU.ButtonToolTipText = ""
        Me.txtRandAbU.ButtonWidth = 100
        Me.txtRandAbU.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRandAbU.DefaultNumericValue = 0R
        Me.txtRandAbU.DialogDescription = "Ordner wählen"
        Me.txtRandAbU.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRandAbU.DialogTag = ""
        Me.txtRandAbU.DialogTitle = "Datei wählen"
        Me.txtRandAbU.ErrorHandlerTag = "300"
        Me.txtRandAbU.ErrorTag = ""
        Me.txtRandAbU.ErrorText = "Ungültiger Wert!"
        Me.txtRandAbU.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRandAbU.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtRandAbU.InvalidChar = ""
        Me.txtRandAbU.InvalidCharTag = ""
        Me.txtRandAbU.Location = New System.Drawing.Point(93, 116)
        Me.txtRandAbU.MaxLength = 0
        Me.txtRandAbU.MaxValue = Nothing
        Me.txtRandAbU.MinValue = New Long?(0L)
        Me.txtRandAbU.Name = "txtRandAbU"
        Me.txtRandAbU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRandAbU.ShowButton = False
        Me.txtRandAbU.ShowDialog = True
        Me.txtRandAbU.Size = New System.Drawing.Size(57, 20)
        Me.txtRandAbU.TabIndex = 15
        Me.txtRandAbU.Tag = "1253"
        Me.txtRandAbU.Text = "5"
        Me.txtRandAbU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRandAbU.TotalWidth = 160
        Me.txtRandAbL.AcceptsReturn = True
        Me.txtRandAbL.AllowedBlank = False
        Me.txtRandAbL.AllowedNull = True
        Me.txtRandAbL.AutoTextAlign = False
        Me.txtRandAbL.BackColor = System.Drawing.SystemColors.Window
        Me.txtRandAbL.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtRandAbL.ButtonDistanceLeft = 3
        Me.txtRandAbL.ButtonDistanceTop = -3
        Me.txtRandAbL.ButtonHeight = 26
        Me.txtRandAbL.ButtonTag = ""
        Me.txtRandAbL.ButtonText = "Durchsuchen ..."
        Me.txtRandAbL.ButtonToolTipText = ""
        Me.txtRandAbL.ButtonWidth = 100
        Me.txtRandAbL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRandAbL.DefaultNumericValue = 0R
        Me.txtRandAbL.DialogDescription = "Ordner wählen"
        Me.txtRandAbL.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRandAbL.DialogTag = ""
        Me.txtRandAbL.DialogTitle = "Datei wählen"
        Me.txtRandAbL.ErrorHandlerTag = "300"
        Me.txtRandAbL.ErrorTag = ""
        Me.txtRandAbL.ErrorText = "Ungültiger Wert!"
        Me.txtRandAbL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRandAbL.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtRandAbL.InvalidChar = ""
        Me.txtRandAbL.InvalidCharTag = ""
        Me.txtRandAbL.Location = New System.Drawing.Point(17, 66)
        Me.txtRandAbL.MaxLength = 0
        Me.txtRandAbL.MaxValue = Nothing
        Me.txtRandAbL.MinValue = New Long?(0L)
        Me.txtRandAbL.Name = "txtRandAbL"
        Me.txtRandAbL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRandAbL.ShowButton = False
        Me.txtRandAbL.ShowDialog = True
        Me.txtRandAbL.Size = New System.Drawing.Size(57, 20)
        Me.txtRandAbL.TabIndex = 13
        Me.txtRandAbL.Tag = "1251"
        Me.txtRandAbL.Text = "20"
        Me.txtRandAbL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRandAbL.TotalWidth = 160
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(30, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(177, 125)
        Me.PictureBox1.TabIndex = 134
        Me.PictureBox1.TabStop = False
        Me.txtLBreite.AcceptsReturn = True
        Me.txtLBreite.AllowedBlank = False
        Me.txtLBreite.AllowedNull = True
        Me.txtLBreite.AutoTextAlign = False
        Me.txtLBreite.BackColor = System.Drawing.SystemColors.Window
        Me.txtLBreite.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtLBreite.ButtonDistanceLeft = 3
        Me.txtLBreite.ButtonDistanceTop = -3
        Me.txtLBreite.ButtonHeight = 26
        Me.txtLBreite.ButtonTag = ""
        Me.txtLBreite.ButtonText = "Durchsuchen ..."
        Me.txtLBreite.ButtonToolTipText = ""
        Me.txtLBreite.ButtonWidth = 100
        Me.txtLBreite.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLBreite.DefaultNumericValue = 0R
        Me.txtLBreite.DialogDescription = "Ordner wählen"
        Me.txtLBreite.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLBreite.DialogTag = ""
        Me.txtLBreite.DialogTitle = "Datei wählen"
        Me.txtLBreite.ErrorHandlerTag = "300"
        Me.txtLBreite.ErrorTag = ""
        Me.txtLBreite.ErrorText = "Ungültiger Wert!"
        Me.txtLBreite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLBreite.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtLBreite.InvalidChar = ""
        Me.txtLBreite.InvalidCharTag = ""
        Me.txtLBreite.Location = New System.Drawing.Point(339, 70)
        Me.txtLBreite.MaxLength = 0
        Me.txtLBreite.MaxValue = New Long?(32000L)
        Me.txtLBreite.MinValue = New Long?(0L)
        Me.txtLBreite.Name = "txtLBreite"
        Me.txtLBreite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLBreite.ShowButton = False
        Me.txtLBreite.ShowDialog = True
        Me.txtLBreite.Size = New System.Drawing.Size(56, 20)
        Me.txtLBreite.TabIndex = 10
        Me.txtLBreite.Tag = "1245"
        Me.txtLBreite.Text = "0"
        Me.txtLBreite.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLBreite.TotalWidth = 159
        '
        '_tabOpt_TabPage2
        '
        Me._tabOpt_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me._tabOpt_TabPage2.Controls.Add(Me.GroupBox2)
        Me._tabOpt_TabPage2.Controls.Add(Me.Label12)
        Me._tabOpt_TabPage2.Controls.Add(Me.Label13)
        Me._tabOpt_TabPage2.Controls.Add(Me.cboFMarke_Layer)
        Me._tabOpt_TabPage2.Controls.Add(Me.txtFMarke_Linienbreite)
        Me._tabOpt_TabPage2.Location = New System.Drawing.Point(4, 40)
        Me._tabOpt_TabPage2.Name = "_tabOpt_TabPage2"
        Me._tabOpt_TabPage2.Size = New System.Drawing.Size(419, 298)
        Me._tabOpt_TabPage2.TabIndex = 2
        Me._tabOpt_TabPage2.Tag = "1432"
        Me._tabOpt_TabPage2.Text = "Faltmarkierungen"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.txtFMarke_VertLaenge)
        Me.GroupBox2.Controls.Add(Me.txtFMarke_VertAbst)
        Me.GroupBox2.Controls.Add(Me.txtFMarke_HorzLaenge)
        Me.GroupBox2.Controls.Add(Me.txtFMarke_HorzAbstL)
        Me.GroupBox2.Controls.Add(Me.txtFMarke_HorzAbstR)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(91, 73)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(277, 171)
        Me.GroupBox2.TabIndex = 140
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Abstände"
        '
        'txtFMarke_VertLaenge
        '
        Me.txtFMarke_VertLaenge.AcceptsReturn = True
        Me.txtFMarke_VertLaenge.AllowedBlank = False
        Me.txtFMarke_VertLaenge.AllowedNull = False
        Me.txtFMarke_VertLaenge.AutoTextAlign = False
        Me.txtFMarke_VertLaenge.BackColor = System.Drawing.SystemColors.Window
        Me.txtFMarke_VertLaenge.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtFMarke_VertLaenge.ButtonDistanceLeft = 3
        Me.txtFMarke_VertLaenge.ButtonDistanceTop = -3
        Me.txtFMarke_VertLaenge.ButtonHeight = 26
        Me.txtFMarke_VertLaenge.ButtonTag = ""
        Me.txtFMarke_VertLaenge.ButtonText = "Durchsuchen ..."
        Me.txtFMarke_VertLaenge.ButtonToolTipText = ""
        Me.txtFMarke_VertLaenge.ButtonWidth = 100
        Me.txtFMarke_VertLaenge.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFMarke_VertLaenge.DefaultNumericValue = 0R
        Me.txtFMarke_VertLaenge.DialogDescription = "Ordner wählen"
        Me.txtFMarke_VertLaenge.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFMarke_VertLaenge.DialogTag = ""
        Me.txtFMarke_VertLaenge.DialogTitle = "Datei wählen"
        Me.txtFMarke_VertLaenge.ErrorHandlerTag = "300"
        Me.txtFMarke_VertLaenge.ErrorTag = ""
        Me.txtFMarke_VertLaenge.ErrorText = "Ungültiger Wert!"
        Me.txtFMarke_VertLaenge.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFMarke_VertLaenge.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtFMarke_VertLaenge.InvalidChar = ""
        Me.txtFMarke_VertLaenge.InvalidCharTag = ""
        Me.txtFMarke_VertLaenge.Location = New System.Drawing.Point(115, 124)
        Me.txtFMarke_VertLaenge.MaxLength = 0
        Me.txtFMarke_VertLaenge.MaxValue = New Long?(32000L)
        Me.txtFMarke_VertLaenge.MinValue = New Long?(0L)
        Me.txtFMarke_VertLaenge.Name = "txtFMarke_VertLaenge"
        Me.txtFMarke_VertLaenge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFMarke_VertLaenge.ShowButton = False
        Me.txtFMarke_VertLaenge.ShowDialog = True
        Me.txtFMarke_VertLaenge.Size = New System.Drawing.Size(52, 20)
        Me.txtFMarke_VertLaenge.TabIndex = 23
        Me.txtFMarke_VertLaenge.Tag = "1258"
        Me.txtFMarke_VertLaenge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFMarke_VertLaenge.TotalWidth = 155
        '
        'txtFMarke_VertAbst
        '
        Me.txtFMarke_VertAbst.AcceptsReturn = True
        Me.txtFMarke_VertAbst.AllowedBlank = False
        Me.txtFMarke_VertAbst.AllowedNull = False
        Me.txtFMarke_VertAbst.AutoTextAlign = False
        Me.txtFMarke_VertAbst.BackColor = System.Drawing.SystemColors.Window
        Me.txtFMarke_VertAbst.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtFMarke_VertAbst.ButtonDistanceLeft = 3
        Me.txtFMarke_VertAbst.ButtonDistanceTop = -3
        Me.txtFMarke_VertAbst.ButtonHeight = 26
        Me.txtFMarke_VertAbst.ButtonTag = ""
        Me.txtFMarke_VertAbst.ButtonText = "Durchsuchen ..."
        Me.txtFMarke_VertAbst.ButtonToolTipText = ""
        Me.txtFMarke_VertAbst.ButtonWidth = 100
        Me.txtFMarke_VertAbst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFMarke_VertAbst.DefaultNumericValue = 0R
        Me.txtFMarke_VertAbst.DialogDescription = "Ordner wählen"
        Me.txtFMarke_VertAbst.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFMarke_VertAbst.DialogTag = ""
        Me.txtFMarke_VertAbst.DialogTitle = "Datei wählen"
        Me.txtFMarke_VertAbst.ErrorHandlerTag = "300"
        Me.txtFMarke_VertAbst.ErrorTag = ""
        Me.txtFMarke_VertAbst.ErrorText = "Ungültiger Wert!"
        Me.txtFMarke_VertAbst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFMarke_VertAbst.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtFMarke_VertAbst.InvalidChar = ""
        Me.txtFMarke_VertAbst.InvalidCharTag = ""
        Me.txtFMarke_VertAbst.Location = New System.Drawing.Point(71, 90)
        Me.txtFMarke_VertAbst.MaxLength = 0
        Me.txtFMarke_VertAbst.MaxValue = New Long?(32000L)
        Me.txtFMarke_VertAbst.MinValue = New Long?(0L)
        Me.txtFMarke_VertAbst.Name = "txtFMarke_VertAbst"
        Me.txtFMarke_VertAbst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFMarke_VertAbst.ShowButton = False
        Me.txtFMarke_VertAbst.ShowDialog = True
        Me.txtFMarke_VertAbst.Size = New System.Drawing.Size(52, 20)
        Me.txtFMarke_VertAbst.TabIndex = 22
        Me.txtFMarke_VertAbst.Tag = "1256"
        Me.txtFMarke_VertAbst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFMarke_VertAbst.TotalWidth = 155
        '
        'txtFMarke_HorzLaenge
        '
        Me.txtFMarke_HorzLaenge.AcceptsReturn = True
        Me.txtFMarke_HorzLaenge.AllowedBlank = False
        Me.txtFMarke_HorzLaenge.AllowedNull = False
        Me.txtFMarke_HorzLaenge.AutoTextAlign = False
        Me.txtFMarke_HorzLaenge.BackColor = System.Drawing.SystemColors.Window
        Me.txtFMarke_HorzLaenge.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtFMarke_HorzLaenge.ButtonDistanceLeft = 3
        Me.txtFMarke_HorzLaenge.ButtonDistanceTop = -3
        Me.txtFMarke_HorzLaenge.ButtonHeight = 26
        Me.txtFMarke_HorzLaenge.ButtonTag = ""
        Me.txtFMarke_HorzLaenge.ButtonText = "Durchsuchen ..."
        Me.txtFMarke_HorzLaenge.ButtonToolTipText = ""
        Me.txtFMarke_HorzLaenge.ButtonWidth = 100
        Me.txtFMarke_HorzLaenge.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFMarke_HorzLaenge.DefaultNumericValue = 0R
        Me.txtFMarke_HorzLaenge.DialogDescription = "Ordner wählen"
        Me.txtFMarke_HorzLaenge.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFMarke_HorzLaenge.DialogTag = ""
        Me.txtFMarke_HorzLaenge.DialogTitle = "Datei wählen"
        Me.txtFMarke_HorzLaenge.ErrorHandlerTag = "300"
        Me.txtFMarke_HorzLaenge.ErrorTag = ""
        Me.txtFMarke_HorzLaenge.ErrorText = "Ungültiger Wert!"
        Me.txtFMarke_HorzLaenge.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFMarke_HorzLaenge.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtFMarke_HorzLaenge.InvalidChar = ""
        Me.txtFMarke_HorzLaenge.InvalidCharTag = ""
        Me.txtFMarke_HorzLaenge.Location = New System.Drawing.Point(34, 36)
        Me.txtFMarke_HorzLaenge.MaxLength = 0
        Me.txtFMarke_HorzLaenge.MaxValue = New Long?(32000L)
        Me.txtFMarke_HorzLaenge.MinValue = New Long?(0L)
        Me.txtFMarke_HorzLaenge.Name = "txtFMarke_HorzLaenge"
        Me.txtFMarke_HorzLaenge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFMarke_HorzLaenge.ShowButton = False
        Me.txtFMarke_HorzLaenge.ShowDialog = True
        Me.txtFMarke_HorzLaenge.Size = New System.Drawing.Size(52, 20)
        Me.txtFMarke_HorzLaenge.TabIndex = 20
        Me.txtFMarke_HorzLaenge.Tag = "1255"
        Me.txtFMarke_HorzLaenge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFMarke_HorzLaenge.TotalWidth = 155
        '
        'txtFMarke_HorzAbstL
        '
        Me.txtFMarke_HorzAbstL.AcceptsReturn = True
        Me.txtFMarke_HorzAbstL.AllowedBlank = False
        Me.txtFMarke_HorzAbstL.AllowedNull = False
        Me.txtFMarke_HorzAbstL.AutoTextAlign = False
        Me.txtFMarke_HorzAbstL.BackColor = System.Drawing.SystemColors.Window
        Me.txtFMarke_HorzAbstL.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtFMarke_HorzAbstL.ButtonDistanceLeft = 3
        Me.txtFMarke_HorzAbstL.ButtonDistanceTop = -3
        Me.txtFMarke_HorzAbstL.ButtonHeight = 26
        Me.txtFMarke_HorzAbstL.ButtonTag = ""
        Me.txtFMarke_HorzAbstL.ButtonText = "Durchsuchen ..."
        Me.txtFMarke_HorzAbstL.ButtonToolTipText = ""
        Me.txtFMarke_HorzAbstL.ButtonWidth = 100
        Me.txtFMarke_HorzAbstL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFMarke_HorzAbstL.DefaultNumericValue = 0R
        Me.txtFMarke_HorzAbstL.DialogDescription = "Ordner wählen"
        Me.txtFMarke_HorzAbstL.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFMarke_HorzAbstL.DialogTag = ""
        Me.txtFMarke_HorzAbstL.DialogTitle = "Datei wählen"
        Me.txtFMarke_HorzAbstL.ErrorHandlerTag = "300"
        Me.txtFMarke_HorzAbstL.ErrorTag = ""
        Me.txtFMarke_HorzAbstL.ErrorText = "Ungültiger Wert!"
        Me.txtFMarke_HorzAbstL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFMarke_HorzAbstL.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtFMarke_HorzAbstL.InvalidChar = ""
        Me.txtFMarke_HorzAbstL.InvalidCharTag = ""
        Me.txtFMarke_HorzAbstL.Location = New System.Drawing.Point(48, 128)
        Me.txtFMarke_HorzAbstL.MaxLength = 0
        Me.txtFMarke_HorzAbstL.MaxValue = New Long?(32000L)
        Me.txtFMarke_HorzAbstL.MinValue = New Long?(0L)
        Me.txtFMarke_HorzAbstL.Name = "txtFMarke_HorzAbstL"
        Me.txtFMarke_HorzAbstL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFMarke_HorzAbstL.ShowButton = False
        Me.txtFMarke_HorzAbstL.ShowDialog = True
        Me.txtFMarke_HorzAbstL.Size = New System.Drawing.Size(52, 20)
        Me.txtFMarke_HorzAbstL.TabIndex = 24
        Me.txtFMarke_HorzAbstL.Tag = "1259"
        Me.txtFMarke_HorzAbstL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFMarke_HorzAbstL.TotalWidth = 155
        '
        'txtFMarke_HorzAbstR
        '
        Me.txtFMarke_HorzAbstR.AcceptsReturn = True
        Me.txtFMarke_HorzAbstR.AllowedBlank = False
        Me.txtFMarke_HorzAbstR.AllowedNull = False
        Me.txtFMarke_HorzAbstR.AutoTextAlign = False
        Me.txtFMarke_HorzAbstR.BackColor = System.Drawing.SystemColors.Window
        Me.txtFMarke_HorzAbstR.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtFMarke_HorzAbstR.ButtonDistanceLeft = 3
        Me.txtFMarke_HorzAbstR.ButtonDistanceTop = -3
        Me.txtFMarke_HorzAbstR.ButtonHeight = 26
        Me.txtFMarke_HorzAbstR.ButtonTag = ""
        Me.txtFMarke_HorzAbstR.ButtonText = "Durchsuchen ..."
        Me.txtFMarke_HorzAbstR.ButtonToolTipText = ""
        Me.txtFMarke_HorzAbstR.ButtonWidth = 100
        Me.txtFMarke_HorzAbstR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFMarke_HorzAbstR.DefaultNumericValue = 0R
        Me.txtFMarke_HorzAbstR.DialogDescription = "Ordner wählen"
        Me.txtFMarke_HorzAbstR.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFMarke_HorzAbstR.DialogTag = ""
        Me.txtFMarke_HorzAbstR.DialogTitle = "Datei wählen"
        Me.txtFMarke_HorzAbstR.ErrorHandlerTag = "300"
        Me.txtFMarke_HorzAbstR.ErrorTag = ""
        Me.txtFMarke_HorzAbstR.ErrorText = "Ungültiger Wert!"
        Me.txtFMarke_HorzAbstR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFMarke_HorzAbstR.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtFMarke_HorzAbstR.InvalidChar = ""
        Me.txtFMarke_HorzAbstR.InvalidCharTag = ""
        Me.txtFMarke_HorzAbstR.Location = New System.Drawing.Point(179, 128)
        Me.txtFMarke_HorzAbstR.MaxLength = 0
        Me.txtFMarke_HorzAbstR.MaxValue = New Long?(32000L)
        Me.txtFMarke_HorzAbstR.MinValue = New Long?(0L)
        Me.txtFMarke_HorzAbstR.Name = "txtFMarke_HorzAbstR"
        Me.txtFMarke_HorzAbstR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFMarke_HorzAbstR.ShowButton = False
        Me.txtFMarke_HorzAbstR.ShowDialog = True
        Me.txtFMarke_HorzAbstR.Size = New System.Drawing.Size(52, 20)
        Me.txtFMarke_HorzAbstR.TabIndex = 25
        Me.txtFMarke_HorzAbstR.Tag = "1260"
        Me.txtFMarke_HorzAbstR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFMarke_HorzAbstR.TotalWidth = 155
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(34, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(211, 152)
        Me.PictureBox2.TabIndex = 141
        Me.PictureBox2.TabStop = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(38, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(47, 17)
        Me.Label12.TabIndex = 124
        Me.Label12.Text = "Layer:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(18, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(66, 19)
        Me.Label13.TabIndex = 124
        Me.Label13.Text = "Linienbreite:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboFMarke_Layer
        '
        Me.cboFMarke_Layer.AllowedBlank = False
        Me.cboFMarke_Layer.AllowedNull = False
        Me.cboFMarke_Layer.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.cboFMarke_Layer.ButtonDistanceLeft = 3
        Me.cboFMarke_Layer.ButtonDistanceTop = -3
        Me.cboFMarke_Layer.ButtonHeight = 26
        Me.cboFMarke_Layer.ButtonTag = ""
        Me.cboFMarke_Layer.ButtonText = "Durchsuchen ..."
        Me.cboFMarke_Layer.ButtonToolTipText = ""
        Me.cboFMarke_Layer.ButtonWidth = 100
        Me.cboFMarke_Layer.DataSourceTag = ""
        Me.cboFMarke_Layer.DeleteKeyText = ""
        Me.cboFMarke_Layer.DeleteKeyValue = Nothing
        Me.cboFMarke_Layer.DeleteTextValue = False
        Me.cboFMarke_Layer.DialogDescription = "Ordner wählen"
        Me.cboFMarke_Layer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboFMarke_Layer.DialogTag = ""
        Me.cboFMarke_Layer.DialogTitle = "Datei wählen"
        Me.cboFMarke_Layer.FormattingEnabled = True
        Me.cboFMarke_Layer.GenerateKeys = True
        Me.cboFMarke_Layer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboFMarke_Layer.InvalidChar = ""
        Me.cboFMarke_Layer.InvalidCharTag = "7001"
        Me.cboFMarke_Layer.Location = New System.Drawing.Point(91, 20)
        Me.cboFMarke_Layer.MaxValue = Nothing
        Me.cboFMarke_Layer.MinValue = Nothing
        Me.cboFMarke_Layer.Name = "cboFMarke_Layer"
        Me.cboFMarke_Layer.ShowButton = False
        Me.cboFMarke_Layer.ShowDialog = True
        Me.cboFMarke_Layer.Size = New System.Drawing.Size(304, 21)
        Me.cboFMarke_Layer.TabIndex = 139
        Me.cboFMarke_Layer.TotalWidth = 407
        '
        'txtFMarke_Linienbreite
        '
        Me.txtFMarke_Linienbreite.AcceptsReturn = True
        Me.txtFMarke_Linienbreite.AllowedBlank = False
        Me.txtFMarke_Linienbreite.AllowedNull = True
        Me.txtFMarke_Linienbreite.AutoTextAlign = False
        Me.txtFMarke_Linienbreite.BackColor = System.Drawing.SystemColors.Window
        Me.txtFMarke_Linienbreite.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtFMarke_Linienbreite.ButtonDistanceLeft = 3
        Me.txtFMarke_Linienbreite.ButtonDistanceTop = -3
        Me.txtFMarke_Linienbreite.ButtonHeight = 26
        Me.txtFMarke_Linienbreite.ButtonTag = ""
        Me.txtFMarke_Linienbreite.ButtonText = "Durchsuchen ..."
        Me.txtFMarke_Linienbreite.ButtonToolTipText = ""
        Me.txtFMarke_Linienbreite.ButtonWidth = 100
        Me.txtFMarke_Linienbreite.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFMarke_Linienbreite.DefaultNumericValue = 0R
        Me.txtFMarke_Linienbreite.DialogDescription = "Ordner wählen"
        Me.txtFMarke_Linienbreite.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFMarke_Linienbreite.DialogTag = ""
        Me.txtFMarke_Linienbreite.DialogTitle = "Datei wählen"
        Me.txtFMarke_Linienbreite.ErrorHandlerTag = "300"
        Me.txtFMarke_Linienbreite.ErrorTag = ""
        Me.txtFMarke_Linienbreite.ErrorText = "Ungültiger Wert!"
        Me.txtFMarke_Linienbreite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFMarke_Linienbreite.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtFMarke_Linienbreite.InvalidChar = ""
        Me.txtFMarke_Linienbreite.InvalidCharTag = ""
        Me.txtFMarke_Linienbreite.Location = New System.Drawing.Point(91, 47)
        Me.txtFMarke_Linienbreite.MaxLength = 0
        Me.txtFMarke_Linienbreite.MaxValue = New Long?(32000L)
        Me.txtFMarke_Linienbreite.MinValue = New Long?(0L)
        Me.txtFMarke_Linienbreite.Name = "txtFMarke_Linienbreite"
        Me.txtFMarke_Linienbreite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFMarke_Linienbreite.ShowButton = False
        Me.txtFMarke_Linienbreite.ShowDialog = True
        Me.txtFMarke_Linienbreite.Size = New System.Drawing.Size(57, 20)
        Me.txtFMarke_Linienbreite.TabIndex = 21
        Me.txtFMarke_Linienbreite.Tag = "1257"
        Me.txtFMarke_Linienbreite.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFMarke_Linienbreite.TotalWidth = 160
        '
        '_tabOpt_TabPage3
        '
        Me._tabOpt_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me._tabOpt_TabPage3.Controls.Add(Me.cboPlanLayer)
        Me._tabOpt_TabPage3.Controls.Add(Me.Frame12)
        Me._tabOpt_TabPage3.Controls.Add(Me.Label11)
        Me._tabOpt_TabPage3.Controls.Add(Me.fraPos)
        Me._tabOpt_TabPage3.Controls.Add(Me.fraBez)
        Me._tabOpt_TabPage3.Location = New System.Drawing.Point(4, 40)
        Me._tabOpt_TabPage3.Name = "_tabOpt_TabPage3"
        Me._tabOpt_TabPage3.Size = New System.Drawing.Size(419, 298)
        Me._tabOpt_TabPage3.TabIndex = 3
        Me._tabOpt_TabPage3.Tag = "1433"
        Me._tabOpt_TabPage3.Text = "Planrahmen"
        '
        'cboPlanLayer
        '
        Me.cboPlanLayer.AllowedBlank = False
        Me.cboPlanLayer.AllowedNull = False
        Me.cboPlanLayer.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.cboPlanLayer.ButtonDistanceLeft = 3
        Me.cboPlanLayer.ButtonDistanceTop = -3
        Me.cboPlanLayer.ButtonHeight = 26
        Me.cboPlanLayer.ButtonTag = ""
        Me.cboPlanLayer.ButtonText = "Durchsuchen ..."
        Me.cboPlanLayer.ButtonToolTipText = ""
        Me.cboPlanLayer.ButtonWidth = 100
        Me.cboPlanLayer.DataSourceTag = ""
        Me.cboPlanLayer.DeleteKeyText = ""
        Me.cboPlanLayer.DeleteKeyValue = Nothing
        Me.cboPlanLayer.DeleteTextValue = False
        Me.cboPlanLayer.DialogDescription = "Ordner wählen"
        Me.cboPlanLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPlanLayer.DialogTag = ""
        Me.cboPlanLayer.DialogTitle = "Datei wählen"
        Me.cboPlanLayer.FormattingEnabled = True
        Me.cboPlanLayer.GenerateKeys = True
        Me.cboPlanLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPlanLayer.InvalidChar = ""
        Me.cboPlanLayer.InvalidCharTag = "7001"
        Me.cboPlanLayer.Location = New System.Drawing.Point(107, 20)
        Me.cboPlanLayer.MaxValue = Nothing
        Me.cboPlanLayer.MinValue = Nothing
        Me.cboPlanLayer.Name = "cboPlanLayer"
        Me.cboPlanLayer.ShowButton = False
        Me.cboPlanLayer.ShowDialog = True
        Me.cboPlanLayer.Size = New System.Drawing.Size(288, 21)
        Me.cboPlanLayer.TabIndex = 145
        Me.cboPlanLayer.TotalWidth = 391
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.cboPlanUmrandLayer)
        Me.Frame12.Controls.Add(Me.chkPlanTextAnzeige)
        Me.Frame12.Controls.Add(Me.chkPlanUmrandAnzeige)
        Me.Frame12.Controls.Add(Me.txtPlanUmrandung)
        Me.Frame12.Controls.Add(Me.Label39)
        Me.Frame12.Controls.Add(Me.Label38)
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(19, 213)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(386, 73)
        Me.Frame12.TabIndex = 144
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "Gewählter Plan in der Übersicht (Layout)"
        '
        'cboPlanUmrandLayer
        '
        Me.cboPlanUmrandLayer.AllowedBlank = False
        Me.cboPlanUmrandLayer.AllowedNull = False
        Me.cboPlanUmrandLayer.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.cboPlanUmrandLayer.ButtonDistanceLeft = 3
        Me.cboPlanUmrandLayer.ButtonDistanceTop = -3
        Me.cboPlanUmrandLayer.ButtonHeight = 26
        Me.cboPlanUmrandLayer.ButtonTag = ""
        Me.cboPlanUmrandLayer.ButtonText = "Durchsuchen ..."
        Me.cboPlanUmrandLayer.ButtonToolTipText = ""
        Me.cboPlanUmrandLayer.ButtonWidth = 100
        Me.cboPlanUmrandLayer.DataSourceTag = ""
        Me.cboPlanUmrandLayer.DeleteKeyText = ""
        Me.cboPlanUmrandLayer.DeleteKeyValue = Nothing
        Me.cboPlanUmrandLayer.DeleteTextValue = False
        Me.cboPlanUmrandLayer.DialogDescription = "Ordner wählen"
        Me.cboPlanUmrandLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPlanUmrandLayer.DialogTag = ""
        Me.cboPlanUmrandLayer.DialogTitle = "Datei wählen"
        Me.cboPlanUmrandLayer.FormattingEnabled = True
        Me.cboPlanUmrandLayer.GenerateKeys = True
        Me.cboPlanUmrandLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPlanUmrandLayer.InvalidChar = ""
        Me.cboPlanUmrandLayer.InvalidCharTag = "7001"
        Me.cboPlanUmrandLayer.Location = New System.Drawing.Point(88, 44)
        Me.cboPlanUmrandLayer.MaxValue = Nothing
        Me.cboPlanUmrandLayer.MinValue = Nothing
        Me.cboPlanUmrandLayer.Name = "cboPlanUmrandLayer"
        Me.cboPlanUmrandLayer.ShowButton = False
        Me.cboPlanUmrandLayer.ShowDialog = True
        Me.cboPlanUmrandLayer.Size = New System.Drawing.Size(288, 21)
        Me.cboPlanUmrandLayer.TabIndex = 143
        Me.cboPlanUmrandLayer.TotalWidth = 391
        '
        'chkPlanTextAnzeige
        '
        Me.chkPlanTextAnzeige.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlanTextAnzeige.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPlanTextAnzeige.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlanTextAnzeige.Location = New System.Drawing.Point(222, 18)
        Me.chkPlanTextAnzeige.Name = "chkPlanTextAnzeige"
        Me.chkPlanTextAnzeige.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPlanTextAnzeige.Size = New System.Drawing.Size(154, 25)
        Me.chkPlanTextAnzeige.TabIndex = 17
        Me.chkPlanTextAnzeige.Tag = "1262"
        Me.chkPlanTextAnzeige.Text = "Bezeichnung anzeigen"
        Me.chkPlanTextAnzeige.UseVisualStyleBackColor = False
        '
        'chkPlanUmrandAnzeige
        '
        Me.chkPlanUmrandAnzeige.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlanUmrandAnzeige.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPlanUmrandAnzeige.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlanUmrandAnzeige.Location = New System.Drawing.Point(143, 18)
        Me.chkPlanUmrandAnzeige.Name = "chkPlanUmrandAnzeige"
        Me.chkPlanUmrandAnzeige.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPlanUmrandAnzeige.Size = New System.Drawing.Size(74, 25)
        Me.chkPlanUmrandAnzeige.TabIndex = 17
        Me.chkPlanUmrandAnzeige.Tag = "1248"
        Me.chkPlanUmrandAnzeige.Text = "Anzeigen"
        Me.chkPlanUmrandAnzeige.UseVisualStyleBackColor = False
        '
        'txtPlanUmrandung
        '
        Me.txtPlanUmrandung.AcceptsReturn = True
        Me.txtPlanUmrandung.AllowedBlank = True
        Me.txtPlanUmrandung.AllowedNull = True
        Me.txtPlanUmrandung.AutoTextAlign = False
        Me.txtPlanUmrandung.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlanUmrandung.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtPlanUmrandung.ButtonDistanceLeft = 3
        Me.txtPlanUmrandung.ButtonDistanceTop = -3
        Me.txtPlanUmrandung.ButtonHeight = 26
        Me.txtPlanUmrandung.ButtonTag = ""
        Me.txtPlanUmrandung.ButtonText = "Durchsuchen ..."
        Me.txtPlanUmrandung.ButtonToolTipText = ""
        Me.txtPlanUmrandung.ButtonWidth = 100
        Me.txtPlanUmrandung.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlanUmrandung.DefaultNumericValue = 0R
        Me.txtPlanUmrandung.DialogDescription = "Ordner wählen"
        Me.txtPlanUmrandung.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPlanUmrandung.DialogTag = ""
        Me.txtPlanUmrandung.DialogTitle = "Datei wählen"
        Me.txtPlanUmrandung.ErrorHandlerTag = "300"
        Me.txtPlanUmrandung.ErrorTag = ""
        Me.txtPlanUmrandung.ErrorText = "Ungültiger Wert!"
        Me.txtPlanUmrandung.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlanUmrandung.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtPlanUmrandung.InvalidChar = ""
        Me.txtPlanUmrandung.InvalidCharTag = ""
        Me.txtPlanUmrandung.Location = New System.Drawing.Point(88, 20)
        Me.txtPlanUmrandung.MaxLength = 0
        Me.txtPlanUmrandung.MaxValue = Nothing
        Me.txtPlanUmrandung.MinValue = Nothing
        Me.txtPlanUmrandung.Name = "txtPlanUmrandung"
        Me.txtPlanUmrandung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlanUmrandung.ShowButton = False
        Me.txtPlanUmrandung.ShowDialog = True
        Me.txtPlanUmrandung.Size = New System.Drawing.Size(49, 20)
        Me.txtPlanUmrandung.TabIndex = 16
        Me.txtPlanUmrandung.Tag = "1247"
        Me.txtPlanUmrandung.Text = "0"
        Me.txtPlanUmrandung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPlanUmrandung.TotalWidth = 152
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(35, 47)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(46, 17)
        Me.Label39.TabIndex = 142
        Me.Label39.Text = "Layer:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(12, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(70, 20)
        Me.Label38.TabIndex = 141
        Me.Label38.Text = "Linienbreite:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(28, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(73, 17)
        Me.Label11.TabIndex = 125
        Me.Label11.Text = "Planlayer:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraPos
        '
        Me.fraPos.BackColor = System.Drawing.SystemColors.Control
        Me.fraPos.Controls.Add(Me._optPlanPos_1)
        Me.fraPos.Controls.Add(Me.lblPosX)
        Me.fraPos.Controls.Add(Me._optPlanPos_0)
        Me.fraPos.Controls.Add(Me.lblPosY)
        Me.fraPos.Controls.Add(Me.txtPlanBezPosY)
        Me.fraPos.Controls.Add(Me.txtPlanBezPosX)
        Me.fraPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPos.Location = New System.Drawing.Point(19, 154)
        Me.fraPos.Name = "fraPos"
        Me.fraPos.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPos.Size = New System.Drawing.Size(386, 52)
        Me.fraPos.TabIndex = 143
        Me.fraPos.TabStop = False
        Me.fraPos.Text = "Position"
        '
        '_optPlanPos_1
        '
        Me._optPlanPos_1.BackColor = System.Drawing.SystemColors.Control
        Me._optPlanPos_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPlanPos_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optPlanPos_1.Location = New System.Drawing.Point(106, 20)
        Me._optPlanPos_1.Name = "_optPlanPos_1"
        Me._optPlanPos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPlanPos_1.Size = New System.Drawing.Size(81, 17)
        Me._optPlanPos_1.TabIndex = 35
        Me._optPlanPos_1.TabStop = True
        Me._optPlanPos_1.Tag = "1268"
        Me._optPlanPos_1.Text = "Links unten"
        Me._optPlanPos_1.UseVisualStyleBackColor = False
        '
        'lblPosX
        '
        Me.lblPosX.BackColor = System.Drawing.SystemColors.Control
        Me.lblPosX.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPosX.Location = New System.Drawing.Point(219, 22)
        Me.lblPosX.Name = "lblPosX"
        Me.lblPosX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosX.Size = New System.Drawing.Size(17, 17)
        Me.lblPosX.TabIndex = 144
        Me.lblPosX.Text = "X:"
        Me.lblPosX.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_optPlanPos_0
        '
        Me._optPlanPos_0.BackColor = System.Drawing.SystemColors.Control
        Me._optPlanPos_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPlanPos_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optPlanPos_0.Location = New System.Drawing.Point(34, 20)
        Me._optPlanPos_0.Name = "_optPlanPos_0"
        Me._optPlanPos_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPlanPos_0.Size = New System.Drawing.Size(57, 17)
        Me._optPlanPos_0.TabIndex = 34
        Me._optPlanPos_0.TabStop = True
        Me._optPlanPos_0.Tag = "1267"
        Me._optPlanPos_0.Text = "Mitte"
        Me._optPlanPos_0.UseVisualStyleBackColor = False
        '
        'lblPosY
        '
        Me.lblPosY.BackColor = System.Drawing.SystemColors.Control
        Me.lblPosY.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPosY.Location = New System.Drawing.Point(304, 22)
        Me.lblPosY.Name = "lblPosY"
        Me.lblPosY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosY.Size = New System.Drawing.Size(17, 17)
        Me.lblPosY.TabIndex = 145
        Me.lblPosY.Text = "Y:"
        Me.lblPosY.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPlanBezPosY
        '
        Me.txtPlanBezPosY.AcceptsReturn = True
        Me.txtPlanBezPosY.AllowedBlank = True
        Me.txtPlanBezPosY.AllowedNull = True
        Me.txtPlanBezPosY.AutoTextAlign = True
        Me.txtPlanBezPosY.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlanBezPosY.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtPlanBezPosY.ButtonDistanceLeft = 3
        Me.txtPlanBezPosY.ButtonDistanceTop = -3
        Me.txtPlanBezPosY.ButtonHeight = 26
        Me.txtPlanBezPosY.ButtonTag = ""
        Me.txtPlanBezPosY.ButtonText = "Durchsuchen ..."
        Me.txtPlanBezPosY.ButtonToolTipText = ""
        Me.txtPlanBezPosY.ButtonWidth = 100
        Me.txtPlanBezPosY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlanBezPosY.DefaultNumericValue = 0R
        Me.txtPlanBezPosY.DialogDescription = "Ordner wählen"
        Me.txtPlanBezPosY.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPlanBezPosY.DialogTag = ""
        Me.txtPlanBezPosY.DialogTitle = "Datei wählen"
        Me.txtPlanBezPosY.ErrorHandlerTag = "300"
        Me.txtPlanBezPosY.ErrorTag = ""
        Me.txtPlanBezPosY.ErrorText = "Ungültiger Wert!"
        Me.txtPlanBezPosY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlanBezPosY.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtPlanBezPosY.InvalidChar = ""
        Me.txtPlanBezPosY.InvalidCharTag = ""
        Me.txtPlanBezPosY.Location = New System.Drawing.Point(327, 19)
        Me.txtPlanBezPosY.MaxLength = 0
        Me.txtPlanBezPosY.MaxValue = Nothing
        Me.txtPlanBezPosY.MinValue = Nothing
        Me.txtPlanBezPosY.Name = "txtPlanBezPosY"
        Me.txtPlanBezPosY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlanBezPosY.ShowButton = False
        Me.txtPlanBezPosY.ShowDialog = True
        Me.txtPlanBezPosY.Size = New System.Drawing.Size(49, 20)
        Me.txtPlanBezPosY.TabIndex = 35
        Me.txtPlanBezPosY.Tag = "1270"
        Me.txtPlanBezPosY.TotalWidth = 152
        '
        'txtPlanBezPosX
        '
        Me.txtPlanBezPosX.AcceptsReturn = True
        Me.txtPlanBezPosX.AllowedBlank = True
        Me.txtPlanBezPosX.AllowedNull = True
        Me.txtPlanBezPosX.AutoTextAlign = True
        Me.txtPlanBezPosX.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlanBezPosX.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtPlanBezPosX.ButtonDistanceLeft = 3
        Me.txtPlanBezPosX.ButtonDistanceTop = -3
        Me.txtPlanBezPosX.ButtonHeight = 26
        Me.txtPlanBezPosX.ButtonTag = ""
        Me.txtPlanBezPosX.ButtonText = "Durchsuchen ..."
        Me.txtPlanBezPosX.ButtonToolTipText = ""
        Me.txtPlanBezPosX.ButtonWidth = 100
        Me.txtPlanBezPosX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlanBezPosX.DefaultNumericValue = 0R
        Me.txtPlanBezPosX.DialogDescription = "Ordner wählen"
        Me.txtPlanBezPosX.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPlanBezPosX.DialogTag = ""
        Me.txtPlanBezPosX.DialogTitle = "Datei wählen"
        Me.txtPlanBezPosX.ErrorHandlerTag = "300"
        Me.txtPlanBezPosX.ErrorTag = ""
        Me.txtPlanBezPosX.ErrorText = "Ungültiger Wert!"
        Me.txtPlanBezPosX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlanBezPosX.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtPlanBezPosX.InvalidChar = ""
        Me.txtPlanBezPosX.InvalidCharTag = ""
        Me.txtPlanBezPosX.Location = New System.Drawing.Point(242, 19)
        Me.txtPlanBezPosX.MaxLength = 0
        Me.txtPlanBezPosX.MaxValue = Nothing
        Me.txtPlanBezPosX.MinValue = Nothing
        Me.txtPlanBezPosX.Name = "txtPlanBezPosX"
        Me.txtPlanBezPosX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlanBezPosX.ShowButton = False
        Me.txtPlanBezPosX.ShowDialog = True
        Me.txtPlanBezPosX.Size = New System.Drawing.Size(49, 20)
        Me.txtPlanBezPosX.TabIndex = 34
        Me.txtPlanBezPosX.Tag = "1269"
        Me.txtPlanBezPosX.TotalWidth = 152
        '
        'fraBez
        '
        Me.fraBez.BackColor = System.Drawing.SystemColors.Control
        Me.fraBez.Controls.Add(Me.chkPlanTxtAnzeige)
        Me.fraBez.Controls.Add(Me.cboPlanBezLayer)
        Me.fraBez.Controls.Add(Me.txtPlanBez)
        Me.fraBez.Controls.Add(Me.txtPlanBezGroesse)
        Me.fraBez.Controls.Add(Me.Label16)
        Me.fraBez.Controls.Add(Me.Label15)
        Me.fraBez.Controls.Add(Me.Label17)
        Me.fraBez.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBez.Location = New System.Drawing.Point(19, 47)
        Me.fraBez.Name = "fraBez"
        Me.fraBez.Padding = New System.Windows.Forms.Padding(0)
        Me.fraBez.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBez.Size = New System.Drawing.Size(386, 101)
        Me.fraBez.TabIndex = 108
        Me.fraBez.TabStop = False
        Me.fraBez.Text = "Plan-Bezeichnung"
        '
        'chkPlanTxtAnzeige
        '
        Me.chkPlanTxtAnzeige.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlanTxtAnzeige.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPlanTxtAnzeige.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlanTxtAnzeige.Location = New System.Drawing.Point(166, 19)
        Me.chkPlanTxtAnzeige.Name = "chkPlanTxtAnzeige"
        Me.chkPlanTxtAnzeige.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPlanTxtAnzeige.Size = New System.Drawing.Size(102, 25)
        Me.chkPlanTxtAnzeige.TabIndex = 113
        Me.chkPlanTxtAnzeige.Tag = "1263"
        Me.chkPlanTxtAnzeige.Text = "Anzeigen"
        Me.chkPlanTxtAnzeige.UseVisualStyleBackColor = False
        '
        'cboPlanBezLayer
        '
        Me.cboPlanBezLayer.AllowedBlank = False
        Me.cboPlanBezLayer.AllowedNull = False
        Me.cboPlanBezLayer.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.cboPlanBezLayer.ButtonDistanceLeft = 3
        Me.cboPlanBezLayer.ButtonDistanceTop = -3
        Me.cboPlanBezLayer.ButtonHeight = 26
        Me.cboPlanBezLayer.ButtonTag = ""
        Me.cboPlanBezLayer.ButtonText = "Durchsuchen ..."
        Me.cboPlanBezLayer.ButtonToolTipText = ""
        Me.cboPlanBezLayer.ButtonWidth = 100
        Me.cboPlanBezLayer.DataSourceTag = ""
        Me.cboPlanBezLayer.DeleteKeyText = ""
        Me.cboPlanBezLayer.DeleteKeyValue = Nothing
        Me.cboPlanBezLayer.DeleteTextValue = False
        Me.cboPlanBezLayer.DialogDescription = "Ordner wählen"
        Me.cboPlanBezLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPlanBezLayer.DialogTag = ""
        Me.cboPlanBezLayer.DialogTitle = "Datei wählen"
        Me.cboPlanBezLayer.FormattingEnabled = True
        Me.cboPlanBezLayer.GenerateKeys = True
        Me.cboPlanBezLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPlanBezLayer.InvalidChar = ""
        Me.cboPlanBezLayer.InvalidCharTag = "7001"
        Me.cboPlanBezLayer.Location = New System.Drawing.Point(88, 72)
        Me.cboPlanBezLayer.MaxValue = Nothing
        Me.cboPlanBezLayer.MinValue = Nothing
        Me.cboPlanBezLayer.Name = "cboPlanBezLayer"
        Me.cboPlanBezLayer.ShowButton = False
        Me.cboPlanBezLayer.ShowDialog = True
        Me.cboPlanBezLayer.Size = New System.Drawing.Size(288, 21)
        Me.cboPlanBezLayer.TabIndex = 112
        Me.cboPlanBezLayer.TotalWidth = 391
        '
        'txtPlanBez
        '
        Me.txtPlanBez.AcceptsReturn = True
        Me.txtPlanBez.AllowedBlank = True
        Me.txtPlanBez.AllowedNull = True
        Me.txtPlanBez.AutoTextAlign = True
        Me.txtPlanBez.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlanBez.ButtonAnchor = System.Windows.Forms.AnchorStyles.[Top] Or System.Windows.Forms.AnchorStyles.Left
        Me.txtPlanBez.ButtonDistanceLeft = 3
        Me.txtPlanBez.ButtonDistanceTop = -3
        Me.txtPlanBez.ButtonHeight = 26
        Me.txtPlanBez.ButtonTag = ""
        Me.txtPlanBez.ButtonText = "Durchsuchen ..."
        Me.txtPlanBez.ButtonToolTipText = ""
        Me.txtPlanBez.ButtonWidth = 100
    End Sub

#End Region

End Class
