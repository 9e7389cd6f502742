<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBibliothek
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBibliothek))
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.grpRotation = New System.Windows.Forms.GroupBox()
        Me.lblRotation = New System.Windows.Forms.Label()
        Me.txtRotation = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.grbScale = New System.Windows.Forms.GroupBox()
        Me.lblScaleZ = New System.Windows.Forms.Label()
        Me.lblScaleY = New System.Windows.Forms.Label()
        Me.lblScaleX = New System.Windows.Forms.Label()
        Me.txtScaleZ = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtScaleX = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtScaleY = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.chkScale = New System.Windows.Forms.CheckBox()
        Me.grbInsert = New System.Windows.Forms.GroupBox()
        Me.lblInsertZ = New System.Windows.Forms.Label()
        Me.lblInsertY = New System.Windows.Forms.Label()
        Me.lblInsertX = New System.Windows.Forms.Label()
        Me.txtInsertZ = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtInsertX = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtInsertY = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.lblBlocks = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.spcBlocks = New System.Windows.Forms.SplitContainer()
        Me.trvBlocks = New System.Windows.Forms.TreeView()
        Me.ctxBibliothek = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.picBlock = New System.Windows.Forms.PictureBox()
        Me.lblFolder = New System.Windows.Forms.Label()
        Me.lblStempel = New System.Windows.Forms.Label()
        Me.lblNord = New System.Windows.Forms.Label()
        Me.lblLegende = New System.Windows.Forms.Label()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.cmdFolder = New System.Windows.Forms.Button()
        Me.cmdRename = New System.Windows.Forms.Button()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.openFileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.lblDrawing = New System.Windows.Forms.Label()
        Me.lblDrawing1 = New System.Windows.Forms.Label()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdDatabase = New System.Windows.Forms.Button()
        Me.lblVorlage = New System.Windows.Forms.Label()
        Me.txtFind = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtType = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtFile = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboType = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.grpRotation.SuspendLayout()
        Me.grbScale.SuspendLayout()
        Me.grbInsert.SuspendLayout()
        CType(Me.spcBlocks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcBlocks.Panel1.SuspendLayout()
        Me.spcBlocks.Panel2.SuspendLayout()
        Me.spcBlocks.SuspendLayout()
        Me.ctxBibliothek.SuspendLayout()
        CType(Me.picBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(518, 425)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 19
        Me.cmdHelp.Tag = "403"
        Me.cmdHelp.Text = "&Hilfe"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpeichern.Location = New System.Drawing.Point(345, 425)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpeichern.Size = New System.Drawing.Size(81, 25)
        Me.cmdSpeichern.TabIndex = 17
        Me.cmdSpeichern.Tag = "402"
        Me.cmdSpeichern.Text = "&Übernehmen"
        Me.cmdSpeichern.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(258, 425)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(431, 425)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 18
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(487, 30)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(112, 25)
        Me.cmdAdd.TabIndex = 20
        Me.cmdAdd.Tag = "5105"
        Me.cmdAdd.Text = "&Hinzufügen"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(487, 86)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(112, 25)
        Me.cmdDelete.TabIndex = 20
        Me.cmdDelete.Tag = "5107"
        Me.cmdDelete.Text = "&Löschen"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'grpRotation
        '
        Me.grpRotation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRotation.Controls.Add(Me.lblRotation)
        Me.grpRotation.Controls.Add(Me.txtRotation)
        Me.grpRotation.Location = New System.Drawing.Point(282, 336)
        Me.grpRotation.Name = "grpRotation"
        Me.grpRotation.Size = New System.Drawing.Size(185, 50)
        Me.grpRotation.TabIndex = 189
        Me.grpRotation.TabStop = False
        Me.grpRotation.Text = "Drehung"
        '
        'lblRotation
        '
        Me.lblRotation.AutoSize = True
        Me.lblRotation.Location = New System.Drawing.Point(29, 22)
        Me.lblRotation.Name = "lblRotation"
        Me.lblRotation.Size = New System.Drawing.Size(43, 13)
        Me.lblRotation.TabIndex = 1
        Me.lblRotation.Text = "Winkel:"
        '
        'txtRotation
        '
        Me.txtRotation.AllowedBlank = False
        Me.txtRotation.AllowedNull = True
        Me.txtRotation.AutoTextAlign = False
        Me.txtRotation.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRotation.ButtonDistanceLeft = 3
        Me.txtRotation.ButtonDistanceTop = -3
        Me.txtRotation.ButtonHeight = 26
        Me.txtRotation.ButtonTag = ""
        Me.txtRotation.ButtonText = "Durchsuchen ..."
        Me.txtRotation.ButtonToolTipText = ""
        Me.txtRotation.ButtonWidth = 100
        Me.txtRotation.DefaultNumericValue = 0.0R
        Me.txtRotation.DialogDescription = "Ordner wählen"
        Me.txtRotation.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRotation.DialogTag = ""
        Me.txtRotation.DialogTitle = "Datei wählen"
        Me.txtRotation.ErrorHandlerTag = "300"
        Me.txtRotation.ErrorTag = ""
        Me.txtRotation.ErrorText = "Ungültiger Wert!"
        Me.txtRotation.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtRotation.InvalidChar = ""
        Me.txtRotation.InvalidCharTag = ""
        Me.txtRotation.Location = New System.Drawing.Point(78, 19)
        Me.txtRotation.MaxValue = Nothing
        Me.txtRotation.MinValue = Nothing
        Me.txtRotation.Name = "txtRotation"
        Me.txtRotation.ShowButton = False
        Me.txtRotation.ShowDialog = True
        Me.txtRotation.Size = New System.Drawing.Size(89, 20)
        Me.txtRotation.TabIndex = 0
        Me.txtRotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRotation.TotalWidth = 192
        '
        'grbScale
        '
        Me.grbScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbScale.Controls.Add(Me.lblScaleZ)
        Me.grbScale.Controls.Add(Me.lblScaleY)
        Me.grbScale.Controls.Add(Me.lblScaleX)
        Me.grbScale.Controls.Add(Me.txtScaleZ)
        Me.grbScale.Controls.Add(Me.txtScaleX)
        Me.grbScale.Controls.Add(Me.txtScaleY)
        Me.grbScale.Controls.Add(Me.chkScale)
        Me.grbScale.Enabled = False
        Me.grbScale.Location = New System.Drawing.Point(282, 208)
        Me.grbScale.Name = "grbScale"
        Me.grbScale.Size = New System.Drawing.Size(185, 124)
        Me.grbScale.TabIndex = 188
        Me.grbScale.TabStop = False
        Me.grbScale.Text = "Skalierung"
        '
        'lblScaleZ
        '
        Me.lblScaleZ.AutoSize = True
        Me.lblScaleZ.Location = New System.Drawing.Point(49, 95)
        Me.lblScaleZ.Name = "lblScaleZ"
        Me.lblScaleZ.Size = New System.Drawing.Size(17, 13)
        Me.lblScaleZ.TabIndex = 9
        Me.lblScaleZ.Text = "Z:"
        '
        'lblScaleY
        '
        Me.lblScaleY.AutoSize = True
        Me.lblScaleY.Location = New System.Drawing.Point(49, 72)
        Me.lblScaleY.Name = "lblScaleY"
        Me.lblScaleY.Size = New System.Drawing.Size(17, 13)
        Me.lblScaleY.TabIndex = 8
        Me.lblScaleY.Text = "Y:"
        '
        'lblScaleX
        '
        Me.lblScaleX.AutoSize = True
        Me.lblScaleX.Location = New System.Drawing.Point(49, 49)
        Me.lblScaleX.Name = "lblScaleX"
        Me.lblScaleX.Size = New System.Drawing.Size(17, 13)
        Me.lblScaleX.TabIndex = 7
        Me.lblScaleX.Text = "X:"
        '
        'txtScaleZ
        '
        Me.txtScaleZ.AllowedBlank = False
        Me.txtScaleZ.AllowedNull = False
        Me.txtScaleZ.AutoTextAlign = False
        Me.txtScaleZ.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtScaleZ.ButtonDistanceLeft = 3
        Me.txtScaleZ.ButtonDistanceTop = -3
        Me.txtScaleZ.ButtonHeight = 26
        Me.txtScaleZ.ButtonTag = ""
        Me.txtScaleZ.ButtonText = "Durchsuchen ..."
        Me.txtScaleZ.ButtonToolTipText = ""
        Me.txtScaleZ.ButtonWidth = 100
        Me.txtScaleZ.DefaultNumericValue = 0.0R
        Me.txtScaleZ.DialogDescription = "Ordner wählen"
        Me.txtScaleZ.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtScaleZ.DialogTag = ""
        Me.txtScaleZ.DialogTitle = "Datei wählen"
        Me.txtScaleZ.ErrorHandlerTag = "300"
        Me.txtScaleZ.ErrorTag = ""
        Me.txtScaleZ.ErrorText = "Ungültiger Wert!"
        Me.txtScaleZ.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtScaleZ.InvalidChar = ""
        Me.txtScaleZ.InvalidCharTag = ""
        Me.txtScaleZ.Location = New System.Drawing.Point(78, 92)
        Me.txtScaleZ.MaxValue = Nothing
        Me.txtScaleZ.MinValue = CType(0!, Long)
        Me.txtScaleZ.Name = "txtScaleZ"
        Me.txtScaleZ.ShowButton = False
        Me.txtScaleZ.ShowDialog = True
        Me.txtScaleZ.Size = New System.Drawing.Size(89, 20)
        Me.txtScaleZ.TabIndex = 6
        Me.txtScaleZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtScaleZ.TotalWidth = 192
        '
        'txtScaleX
        '
        Me.txtScaleX.AllowedBlank = False
        Me.txtScaleX.AllowedNull = False
        Me.txtScaleX.AutoTextAlign = False
        Me.txtScaleX.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtScaleX.ButtonDistanceLeft = 3
        Me.txtScaleX.ButtonDistanceTop = -3
        Me.txtScaleX.ButtonHeight = 26
        Me.txtScaleX.ButtonTag = ""
        Me.txtScaleX.ButtonText = "Durchsuchen ..."
        Me.txtScaleX.ButtonToolTipText = ""
        Me.txtScaleX.ButtonWidth = 100
        Me.txtScaleX.DefaultNumericValue = 0.0R
        Me.txtScaleX.DialogDescription = "Ordner wählen"
        Me.txtScaleX.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtScaleX.DialogTag = ""
        Me.txtScaleX.DialogTitle = "Datei wählen"
        Me.txtScaleX.ErrorHandlerTag = "300"
        Me.txtScaleX.ErrorTag = ""
        Me.txtScaleX.ErrorText = "Ungültiger Wert!"
        Me.txtScaleX.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtScaleX.InvalidChar = ""
        Me.txtScaleX.InvalidCharTag = ""
        Me.txtScaleX.Location = New System.Drawing.Point(78, 46)
        Me.txtScaleX.MaxValue = Nothing
        Me.txtScaleX.MinValue = CType(0!, Long)
        Me.txtScaleX.Name = "txtScaleX"
        Me.txtScaleX.ShowButton = False
        Me.txtScaleX.ShowDialog = True
        Me.txtScaleX.Size = New System.Drawing.Size(89, 20)
        Me.txtScaleX.TabIndex = 5
        Me.txtScaleX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtScaleX.TotalWidth = 192
        '
        'txtScaleY
        '
        Me.txtScaleY.AllowedBlank = False
        Me.txtScaleY.AllowedNull = False
        Me.txtScaleY.AutoTextAlign = False
        Me.txtScaleY.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtScaleY.ButtonDistanceLeft = 3
        Me.txtScaleY.ButtonDistanceTop = -3
        Me.txtScaleY.ButtonHeight = 26
        Me.txtScaleY.ButtonTag = ""
        Me.txtScaleY.ButtonText = "Durchsuchen ..."
        Me.txtScaleY.ButtonToolTipText = ""
        Me.txtScaleY.ButtonWidth = 100
        Me.txtScaleY.DefaultNumericValue = 0.0R
        Me.txtScaleY.DialogDescription = "Ordner wählen"
        Me.txtScaleY.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtScaleY.DialogTag = ""
        Me.txtScaleY.DialogTitle = "Datei wählen"
        Me.txtScaleY.ErrorHandlerTag = "300"
        Me.txtScaleY.ErrorTag = ""
        Me.txtScaleY.ErrorText = "Ungültiger Wert!"
        Me.txtScaleY.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtScaleY.InvalidChar = ""
        Me.txtScaleY.InvalidCharTag = ""
        Me.txtScaleY.Location = New System.Drawing.Point(78, 69)
        Me.txtScaleY.MaxValue = Nothing
        Me.txtScaleY.MinValue = CType(0!, Long)
        Me.txtScaleY.Name = "txtScaleY"
        Me.txtScaleY.ShowButton = False
        Me.txtScaleY.ShowDialog = True
        Me.txtScaleY.Size = New System.Drawing.Size(89, 20)
        Me.txtScaleY.TabIndex = 4
        Me.txtScaleY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtScaleY.TotalWidth = 192
        '
        'chkScale
        '
        Me.chkScale.AutoSize = True
        Me.chkScale.Location = New System.Drawing.Point(24, 19)
        Me.chkScale.Name = "chkScale"
        Me.chkScale.Size = New System.Drawing.Size(133, 17)
        Me.chkScale.TabIndex = 1
        Me.chkScale.Text = "Einheitliche Skalierung"
        Me.chkScale.UseVisualStyleBackColor = True
        '
        'grbInsert
        '
        Me.grbInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbInsert.Controls.Add(Me.lblInsertZ)
        Me.grbInsert.Controls.Add(Me.lblInsertY)
        Me.grbInsert.Controls.Add(Me.lblInsertX)
        Me.grbInsert.Controls.Add(Me.txtInsertZ)
        Me.grbInsert.Controls.Add(Me.txtInsertX)
        Me.grbInsert.Controls.Add(Me.txtInsertY)
        Me.grbInsert.Location = New System.Drawing.Point(282, 105)
        Me.grbInsert.Name = "grbInsert"
        Me.grbInsert.Size = New System.Drawing.Size(185, 98)
        Me.grbInsert.TabIndex = 187
        Me.grbInsert.TabStop = False
        Me.grbInsert.Text = "Einfügepunkt"
        '
        'lblInsertZ
        '
        Me.lblInsertZ.AutoSize = True
        Me.lblInsertZ.Location = New System.Drawing.Point(49, 69)
        Me.lblInsertZ.Name = "lblInsertZ"
        Me.lblInsertZ.Size = New System.Drawing.Size(17, 13)
        Me.lblInsertZ.TabIndex = 4
        Me.lblInsertZ.Text = "Z:"
        '
        'lblInsertY
        '
        Me.lblInsertY.AutoSize = True
        Me.lblInsertY.Location = New System.Drawing.Point(49, 46)
        Me.lblInsertY.Name = "lblInsertY"
        Me.lblInsertY.Size = New System.Drawing.Size(17, 13)
        Me.lblInsertY.TabIndex = 4
        Me.lblInsertY.Text = "Y:"
        '
        'lblInsertX
        '
        Me.lblInsertX.AutoSize = True
        Me.lblInsertX.Location = New System.Drawing.Point(49, 23)
        Me.lblInsertX.Name = "lblInsertX"
        Me.lblInsertX.Size = New System.Drawing.Size(17, 13)
        Me.lblInsertX.TabIndex = 4
        Me.lblInsertX.Text = "X:"
        '
        'txtInsertZ
        '
        Me.txtInsertZ.AllowedBlank = False
        Me.txtInsertZ.AllowedNull = True
        Me.txtInsertZ.AutoTextAlign = False
        Me.txtInsertZ.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtInsertZ.ButtonDistanceLeft = 3
        Me.txtInsertZ.ButtonDistanceTop = -3
        Me.txtInsertZ.ButtonHeight = 26
        Me.txtInsertZ.ButtonTag = ""
        Me.txtInsertZ.ButtonText = "Durchsuchen ..."
        Me.txtInsertZ.ButtonToolTipText = ""
        Me.txtInsertZ.ButtonWidth = 100
        Me.txtInsertZ.DefaultNumericValue = 0.0R
        Me.txtInsertZ.DialogDescription = "Ordner wählen"
        Me.txtInsertZ.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtInsertZ.DialogTag = ""
        Me.txtInsertZ.DialogTitle = "Datei wählen"
        Me.txtInsertZ.ErrorHandlerTag = "300"
        Me.txtInsertZ.ErrorTag = ""
        Me.txtInsertZ.ErrorText = "Ungültiger Wert!"
        Me.txtInsertZ.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtInsertZ.InvalidChar = ""
        Me.txtInsertZ.InvalidCharTag = ""
        Me.txtInsertZ.Location = New System.Drawing.Point(78, 66)
        Me.txtInsertZ.MaxValue = Nothing
        Me.txtInsertZ.MinValue = Nothing
        Me.txtInsertZ.Name = "txtInsertZ"
        Me.txtInsertZ.ShowButton = False
        Me.txtInsertZ.ShowDialog = True
        Me.txtInsertZ.Size = New System.Drawing.Size(89, 20)
        Me.txtInsertZ.TabIndex = 3
        Me.txtInsertZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInsertZ.TotalWidth = 192
        '
        'txtInsertX
        '
        Me.txtInsertX.AllowedBlank = False
        Me.txtInsertX.AllowedNull = True
        Me.txtInsertX.AutoTextAlign = False
        Me.txtInsertX.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtInsertX.ButtonDistanceLeft = 3
        Me.txtInsertX.ButtonDistanceTop = -3
        Me.txtInsertX.ButtonHeight = 26
        Me.txtInsertX.ButtonTag = ""
        Me.txtInsertX.ButtonText = "Durchsuchen ..."
        Me.txtInsertX.ButtonToolTipText = ""
        Me.txtInsertX.ButtonWidth = 100
        Me.txtInsertX.DefaultNumericValue = 0.0R
        Me.txtInsertX.DialogDescription = "Ordner wählen"
        Me.txtInsertX.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtInsertX.DialogTag = ""
        Me.txtInsertX.DialogTitle = "Datei wählen"
        Me.txtInsertX.ErrorHandlerTag = "300"
        Me.txtInsertX.ErrorTag = ""
        Me.txtInsertX.ErrorText = "Ungültiger Wert!"
        Me.txtInsertX.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtInsertX.InvalidChar = ""
        Me.txtInsertX.InvalidCharTag = ""
        Me.txtInsertX.Location = New System.Drawing.Point(78, 20)
        Me.txtInsertX.MaxValue = Nothing
        Me.txtInsertX.MinValue = Nothing
        Me.txtInsertX.Name = "txtInsertX"
        Me.txtInsertX.ShowButton = False
        Me.txtInsertX.ShowDialog = True
        Me.txtInsertX.Size = New System.Drawing.Size(89, 20)
        Me.txtInsertX.TabIndex = 2
        Me.txtInsertX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInsertX.TotalWidth = 192
        '
        'txtInsertY
        '
        Me.txtInsertY.AllowedBlank = False
        Me.txtInsertY.AllowedNull = True
        Me.txtInsertY.AutoTextAlign = False
        Me.txtInsertY.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtInsertY.ButtonDistanceLeft = 3
        Me.txtInsertY.ButtonDistanceTop = -3
        Me.txtInsertY.ButtonHeight = 26
        Me.txtInsertY.ButtonTag = ""
        Me.txtInsertY.ButtonText = "Durchsuchen ..."
        Me.txtInsertY.ButtonToolTipText = ""
        Me.txtInsertY.ButtonWidth = 100
        Me.txtInsertY.DefaultNumericValue = 0.0R
        Me.txtInsertY.DialogDescription = "Ordner wählen"
        Me.txtInsertY.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtInsertY.DialogTag = ""
        Me.txtInsertY.DialogTitle = "Datei wählen"
        Me.txtInsertY.ErrorHandlerTag = "300"
        Me.txtInsertY.ErrorTag = ""
        Me.txtInsertY.ErrorText = "Ungültiger Wert!"
        Me.txtInsertY.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtInsertY.InvalidChar = ""
        Me.txtInsertY.InvalidCharTag = ""
        Me.txtInsertY.Location = New System.Drawing.Point(78, 43)
        Me.txtInsertY.MaxValue = Nothing
        Me.txtInsertY.MinValue = Nothing
        Me.txtInsertY.Name = "txtInsertY"
        Me.txtInsertY.ShowButton = False
        Me.txtInsertY.ShowDialog = True
        Me.txtInsertY.Size = New System.Drawing.Size(89, 20)
        Me.txtInsertY.TabIndex = 1
        Me.txtInsertY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInsertY.TotalWidth = 192
        '
        'cmdOpen
        '
        Me.cmdOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.Enabled = False
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.Location = New System.Drawing.Point(487, 121)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpen.Size = New System.Drawing.Size(112, 25)
        Me.cmdOpen.TabIndex = 20
        Me.cmdOpen.Tag = "5108"
        Me.cmdOpen.Text = "&Datei öffnen"
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "FolderClose")
        Me.imgList.Images.SetKeyName(1, "FolderOpen")
        Me.imgList.Images.SetKeyName(2, "SelectItem.png")
        Me.imgList.Images.SetKeyName(3, "T2")
        Me.imgList.Images.SetKeyName(4, "T4")
        Me.imgList.Images.SetKeyName(5, "T7")
        Me.imgList.Images.SetKeyName(6, "T8")
        '
        'lblBlocks
        '
        Me.lblBlocks.AutoSize = True
        Me.lblBlocks.Location = New System.Drawing.Point(10, 14)
        Me.lblBlocks.Name = "lblBlocks"
        Me.lblBlocks.Size = New System.Drawing.Size(43, 13)
        Me.lblBlocks.TabIndex = 190
        Me.lblBlocks.Text = "Blöcke:"
        '
        'lblType
        '
        Me.lblType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(282, 14)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(66, 13)
        Me.lblType.TabIndex = 192
        Me.lblType.Text = "Vorlagentyp:"
        '
        'lblFile
        '
        Me.lblFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(282, 60)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(60, 13)
        Me.lblFile.TabIndex = 194
        Me.lblFile.Text = "Blockdatei:"
        '
        'spcBlocks
        '
        Me.spcBlocks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcBlocks.Location = New System.Drawing.Point(13, 31)
        Me.spcBlocks.Name = "spcBlocks"
        Me.spcBlocks.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcBlocks.Panel1
        '
        Me.spcBlocks.Panel1.Controls.Add(Me.trvBlocks)
        '
        'spcBlocks.Panel2
        '
        Me.spcBlocks.Panel2.Controls.Add(Me.picBlock)
        Me.spcBlocks.Size = New System.Drawing.Size(251, 361)
        Me.spcBlocks.SplitterDistance = 245
        Me.spcBlocks.TabIndex = 195
        '
        'trvBlocks
        '
        Me.trvBlocks.ContextMenuStrip = Me.ctxBibliothek
        Me.trvBlocks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvBlocks.HideSelection = False
        Me.trvBlocks.ImageIndex = 1
        Me.trvBlocks.ImageList = Me.imgList
        Me.trvBlocks.Location = New System.Drawing.Point(0, 0)
        Me.trvBlocks.Name = "trvBlocks"
        Me.trvBlocks.SelectedImageIndex = 2
        Me.trvBlocks.ShowNodeToolTips = True
        Me.trvBlocks.Size = New System.Drawing.Size(251, 245)
        Me.trvBlocks.TabIndex = 185
        '
        'ctxBibliothek
        '
        Me.ctxBibliothek.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdd, Me.mnuRename, Me.mnuDelete})
        Me.ctxBibliothek.Name = "ctxBibliothek"
        Me.ctxBibliothek.ShowImageMargin = False
        Me.ctxBibliothek.Size = New System.Drawing.Size(157, 70)
        '
        'mnuAdd
        '
        Me.mnuAdd.Name = "mnuAdd"
        Me.mnuAdd.Size = New System.Drawing.Size(156, 22)
        Me.mnuAdd.Text = "ToolStripMenuItem1"
        '
        'mnuRename
        '
        Me.mnuRename.Name = "mnuRename"
        Me.mnuRename.Size = New System.Drawing.Size(156, 22)
        Me.mnuRename.Text = "ToolStripMenuItem2"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(156, 22)
        Me.mnuDelete.Text = "ToolStripMenuItem3"
        '
        'picBlock
        '
        Me.picBlock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBlock.Location = New System.Drawing.Point(0, 0)
        Me.picBlock.Name = "picBlock"
        Me.picBlock.Size = New System.Drawing.Size(251, 112)
        Me.picBlock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBlock.TabIndex = 0
        Me.picBlock.TabStop = False
        '
        'lblFolder
        '
        Me.lblFolder.AutoSize = True
        Me.lblFolder.ForeColor = System.Drawing.Color.DarkRed
        Me.lblFolder.Location = New System.Drawing.Point(515, 263)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(65, 13)
        Me.lblFolder.TabIndex = 197
        Me.lblFolder.Tag = "5100"
        Me.lblFolder.Text = "lblFolderRes"
        Me.lblFolder.Visible = False
        '
        'lblStempel
        '
        Me.lblStempel.AutoSize = True
        Me.lblStempel.ForeColor = System.Drawing.Color.DarkRed
        Me.lblStempel.Location = New System.Drawing.Point(515, 279)
        Me.lblStempel.Name = "lblStempel"
        Me.lblStempel.Size = New System.Drawing.Size(55, 13)
        Me.lblStempel.TabIndex = 197
        Me.lblStempel.Tag = "5112"
        Me.lblStempel.Text = "lblStempel"
        Me.lblStempel.Visible = False
        '
        'lblNord
        '
        Me.lblNord.AutoSize = True
        Me.lblNord.ForeColor = System.Drawing.Color.DarkRed
        Me.lblNord.Location = New System.Drawing.Point(515, 292)
        Me.lblNord.Name = "lblNord"
        Me.lblNord.Size = New System.Drawing.Size(40, 13)
        Me.lblNord.TabIndex = 197
        Me.lblNord.Tag = "5114"
        Me.lblNord.Text = "lblNord"
        Me.lblNord.Visible = False
        '
        'lblLegende
        '
        Me.lblLegende.AutoSize = True
        Me.lblLegende.ForeColor = System.Drawing.Color.DarkRed
        Me.lblLegende.Location = New System.Drawing.Point(515, 311)
        Me.lblLegende.Name = "lblLegende"
        Me.lblLegende.Size = New System.Drawing.Size(59, 13)
        Me.lblLegende.TabIndex = 197
        Me.lblLegende.Tag = "5117"
        Me.lblLegende.Text = "lblLegende"
        Me.lblLegende.Visible = False
        '
        'txtFolder
        '
        Me.txtFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFolder.BackColor = System.Drawing.SystemColors.Control
        Me.txtFolder.Location = New System.Drawing.Point(13, 396)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.ReadOnly = True
        Me.txtFolder.Size = New System.Drawing.Size(455, 20)
        Me.txtFolder.TabIndex = 198
        '
        'cmdFolder
        '
        Me.cmdFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFolder.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFolder.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFolder.Enabled = False
        Me.cmdFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFolder.Location = New System.Drawing.Point(487, 121)
        Me.cmdFolder.Name = "cmdFolder"
        Me.cmdFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFolder.Size = New System.Drawing.Size(112, 25)
        Me.cmdFolder.TabIndex = 20
        Me.cmdFolder.Tag = "5109"
        Me.cmdFolder.Text = "&Ordner öffnen"
        Me.cmdFolder.UseVisualStyleBackColor = False
        '
        'cmdRename
        '
        Me.cmdRename.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRename.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRename.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRename.Enabled = False
        Me.cmdRename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRename.Location = New System.Drawing.Point(487, 58)
        Me.cmdRename.Name = "cmdRename"
        Me.cmdRename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRename.Size = New System.Drawing.Size(112, 25)
        Me.cmdRename.TabIndex = 20
        Me.cmdRename.Tag = "5106"
        Me.cmdRename.Text = "&Umbenennen"
        Me.cmdRename.UseVisualStyleBackColor = False
        '
        'cmdPreview
        '
        Me.cmdPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPreview.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPreview.Enabled = False
        Me.cmdPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPreview.Location = New System.Drawing.Point(487, 156)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPreview.Size = New System.Drawing.Size(112, 25)
        Me.cmdPreview.TabIndex = 20
        Me.cmdPreview.Tag = "5110"
        Me.cmdPreview.Text = "&Vorschau erzeugen"
        Me.cmdPreview.UseVisualStyleBackColor = False
        '
        'cmdSelect
        '
        Me.cmdSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelect.Location = New System.Drawing.Point(487, 121)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelect.Size = New System.Drawing.Size(112, 25)
        Me.cmdSelect.TabIndex = 20
        Me.cmdSelect.Tag = "5111"
        Me.cmdSelect.Text = "&Datei wählen"
        Me.cmdSelect.UseVisualStyleBackColor = False
        Me.cmdSelect.Visible = False
        '
        'openFileDlg
        '
        Me.openFileDlg.FileName = "*.dwg"
        '
        'lblDrawing
        '
        Me.lblDrawing.AutoSize = True
        Me.lblDrawing.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDrawing.Location = New System.Drawing.Point(515, 324)
        Me.lblDrawing.Name = "lblDrawing"
        Me.lblDrawing.Size = New System.Drawing.Size(40, 13)
        Me.lblDrawing.TabIndex = 197
        Me.lblDrawing.Tag = "5118"
        Me.lblDrawing.Text = "(*.dwg)"
        Me.lblDrawing.Visible = False
        '
        'lblDrawing1
        '
        Me.lblDrawing1.AutoSize = True
        Me.lblDrawing1.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDrawing1.Location = New System.Drawing.Point(514, 337)
        Me.lblDrawing1.Name = "lblDrawing1"
        Me.lblDrawing1.Size = New System.Drawing.Size(46, 13)
        Me.lblDrawing1.TabIndex = 197
        Me.lblDrawing1.Tag = "5119"
        Me.lblDrawing1.Text = "Drawing"
        Me.lblDrawing1.Visible = False
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.Location = New System.Drawing.Point(574, 394)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(25, 25)
        Me.cmdFind.TabIndex = 201
        Me.cmdFind.Tag = "5171"
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(486, 379)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 194
        Me.Label1.Tag = "5170"
        Me.Label1.Text = "Suche:"
        '
        'cmdDatabase
        '
        Me.cmdDatabase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDatabase.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDatabase.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDatabase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDatabase.Location = New System.Drawing.Point(487, 191)
        Me.cmdDatabase.Name = "cmdDatabase"
        Me.cmdDatabase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDatabase.Size = New System.Drawing.Size(112, 25)
        Me.cmdDatabase.TabIndex = 20
        Me.cmdDatabase.Tag = "5120"
        Me.cmdDatabase.Text = "Datenbank"
        Me.cmdDatabase.UseVisualStyleBackColor = False
        Me.cmdDatabase.Visible = False
        '
        'lblVorlage
        '
        Me.lblVorlage.AutoSize = True
        Me.lblVorlage.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVorlage.Location = New System.Drawing.Point(514, 355)
        Me.lblVorlage.Name = "lblVorlage"
        Me.lblVorlage.Size = New System.Drawing.Size(43, 13)
        Me.lblVorlage.TabIndex = 197
        Me.lblVorlage.Tag = "5113"
        Me.lblVorlage.Text = "Vorlage"
        Me.lblVorlage.Visible = False
        '
        'txtFind
        '
        Me.txtFind.AllowedBlank = True
        Me.txtFind.AllowedNull = True
        Me.txtFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFind.AutoTextAlign = True
        Me.txtFind.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFind.ButtonDistanceLeft = 3
        Me.txtFind.ButtonDistanceTop = -3
        Me.txtFind.ButtonHeight = 26
        Me.txtFind.ButtonTag = ""
        Me.txtFind.ButtonText = "Durchsuchen ..."
        Me.txtFind.ButtonToolTipText = ""
        Me.txtFind.ButtonWidth = 100
        Me.txtFind.DefaultNumericValue = 0.0R
        Me.txtFind.DialogDescription = "Ordner wählen"
        Me.txtFind.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFind.DialogTag = ""
        Me.txtFind.DialogTitle = "Datei wählen"
        Me.txtFind.ErrorHandlerTag = "300"
        Me.txtFind.ErrorTag = ""
        Me.txtFind.ErrorText = "Ungültiger Wert!"
        Me.txtFind.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtFind.InvalidChar = ""
        Me.txtFind.InvalidCharTag = ""
        Me.txtFind.Location = New System.Drawing.Point(487, 396)
        Me.txtFind.MaxValue = Nothing
        Me.txtFind.MinValue = Nothing
        Me.txtFind.Name = "txtFind"
        Me.txtFind.ShowButton = False
        Me.txtFind.ShowDialog = True
        Me.txtFind.Size = New System.Drawing.Size(87, 20)
        Me.txtFind.TabIndex = 200
        Me.txtFind.TotalWidth = 190
        '
        'txtType
        '
        Me.txtType.AllowedBlank = False
        Me.txtType.AllowedNull = True
        Me.txtType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtType.AutoTextAlign = True
        Me.txtType.BackColor = System.Drawing.SystemColors.Control
        Me.txtType.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtType.ButtonDistanceLeft = 3
        Me.txtType.ButtonDistanceTop = -3
        Me.txtType.ButtonHeight = 26
        Me.txtType.ButtonTag = ""
        Me.txtType.ButtonText = "Durchsuchen ..."
        Me.txtType.ButtonToolTipText = ""
        Me.txtType.ButtonWidth = 100
        Me.txtType.DefaultNumericValue = 0.0R
        Me.txtType.DialogDescription = "Ordner wählen"
        Me.txtType.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtType.DialogTag = ""
        Me.txtType.DialogTitle = "Datei wählen"
        Me.txtType.ErrorHandlerTag = "300"
        Me.txtType.ErrorTag = ""
        Me.txtType.ErrorText = "Ungültiger Wert!"
        Me.txtType.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtType.InvalidChar = ""
        Me.txtType.InvalidCharTag = ""
        Me.txtType.Location = New System.Drawing.Point(284, 31)
        Me.txtType.MaxValue = Nothing
        Me.txtType.MinValue = Nothing
        Me.txtType.Name = "txtType"
        Me.txtType.ReadOnly = True
        Me.txtType.ShowButton = False
        Me.txtType.ShowDialog = True
        Me.txtType.Size = New System.Drawing.Size(184, 20)
        Me.txtType.TabIndex = 199
        Me.txtType.TotalWidth = 287
        '
        'txtFile
        '
        Me.txtFile.AllowedBlank = False
        Me.txtFile.AllowedNull = True
        Me.txtFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFile.AutoTextAlign = True
        Me.txtFile.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFile.ButtonDistanceLeft = 3
        Me.txtFile.ButtonDistanceTop = -3
        Me.txtFile.ButtonHeight = 26
        Me.txtFile.ButtonTag = ""
        Me.txtFile.ButtonText = "Durchsuchen ..."
        Me.txtFile.ButtonToolTipText = ""
        Me.txtFile.ButtonWidth = 100
        Me.txtFile.DefaultNumericValue = 0.0R
        Me.txtFile.DialogDescription = "Ordner wählen"
        Me.txtFile.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFile.DialogTag = ""
        Me.txtFile.DialogTitle = "Datei wählen"
        Me.txtFile.ErrorHandlerTag = "300"
        Me.txtFile.ErrorTag = ""
        Me.txtFile.ErrorText = "Ungültiger Wert!"
        Me.txtFile.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtFile.InvalidChar = ""
        Me.txtFile.InvalidCharTag = ""
        Me.txtFile.Location = New System.Drawing.Point(283, 77)
        Me.txtFile.MaxValue = Nothing
        Me.txtFile.MinValue = Nothing
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.ShowButton = False
        Me.txtFile.ShowDialog = True
        Me.txtFile.Size = New System.Drawing.Size(184, 20)
        Me.txtFile.TabIndex = 193
        Me.txtFile.TotalWidth = 287
        '
        'cboType
        '
        Me.cboType.AllowedBlank = True
        Me.cboType.AllowedNull = True
        Me.cboType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboType.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboType.ButtonDistanceLeft = 3
        Me.cboType.ButtonDistanceTop = -3
        Me.cboType.ButtonHeight = 26
        Me.cboType.ButtonTag = ""
        Me.cboType.ButtonText = "Durchsuchen ..."
        Me.cboType.ButtonToolTipText = ""
        Me.cboType.ButtonWidth = 100
        Me.cboType.DataSourceTag = ""
        Me.cboType.DeleteKeyText = ""
        Me.cboType.DeleteKeyValue = Nothing
        Me.cboType.DeleteTextValue = False
        Me.cboType.DialogDescription = "Ordner wählen"
        Me.cboType.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboType.DialogTag = ""
        Me.cboType.DialogTitle = "Datei wählen"
        Me.cboType.FormattingEnabled = True
        Me.cboType.GenerateKeys = True
        Me.cboType.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboType.InvalidChar = ""
        Me.cboType.InvalidCharTag = ""
        Me.cboType.Location = New System.Drawing.Point(282, 31)
        Me.cboType.MaxValue = Nothing
        Me.cboType.MinValue = Nothing
        Me.cboType.Name = "cboType"
        Me.cboType.ShowButton = False
        Me.cboType.ShowDialog = True
        Me.cboType.Size = New System.Drawing.Size(185, 21)
        Me.cboType.TabIndex = 191
        Me.cboType.TotalWidth = 288
        Me.cboType.Visible = False
        '
        'frmBibliothek
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 458)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.txtFind)
        Me.Controls.Add(Me.txtType)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.lblDrawing1)
        Me.Controls.Add(Me.lblDrawing)
        Me.Controls.Add(Me.lblLegende)
        Me.Controls.Add(Me.lblNord)
        Me.Controls.Add(Me.lblVorlage)
        Me.Controls.Add(Me.lblStempel)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.spcBlocks)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.lblBlocks)
        Me.Controls.Add(Me.grpRotation)
        Me.Controls.Add(Me.grbScale)
        Me.Controls.Add(Me.grbInsert)
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.cmdDatabase)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdFolder)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdRename)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 496)
        Me.Name = "frmBibliothek"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Block-Bibliothek verwalten"
        Me.grpRotation.ResumeLayout(False)
        Me.grpRotation.PerformLayout()
        Me.grbScale.ResumeLayout(False)
        Me.grbScale.PerformLayout()
        Me.grbInsert.ResumeLayout(False)
        Me.grbInsert.PerformLayout()
        Me.spcBlocks.Panel1.ResumeLayout(False)
        Me.spcBlocks.Panel2.ResumeLayout(False)
        CType(Me.spcBlocks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcBlocks.ResumeLayout(False)
        Me.ctxBibliothek.ResumeLayout(False)
        CType(Me.picBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdSpeichern As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents grpRotation As System.Windows.Forms.GroupBox
    Friend WithEvents lblRotation As System.Windows.Forms.Label
    Friend WithEvents txtRotation As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents grbScale As System.Windows.Forms.GroupBox
    Friend WithEvents chkScale As System.Windows.Forms.CheckBox
    Friend WithEvents grbInsert As System.Windows.Forms.GroupBox
    Friend WithEvents lblBlocks As System.Windows.Forms.Label
    Friend WithEvents cboType As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents txtScaleZ As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtScaleX As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtScaleY As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtInsertZ As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtInsertX As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtInsertY As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtFile As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents spcBlocks As System.Windows.Forms.SplitContainer
    Friend WithEvents trvBlocks As System.Windows.Forms.TreeView
    Friend WithEvents picBlock As System.Windows.Forms.PictureBox
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents lblStempel As System.Windows.Forms.Label
    Friend WithEvents lblNord As System.Windows.Forms.Label
    Friend WithEvents lblLegende As System.Windows.Forms.Label
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblScaleZ As System.Windows.Forms.Label
    Friend WithEvents lblScaleY As System.Windows.Forms.Label
    Friend WithEvents lblScaleX As System.Windows.Forms.Label
    Friend WithEvents lblInsertZ As System.Windows.Forms.Label
    Friend WithEvents lblInsertY As System.Windows.Forms.Label
    Friend WithEvents lblInsertX As System.Windows.Forms.Label
    Friend WithEvents txtType As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents cmdFolder As System.Windows.Forms.Button
    Public WithEvents cmdRename As System.Windows.Forms.Button
    Public WithEvents cmdPreview As System.Windows.Forms.Button
    Public WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents openFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblDrawing As System.Windows.Forms.Label
    Friend WithEvents lblDrawing1 As System.Windows.Forms.Label
    Friend WithEvents txtFind As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdDatabase As System.Windows.Forms.Button
    Friend WithEvents ctxBibliothek As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblVorlage As System.Windows.Forms.Label
End Class
