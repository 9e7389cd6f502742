<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizLayoutObjPage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizLayoutObjPage))
        Me.chkBlattrand = New System.Windows.Forms.CheckBox()
        Me.chkFaltmarken = New System.Windows.Forms.CheckBox()
        Me.chkRahmen = New System.Windows.Forms.CheckBox()
        Me.lblLayout = New System.Windows.Forms.Label()
        Me.picBoxRaender = New System.Windows.Forms.PictureBox()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.lblRahmen = New System.Windows.Forms.Label()
        Me.lblAbstand = New System.Windows.Forms.Label()
        Me.lblLBreite = New System.Windows.Forms.Label()
        Me.lblBreite = New System.Windows.Forms.Label()
        Me.lblHoehe = New System.Windows.Forms.Label()
        Me.btnEckpunkte = New System.Windows.Forms.Button()
        Me.cmdLayoutUpdate = New System.Windows.Forms.Button()
        Me.imgListWizard = New System.Windows.Forms.ImageList(Me.components)
        Me.lblGroesse = New System.Windows.Forms.Label()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.txtBreite = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtHoehe = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtLBreite = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtRight = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtLeft = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtBottom = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtTop = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.chkLockingHeight = New System.Windows.Forms.CheckBox()
        Me.chkLockingWidth = New System.Windows.Forms.CheckBox()
        CType(Me.picBoxRaender, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkBlattrand
        '
        Me.chkBlattrand.AutoSize = True
        Me.chkBlattrand.Checked = True
        Me.chkBlattrand.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBlattrand.Location = New System.Drawing.Point(479, 81)
        Me.chkBlattrand.Name = "chkBlattrand"
        Me.chkBlattrand.Size = New System.Drawing.Size(68, 17)
        Me.chkBlattrand.TabIndex = 146
        Me.chkBlattrand.Text = "Blattrand"
        Me.chkBlattrand.UseVisualStyleBackColor = True
        '
        'chkFaltmarken
        '
        Me.chkFaltmarken.AutoSize = True
        Me.chkFaltmarken.Checked = True
        Me.chkFaltmarken.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFaltmarken.Location = New System.Drawing.Point(358, 81)
        Me.chkFaltmarken.Name = "chkFaltmarken"
        Me.chkFaltmarken.Size = New System.Drawing.Size(78, 17)
        Me.chkFaltmarken.TabIndex = 147
        Me.chkFaltmarken.Text = "Faltmarken"
        Me.chkFaltmarken.UseVisualStyleBackColor = True
        '
        'chkRahmen
        '
        Me.chkRahmen.AutoSize = True
        Me.chkRahmen.Checked = True
        Me.chkRahmen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRahmen.Location = New System.Drawing.Point(238, 81)
        Me.chkRahmen.Name = "chkRahmen"
        Me.chkRahmen.Size = New System.Drawing.Size(66, 17)
        Me.chkRahmen.TabIndex = 148
        Me.chkRahmen.Text = "Rahmen"
        Me.chkRahmen.UseVisualStyleBackColor = True
        '
        'lblLayout
        '
        Me.lblLayout.BackColor = System.Drawing.SystemColors.Control
        Me.lblLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLayout.Enabled = False
        Me.lblLayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLayout.Location = New System.Drawing.Point(178, 316)
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLayout.Size = New System.Drawing.Size(54, 18)
        Me.lblLayout.TabIndex = 150
        Me.lblLayout.Text = "Layer:"
        Me.lblLayout.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picBoxRaender
        '
        Me.picBoxRaender.Image = CType(resources.GetObject("picBoxRaender.Image"), System.Drawing.Image)
        Me.picBoxRaender.Location = New System.Drawing.Point(241, 132)
        Me.picBoxRaender.Name = "picBoxRaender"
        Me.picBoxRaender.Size = New System.Drawing.Size(173, 123)
        Me.picBoxRaender.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBoxRaender.TabIndex = 142
        Me.picBoxRaender.TabStop = False
        '
        'lblLine
        '
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLine.Location = New System.Drawing.Point(228, 117)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(314, 2)
        Me.lblLine.TabIndex = 153
        '
        'lblRahmen
        '
        Me.lblRahmen.AutoSize = True
        Me.lblRahmen.Location = New System.Drawing.Point(235, 109)
        Me.lblRahmen.Name = "lblRahmen"
        Me.lblRahmen.Size = New System.Drawing.Size(98, 13)
        Me.lblRahmen.TabIndex = 154
        Me.lblRahmen.Text = "Rahmen-Parameter"
        '
        'lblAbstand
        '
        Me.lblAbstand.BackColor = System.Drawing.SystemColors.Control
        Me.lblAbstand.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAbstand.Enabled = False
        Me.lblAbstand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAbstand.Location = New System.Drawing.Point(173, 185)
        Me.lblAbstand.Name = "lblAbstand"
        Me.lblAbstand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAbstand.Size = New System.Drawing.Size(59, 18)
        Me.lblAbstand.TabIndex = 155
        Me.lblAbstand.Text = "Abstand:"
        Me.lblAbstand.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLBreite
        '
        Me.lblLBreite.BackColor = System.Drawing.SystemColors.Control
        Me.lblLBreite.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLBreite.Enabled = False
        Me.lblLBreite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLBreite.Location = New System.Drawing.Point(398, 290)
        Me.lblLBreite.Name = "lblLBreite"
        Me.lblLBreite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLBreite.Size = New System.Drawing.Size(75, 18)
        Me.lblLBreite.TabIndex = 157
        Me.lblLBreite.Text = "Linienbreite:"
        Me.lblLBreite.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBreite
        '
        Me.lblBreite.BackColor = System.Drawing.SystemColors.Control
        Me.lblBreite.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBreite.Enabled = False
        Me.lblBreite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBreite.Location = New System.Drawing.Point(181, 264)
        Me.lblBreite.Name = "lblBreite"
        Me.lblBreite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBreite.Size = New System.Drawing.Size(51, 18)
        Me.lblBreite.TabIndex = 160
        Me.lblBreite.Text = "Breite:"
        Me.lblBreite.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHoehe
        '
        Me.lblHoehe.BackColor = System.Drawing.SystemColors.Control
        Me.lblHoehe.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHoehe.Enabled = False
        Me.lblHoehe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHoehe.Location = New System.Drawing.Point(181, 290)
        Me.lblHoehe.Name = "lblHoehe"
        Me.lblHoehe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHoehe.Size = New System.Drawing.Size(51, 18)
        Me.lblHoehe.TabIndex = 161
        Me.lblHoehe.Text = "Höhe:"
        Me.lblHoehe.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnEckpunkte
        '
        Me.btnEckpunkte.BackColor = System.Drawing.SystemColors.Control
        Me.btnEckpunkte.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnEckpunkte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEckpunkte.Location = New System.Drawing.Point(434, 223)
        Me.btnEckpunkte.Name = "btnEckpunkte"
        Me.btnEckpunkte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEckpunkte.Size = New System.Drawing.Size(101, 25)
        Me.btnEckpunkte.TabIndex = 164
        Me.btnEckpunkte.Tag = ""
        Me.btnEckpunkte.Text = "Eckpunkte"
        Me.btnEckpunkte.UseVisualStyleBackColor = False
        '
        'cmdLayoutUpdate
        '
        Me.cmdLayoutUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLayoutUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLayoutUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLayoutUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLayoutUpdate.Location = New System.Drawing.Point(10, 358)
        Me.cmdLayoutUpdate.Name = "cmdLayoutUpdate"
        Me.cmdLayoutUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLayoutUpdate.Size = New System.Drawing.Size(123, 25)
        Me.cmdLayoutUpdate.TabIndex = 165
        Me.cmdLayoutUpdate.Tag = ""
        Me.cmdLayoutUpdate.Text = "Layout aktualisieren"
        Me.cmdLayoutUpdate.UseVisualStyleBackColor = False
        '
        'imgListWizard
        '
        Me.imgListWizard.ImageStream = CType(resources.GetObject("imgListWizard.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListWizard.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListWizard.Images.SetKeyName(0, "RandAbstand")
        Me.imgListWizard.Images.SetKeyName(1, "RandAbstandAus.png")
        '
        'lblGroesse
        '
        Me.lblGroesse.AutoEllipsis = True
        Me.lblGroesse.Location = New System.Drawing.Point(421, 151)
        Me.lblGroesse.Name = "lblGroesse"
        Me.lblGroesse.Size = New System.Drawing.Size(126, 18)
        Me.lblGroesse.TabIndex = 166
        Me.lblGroesse.Text = " "
        Me.lblGroesse.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFormat
        '
        Me.lblFormat.AutoEllipsis = True
        Me.lblFormat.Location = New System.Drawing.Point(421, 135)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.Size = New System.Drawing.Size(126, 16)
        Me.lblFormat.TabIndex = 167
        Me.lblFormat.Text = " "
        Me.lblFormat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBreite
        '
        Me.txtBreite.AllowedBlank = False
        Me.txtBreite.AllowedNull = False
        Me.txtBreite.AutoTextAlign = False
        Me.txtBreite.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtBreite.ButtonDistanceLeft = 3
        Me.txtBreite.ButtonDistanceTop = -3
        Me.txtBreite.ButtonHeight = 26
        Me.txtBreite.ButtonTag = ""
        Me.txtBreite.ButtonText = "Durchsuchen ..."
        Me.txtBreite.ButtonToolTipText = ""
        Me.txtBreite.ButtonWidth = 100
        Me.txtBreite.DefaultNumericValue = 0.0R
        Me.txtBreite.DialogDescription = "Ordner wählen"
        Me.txtBreite.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtBreite.DialogTag = ""
        Me.txtBreite.DialogTitle = "Datei wählen"
        Me.txtBreite.ErrorTag = ""
        Me.txtBreite.ErrorText = "Ungültiger Wert!"
        Me.txtBreite.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtBreite.InvalidChar = ""
        Me.txtBreite.InvalidCharTag = ""
        Me.txtBreite.Location = New System.Drawing.Point(238, 261)
        Me.txtBreite.MaxValue = Nothing
        Me.txtBreite.MinValue = CType(0, Long?)
        Me.txtBreite.Name = "txtBreite"
        Me.txtBreite.ShowButton = False
        Me.txtBreite.ShowDialog = True
        Me.txtBreite.Size = New System.Drawing.Size(56, 20)
        Me.txtBreite.TabIndex = 159
        Me.txtBreite.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBreite.TotalWidth = 159
        '
        'txtHoehe
        '
        Me.txtHoehe.AllowedBlank = False
        Me.txtHoehe.AllowedNull = False
        Me.txtHoehe.AutoTextAlign = False
        Me.txtHoehe.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtHoehe.ButtonDistanceLeft = 3
        Me.txtHoehe.ButtonDistanceTop = -3
        Me.txtHoehe.ButtonHeight = 26
        Me.txtHoehe.ButtonTag = ""
        Me.txtHoehe.ButtonText = "Durchsuchen ..."
        Me.txtHoehe.ButtonToolTipText = ""
        Me.txtHoehe.ButtonWidth = 100
        Me.txtHoehe.DefaultNumericValue = 0.0R
        Me.txtHoehe.DialogDescription = "Ordner wählen"
        Me.txtHoehe.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtHoehe.DialogTag = ""
        Me.txtHoehe.DialogTitle = "Datei wählen"
        Me.txtHoehe.ErrorTag = ""
        Me.txtHoehe.ErrorText = "Ungültiger Wert!"
        Me.txtHoehe.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtHoehe.InvalidChar = ""
        Me.txtHoehe.InvalidCharTag = ""
        Me.txtHoehe.Location = New System.Drawing.Point(238, 287)
        Me.txtHoehe.MaxValue = Nothing
        Me.txtHoehe.MinValue = CType(0, Long?)
        Me.txtHoehe.Name = "txtHoehe"
        Me.txtHoehe.ShowButton = False
        Me.txtHoehe.ShowDialog = True
        Me.txtHoehe.Size = New System.Drawing.Size(56, 20)
        Me.txtHoehe.TabIndex = 158
        Me.txtHoehe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHoehe.TotalWidth = 159
        '
        'txtLBreite
        '
        Me.txtLBreite.AllowedBlank = False
        Me.txtLBreite.AllowedNull = True
        Me.txtLBreite.AutoTextAlign = False
        Me.txtLBreite.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLBreite.ButtonDistanceLeft = 3
        Me.txtLBreite.ButtonDistanceTop = -3
        Me.txtLBreite.ButtonHeight = 26
        Me.txtLBreite.ButtonTag = ""
        Me.txtLBreite.ButtonText = "Durchsuchen ..."
        Me.txtLBreite.ButtonToolTipText = ""
        Me.txtLBreite.ButtonWidth = 100
        Me.txtLBreite.DefaultNumericValue = 0.0R
        Me.txtLBreite.DialogDescription = "Ordner wählen"
        Me.txtLBreite.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLBreite.DialogTag = ""
        Me.txtLBreite.DialogTitle = "Datei wählen"
        Me.txtLBreite.ErrorTag = ""
        Me.txtLBreite.ErrorText = "Ungültiger Wert!"
        Me.txtLBreite.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtLBreite.InvalidChar = ""
        Me.txtLBreite.InvalidCharTag = ""
        Me.txtLBreite.Location = New System.Drawing.Point(479, 287)
        Me.txtLBreite.MaxValue = Nothing
        Me.txtLBreite.MinValue = CType(0, Long?)
        Me.txtLBreite.Name = "txtLBreite"
        Me.txtLBreite.ShowButton = False
        Me.txtLBreite.ShowDialog = True
        Me.txtLBreite.Size = New System.Drawing.Size(56, 20)
        Me.txtLBreite.TabIndex = 156
        Me.txtLBreite.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLBreite.TotalWidth = 159
        '
        'cboLayer
        '
        Me.cboLayer.AllowedBlank = False
        Me.cboLayer.AllowedNull = False
        Me.cboLayer.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLayer.ButtonDistanceLeft = 3
        Me.cboLayer.ButtonDistanceTop = -3
        Me.cboLayer.ButtonHeight = 26
        Me.cboLayer.ButtonTag = ""
        Me.cboLayer.ButtonText = "Durchsuchen ..."
        Me.cboLayer.ButtonToolTipText = ""
        Me.cboLayer.ButtonWidth = 100
        Me.cboLayer.DeleteKeyText = ""
        Me.cboLayer.DeleteKeyValue = CType(Nothing, Integer?)
        Me.cboLayer.DeleteTextValue = False
        Me.cboLayer.DialogDescription = "Ordner wählen"
        Me.cboLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLayer.DialogTag = ""
        Me.cboLayer.DialogTitle = "Datei wählen"
        Me.cboLayer.FormattingEnabled = True
        Me.cboLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboLayer.InvalidChar = ""
        Me.cboLayer.InvalidCharTag = "7001"
        Me.cboLayer.Location = New System.Drawing.Point(238, 313)
        Me.cboLayer.MaxValue = Nothing
        Me.cboLayer.MinValue = Nothing
        Me.cboLayer.Name = "cboLayer"
        Me.cboLayer.ShowButton = False
        Me.cboLayer.ShowDialog = True
        Me.cboLayer.Size = New System.Drawing.Size(297, 21)
        Me.cboLayer.Sorted = True
        Me.cboLayer.TabIndex = 151
        Me.cboLayer.TotalWidth = 400
        '
        'txtRight
        '
        Me.txtRight.AllowedBlank = False
        Me.txtRight.AllowedNull = True
        Me.txtRight.AutoTextAlign = False
        Me.txtRight.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRight.ButtonDistanceLeft = 3
        Me.txtRight.ButtonDistanceTop = -3
        Me.txtRight.ButtonHeight = 26
        Me.txtRight.ButtonTag = ""
        Me.txtRight.ButtonText = "Durchsuchen ..."
        Me.txtRight.ButtonToolTipText = ""
        Me.txtRight.ButtonWidth = 100
        Me.txtRight.DefaultNumericValue = 0.0R
        Me.txtRight.DialogDescription = "Ordner wählen"
        Me.txtRight.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRight.DialogTag = ""
        Me.txtRight.DialogTitle = "Datei wählen"
        Me.txtRight.ErrorTag = ""
        Me.txtRight.ErrorText = "Ungültiger Wert!"
        Me.txtRight.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtRight.InvalidChar = ""
        Me.txtRight.InvalidCharTag = ""
        Me.txtRight.Location = New System.Drawing.Point(375, 182)
        Me.txtRight.MaxValue = Nothing
        Me.txtRight.MinValue = CType(0, Long?)
        Me.txtRight.Name = "txtRight"
        Me.txtRight.ShowButton = False
        Me.txtRight.ShowDialog = True
        Me.txtRight.Size = New System.Drawing.Size(56, 20)
        Me.txtRight.TabIndex = 145
        Me.txtRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRight.TotalWidth = 159
        '
        'txtLeft
        '
        Me.txtLeft.AllowedBlank = False
        Me.txtLeft.AllowedNull = True
        Me.txtLeft.AutoTextAlign = False
        Me.txtLeft.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLeft.ButtonDistanceLeft = 3
        Me.txtLeft.ButtonDistanceTop = -3
        Me.txtLeft.ButtonHeight = 26
        Me.txtLeft.ButtonTag = ""
        Me.txtLeft.ButtonText = "Durchsuchen ..."
        Me.txtLeft.ButtonToolTipText = ""
        Me.txtLeft.ButtonWidth = 100
        Me.txtLeft.DefaultNumericValue = 0.0R
        Me.txtLeft.DialogDescription = "Ordner wählen"
        Me.txtLeft.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLeft.DialogTag = ""
        Me.txtLeft.DialogTitle = "Datei wählen"
        Me.txtLeft.ErrorTag = ""
        Me.txtLeft.ErrorText = "Ungültiger Wert!"
        Me.txtLeft.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtLeft.InvalidChar = ""
        Me.txtLeft.InvalidCharTag = ""
        Me.txtLeft.Location = New System.Drawing.Point(238, 182)
        Me.txtLeft.MaxValue = Nothing
        Me.txtLeft.MinValue = CType(0, Long?)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.ShowButton = False
        Me.txtLeft.ShowDialog = True
        Me.txtLeft.Size = New System.Drawing.Size(56, 20)
        Me.txtLeft.TabIndex = 144
        Me.txtLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLeft.TotalWidth = 159
        '
        'txtBottom
        '
        Me.txtBottom.AllowedBlank = False
        Me.txtBottom.AllowedNull = True
        Me.txtBottom.AutoTextAlign = False
        Me.txtBottom.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtBottom.ButtonDistanceLeft = 3
        Me.txtBottom.ButtonDistanceTop = -3
        Me.txtBottom.ButtonHeight = 26
        Me.txtBottom.ButtonTag = ""
        Me.txtBottom.ButtonText = "Durchsuchen ..."
        Me.txtBottom.ButtonToolTipText = ""
        Me.txtBottom.ButtonWidth = 100
        Me.txtBottom.DefaultNumericValue = 0.0R
        Me.txtBottom.DialogDescription = "Ordner wählen"
        Me.txtBottom.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtBottom.DialogTag = ""
        Me.txtBottom.DialogTitle = "Datei wählen"
        Me.txtBottom.ErrorTag = ""
        Me.txtBottom.ErrorText = "Ungültiger Wert!"
        Me.txtBottom.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtBottom.InvalidChar = ""
        Me.txtBottom.InvalidCharTag = ""
        Me.txtBottom.Location = New System.Drawing.Point(304, 231)
        Me.txtBottom.MaxValue = Nothing
        Me.txtBottom.MinValue = CType(0, Long?)
        Me.txtBottom.Name = "txtBottom"
        Me.txtBottom.ShowButton = False
        Me.txtBottom.ShowDialog = True
        Me.txtBottom.Size = New System.Drawing.Size(56, 20)
        Me.txtBottom.TabIndex = 143
        Me.txtBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBottom.TotalWidth = 159
        '
        'txtTop
        '
        Me.txtTop.AllowedBlank = False
        Me.txtTop.AllowedNull = True
        Me.txtTop.AutoTextAlign = False
        Me.txtTop.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTop.ButtonDistanceLeft = 3
        Me.txtTop.ButtonDistanceTop = -3
        Me.txtTop.ButtonHeight = 26
        Me.txtTop.ButtonTag = ""
        Me.txtTop.ButtonText = "Durchsuchen ..."
        Me.txtTop.ButtonToolTipText = ""
        Me.txtTop.ButtonWidth = 100
        Me.txtTop.DefaultNumericValue = 0.0R
        Me.txtTop.DialogDescription = "Ordner wählen"
        Me.txtTop.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtTop.DialogTag = ""
        Me.txtTop.DialogTitle = "Datei wählen"
        Me.txtTop.ErrorTag = ""
        Me.txtTop.ErrorText = "Ungültiger Wert!"
        Me.txtTop.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtTop.InvalidChar = ""
        Me.txtTop.InvalidCharTag = ""
        Me.txtTop.Location = New System.Drawing.Point(304, 135)
        Me.txtTop.MaxValue = Nothing
        Me.txtTop.MinValue = CType(0, Long?)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.ShowButton = False
        Me.txtTop.ShowDialog = True
        Me.txtTop.Size = New System.Drawing.Size(56, 20)
        Me.txtTop.TabIndex = 143
        Me.txtTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTop.TotalWidth = 159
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
        Me.WizardControl.DescriptionTag = "4033"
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
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizlayoutobj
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
        Me.WizardControl.TitleTag = "4032"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'chkLockingHeight
        '
        Me.chkLockingHeight.AutoSize = True
        Me.chkLockingHeight.Location = New System.Drawing.Point(300, 289)
        Me.chkLockingHeight.Name = "chkLockingHeight"
        Me.chkLockingHeight.Size = New System.Drawing.Size(57, 17)
        Me.chkLockingHeight.TabIndex = 182
        Me.chkLockingHeight.Tag = "4092"
        Me.chkLockingHeight.Text = "Sperre"
        Me.chkLockingHeight.UseVisualStyleBackColor = True
        '
        'chkLockingWidth
        '
        Me.chkLockingWidth.AutoSize = True
        Me.chkLockingWidth.Location = New System.Drawing.Point(300, 263)
        Me.chkLockingWidth.Name = "chkLockingWidth"
        Me.chkLockingWidth.Size = New System.Drawing.Size(57, 17)
        Me.chkLockingWidth.TabIndex = 181
        Me.chkLockingWidth.Tag = "4091"
        Me.chkLockingWidth.Text = "Sperre"
        Me.chkLockingWidth.UseVisualStyleBackColor = True
        '
        'frmWizLayoutObjPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.chkLockingHeight)
        Me.Controls.Add(Me.chkLockingWidth)
        Me.Controls.Add(Me.lblFormat)
        Me.Controls.Add(Me.lblGroesse)
        Me.Controls.Add(Me.cmdLayoutUpdate)
        Me.Controls.Add(Me.btnEckpunkte)
        Me.Controls.Add(Me.lblHoehe)
        Me.Controls.Add(Me.lblBreite)
        Me.Controls.Add(Me.txtBreite)
        Me.Controls.Add(Me.txtHoehe)
        Me.Controls.Add(Me.lblLBreite)
        Me.Controls.Add(Me.txtLBreite)
        Me.Controls.Add(Me.lblAbstand)
        Me.Controls.Add(Me.lblRahmen)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.cboLayer)
        Me.Controls.Add(Me.lblLayout)
        Me.Controls.Add(Me.chkRahmen)
        Me.Controls.Add(Me.chkFaltmarken)
        Me.Controls.Add(Me.chkBlattrand)
        Me.Controls.Add(Me.txtRight)
        Me.Controls.Add(Me.txtLeft)
        Me.Controls.Add(Me.txtBottom)
        Me.Controls.Add(Me.txtTop)
        Me.Controls.Add(Me.picBoxRaender)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizLayoutObjPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4071"
        Me.Text = "Assistent - Layout-Objekte erstellen"
        CType(Me.picBoxRaender, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WizardControl As Wizard.WizardpageControl
    Friend WithEvents chkBlattrand As CheckBox
    Friend WithEvents chkFaltmarken As CheckBox
    Friend WithEvents chkRahmen As CheckBox
    Public WithEvents lblLayout As Label
    Friend WithEvents cboLayer As Controls.ExtendedComboBox
    Friend WithEvents picBoxRaender As PictureBox
    Friend WithEvents txtTop As Controls.ExtendedTextBox
    Friend WithEvents txtBottom As Controls.ExtendedTextBox
    Friend WithEvents txtLeft As Controls.ExtendedTextBox
    Friend WithEvents txtRight As Controls.ExtendedTextBox
    Friend WithEvents lblLine As Label
    Friend WithEvents lblRahmen As Label
    Public WithEvents lblAbstand As Label
    Friend WithEvents txtLBreite As Controls.ExtendedTextBox
    Public WithEvents lblLBreite As Label
    Friend WithEvents txtHoehe As Controls.ExtendedTextBox
    Friend WithEvents txtBreite As Controls.ExtendedTextBox
    Public WithEvents lblBreite As Label
    Public WithEvents lblHoehe As Label
    Public WithEvents btnEckpunkte As Button
    Public WithEvents cmdLayoutUpdate As Button
    Public WithEvents imgListWizard As ImageList
    Friend WithEvents lblGroesse As Label
    Friend WithEvents lblFormat As Label
    Friend WithEvents chkLockingHeight As CheckBox
    Friend WithEvents chkLockingWidth As CheckBox
End Class
