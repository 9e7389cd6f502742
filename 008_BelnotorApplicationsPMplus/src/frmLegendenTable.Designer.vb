Imports Belnotor.Applications.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegendenTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenTable))
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lblLayer = New System.Windows.Forms.Label()
        Me.lblDesignation = New System.Windows.Forms.Label()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.cmdAddDataCol = New System.Windows.Forms.Button()
        Me.cmdDelDataCol = New System.Windows.Forms.Button()
        Me.lsbColumns = New System.Windows.Forms.ListBox()
        Me.lblColumns = New System.Windows.Forms.Label()
        Me.timCtl = New System.Windows.Forms.Timer(Me.components)
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.cmdDown = New System.Windows.Forms.Button()
        Me.cmdDelContext = New System.Windows.Forms.Button()
        Me.cmdRename = New System.Windows.Forms.Button()
        Me.tabRows = New System.Windows.Forms.TabControl()
        Me.tabCommon = New System.Windows.Forms.TabPage()
        Me.grpRowtypes = New System.Windows.Forms.GroupBox()
        Me.chkHeadline = New System.Windows.Forms.CheckBox()
        Me.txtRowHeightHl = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.chkDatalines = New System.Windows.Forms.CheckBox()
        Me.txtRowHeightDl = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblRowHeightHl = New System.Windows.Forms.Label()
        Me.txtRowCount = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblRowHeightDl = New System.Windows.Forms.Label()
        Me.lblRowCount = New System.Windows.Forms.Label()
        Me.chkHeadertexts = New System.Windows.Forms.CheckBox()
        Me.txtRowHeightHt = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblRowHeightHt = New System.Windows.Forms.Label()
        Me.grpTable = New System.Windows.Forms.GroupBox()
        Me.cboLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtWidth = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboColor = New Belnotor.Applications.Controls.ExtendedColorComboBox()
        Me.txtHeight = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.grpTitle = New System.Windows.Forms.GroupBox()
        Me.txtTitle = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTitleHeight = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboTitleColor = New Belnotor.Applications.Controls.ExtendedColorComboBox()
        Me.cboTitleStyle = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblTitleAlig = New System.Windows.Forms.Label()
        Me.lblTitleStyle = New System.Windows.Forms.Label()
        Me.lblTitleHeight = New System.Windows.Forms.Label()
        Me.lblTitleColor = New System.Windows.Forms.Label()
        Me.cboTitleAlig = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.tabHeaderlines = New System.Windows.Forms.TabPage()
        Me.grpDatalines = New System.Windows.Forms.GroupBox()
        Me.cboDataType = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblDataType = New System.Windows.Forms.Label()
        Me.lblDataAlig = New System.Windows.Forms.Label()
        Me.cboDataStyle = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtDataHeight = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboDataAlig = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblDataHeight = New System.Windows.Forms.Label()
        Me.lblDataStyle = New System.Windows.Forms.Label()
        Me.lblDataColor = New System.Windows.Forms.Label()
        Me.cboDataColor = New Belnotor.Applications.Controls.ExtendedColorComboBox()
        Me.grpHeader = New System.Windows.Forms.GroupBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.cboTextAlig = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboTextColor = New Belnotor.Applications.Controls.ExtendedColorComboBox()
        Me.lblTextAlig = New System.Windows.Forms.Label()
        Me.lblTextColor = New System.Windows.Forms.Label()
        Me.lblTextHeight = New System.Windows.Forms.Label()
        Me.txtTextHeight = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtText = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboTextStyle = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblTextStyle = New System.Windows.Forms.Label()
        Me.txtColWidth = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblColWidth = New System.Windows.Forms.Label()
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        Me.cboDesignation = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdLocation = New System.Windows.Forms.Button()
        Me.tabRows.SuspendLayout()
        Me.tabCommon.SuspendLayout()
        Me.grpRowtypes.SuspendLayout()
        Me.grpTable.SuspendLayout()
        Me.grpTitle.SuspendLayout()
        Me.tabHeaderlines.SuspendLayout()
        Me.grpDatalines.SuspendLayout()
        Me.grpHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(583, 69)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 39
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(583, 9)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 38
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblColor
        '
        Me.lblColor.Location = New System.Drawing.Point(169, 62)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(150, 14)
        Me.lblColor.TabIndex = 46
        Me.lblColor.Tag = "2831"
        Me.lblColor.Text = "Farbe:"
        '
        'lblLayer
        '
        Me.lblLayer.Location = New System.Drawing.Point(11, 19)
        Me.lblLayer.Name = "lblLayer"
        Me.lblLayer.Size = New System.Drawing.Size(150, 14)
        Me.lblLayer.TabIndex = 47
        Me.lblLayer.Tag = "2828"
        Me.lblLayer.Text = "Layer:"
        '
        'lblDesignation
        '
        Me.lblDesignation.Location = New System.Drawing.Point(10, 9)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.Size = New System.Drawing.Size(150, 14)
        Me.lblDesignation.TabIndex = 46
        Me.lblDesignation.Tag = "2814"
        Me.lblDesignation.Text = "Bezeichnung:"
        '
        'lblHeight
        '
        Me.lblHeight.Location = New System.Drawing.Point(89, 62)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(70, 14)
        Me.lblHeight.TabIndex = 50
        Me.lblHeight.Tag = "2830"
        Me.lblHeight.Text = "Höhe:"
        '
        'lblWidth
        '
        Me.lblWidth.Location = New System.Drawing.Point(9, 62)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(70, 14)
        Me.lblWidth.TabIndex = 51
        Me.lblWidth.Tag = "2829"
        Me.lblWidth.Text = "Breite:"
        '
        'cmdAddDataCol
        '
        Me.cmdAddDataCol.Location = New System.Drawing.Point(11, 190)
        Me.cmdAddDataCol.Name = "cmdAddDataCol"
        Me.cmdAddDataCol.Size = New System.Drawing.Size(74, 25)
        Me.cmdAddDataCol.TabIndex = 0
        Me.cmdAddDataCol.Tag = "2812"
        Me.cmdAddDataCol.Text = "Hinzfügen"
        Me.cmdAddDataCol.UseVisualStyleBackColor = True
        '
        'cmdDelDataCol
        '
        Me.cmdDelDataCol.Location = New System.Drawing.Point(88, 190)
        Me.cmdDelDataCol.Name = "cmdDelDataCol"
        Me.cmdDelDataCol.Size = New System.Drawing.Size(73, 25)
        Me.cmdDelDataCol.TabIndex = 55
        Me.cmdDelDataCol.Tag = "2813"
        Me.cmdDelDataCol.Text = "Entfernen"
        Me.cmdDelDataCol.UseVisualStyleBackColor = True
        '
        'lsbColumns
        '
        Me.lsbColumns.FormattingEnabled = True
        Me.lsbColumns.HorizontalScrollbar = True
        Me.lsbColumns.Location = New System.Drawing.Point(11, 25)
        Me.lsbColumns.Name = "lsbColumns"
        Me.lsbColumns.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lsbColumns.Size = New System.Drawing.Size(150, 160)
        Me.lsbColumns.TabIndex = 1
        '
        'lblColumns
        '
        Me.lblColumns.Location = New System.Drawing.Point(9, 8)
        Me.lblColumns.Name = "lblColumns"
        Me.lblColumns.Size = New System.Drawing.Size(150, 14)
        Me.lblColumns.TabIndex = 46
        Me.lblColumns.Tag = "2811"
        Me.lblColumns.Text = "Spalten:"
        '
        'timCtl
        '
        '
        'cmdUp
        '
        Me.cmdUp.Location = New System.Drawing.Point(167, 25)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(50, 25)
        Me.cmdUp.TabIndex = 67
        Me.cmdUp.Tag = "2881"
        Me.cmdUp.Text = "Vor"
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'cmdDown
        '
        Me.cmdDown.Location = New System.Drawing.Point(167, 54)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(50, 25)
        Me.cmdDown.TabIndex = 67
        Me.cmdDown.Tag = "2882"
        Me.cmdDown.Text = "Zurück"
        Me.cmdDown.UseVisualStyleBackColor = True
        '
        'cmdDelContext
        '
        Me.cmdDelContext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelContext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelContext.Enabled = False
        Me.cmdDelContext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelContext.Location = New System.Drawing.Point(255, 22)
        Me.cmdDelContext.Name = "cmdDelContext"
        Me.cmdDelContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelContext.Size = New System.Drawing.Size(81, 25)
        Me.cmdDelContext.TabIndex = 70
        Me.cmdDelContext.Tag = "2804"
        Me.cmdDelContext.Text = "Entfernen"
        Me.cmdDelContext.UseVisualStyleBackColor = False
        '
        'cmdRename
        '
        Me.cmdRename.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRename.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRename.Enabled = False
        Me.cmdRename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRename.Location = New System.Drawing.Point(342, 22)
        Me.cmdRename.Name = "cmdRename"
        Me.cmdRename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRename.Size = New System.Drawing.Size(81, 25)
        Me.cmdRename.TabIndex = 71
        Me.cmdRename.Tag = "2815"
        Me.cmdRename.Text = "Umbenennen"
        Me.cmdRename.UseVisualStyleBackColor = False
        '
        'tabRows
        '
        Me.tabRows.Controls.Add(Me.tabCommon)
        Me.tabRows.Controls.Add(Me.tabHeaderlines)
        Me.tabRows.Location = New System.Drawing.Point(11, 56)
        Me.tabRows.Name = "tabRows"
        Me.tabRows.SelectedIndex = 0
        Me.tabRows.Size = New System.Drawing.Size(566, 317)
        Me.tabRows.TabIndex = 81
        '
        'tabCommon
        '
        Me.tabCommon.Controls.Add(Me.grpRowtypes)
        Me.tabCommon.Controls.Add(Me.grpTable)
        Me.tabCommon.Controls.Add(Me.grpTitle)
        Me.tabCommon.Location = New System.Drawing.Point(4, 22)
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCommon.Size = New System.Drawing.Size(558, 291)
        Me.tabCommon.TabIndex = 3
        Me.tabCommon.Tag = "2817"
        Me.tabCommon.Text = "Allgemein"
        Me.tabCommon.UseVisualStyleBackColor = True
        '
        'grpRowtypes
        '
        Me.grpRowtypes.Controls.Add(Me.chkHeadline)
        Me.grpRowtypes.Controls.Add(Me.txtRowHeightHl)
        Me.grpRowtypes.Controls.Add(Me.chkDatalines)
        Me.grpRowtypes.Controls.Add(Me.txtRowHeightDl)
        Me.grpRowtypes.Controls.Add(Me.lblRowHeightHl)
        Me.grpRowtypes.Controls.Add(Me.txtRowCount)
        Me.grpRowtypes.Controls.Add(Me.lblRowHeightDl)
        Me.grpRowtypes.Controls.Add(Me.lblRowCount)
        Me.grpRowtypes.Controls.Add(Me.chkHeadertexts)
        Me.grpRowtypes.Controls.Add(Me.txtRowHeightHt)
        Me.grpRowtypes.Controls.Add(Me.lblRowHeightHt)
        Me.grpRowtypes.Location = New System.Drawing.Point(345, 8)
        Me.grpRowtypes.Name = "grpRowtypes"
        Me.grpRowtypes.Size = New System.Drawing.Size(200, 198)
        Me.grpRowtypes.TabIndex = 157
        Me.grpRowtypes.TabStop = False
        Me.grpRowtypes.Tag = "2821"
        Me.grpRowtypes.Text = "Zeilenauswahl"
        '
        'chkHeadline
        '
        Me.chkHeadline.Checked = True
        Me.chkHeadline.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHeadline.Location = New System.Drawing.Point(11, 37)
        Me.chkHeadline.Name = "chkHeadline"
        Me.chkHeadline.Size = New System.Drawing.Size(79, 20)
        Me.chkHeadline.TabIndex = 85
        Me.chkHeadline.Tag = "2823"
        Me.chkHeadline.Text = "Überschrift"
        Me.chkHeadline.UseVisualStyleBackColor = True
        '
        'txtRowHeightHl
        '
        Me.txtRowHeightHl.AllowedBlank = False
        Me.txtRowHeightHl.AllowedNull = True
        Me.txtRowHeightHl.AutoTextAlign = False
        Me.txtRowHeightHl.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRowHeightHl.ButtonDistanceLeft = 3
        Me.txtRowHeightHl.ButtonDistanceTop = -3
        Me.txtRowHeightHl.ButtonHeight = 26
        Me.txtRowHeightHl.ButtonTag = ""
        Me.txtRowHeightHl.ButtonText = "Durchsuchen ..."
        Me.txtRowHeightHl.ButtonToolTipText = ""
        Me.txtRowHeightHl.ButtonWidth = 100
        Me.txtRowHeightHl.DefaultNumericValue = 0.0R
        Me.txtRowHeightHl.DialogDescription = "Ordner wählen"
        Me.txtRowHeightHl.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRowHeightHl.DialogTag = ""
        Me.txtRowHeightHl.DialogTitle = "Datei wählen"
        Me.txtRowHeightHl.ErrorHandlerTag = "300"
        Me.txtRowHeightHl.ErrorTag = ""
        Me.txtRowHeightHl.ErrorText = "Ungültiger Wert!"
        Me.txtRowHeightHl.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtRowHeightHl.InvalidChar = ""
        Me.txtRowHeightHl.InvalidCharTag = ""
        Me.txtRowHeightHl.Location = New System.Drawing.Point(112, 36)
        Me.txtRowHeightHl.MaxValue = Nothing
        Me.txtRowHeightHl.MinValue = Nothing
        Me.txtRowHeightHl.Name = "txtRowHeightHl"
        Me.txtRowHeightHl.ShowButton = False
        Me.txtRowHeightHl.ShowDialog = True
        Me.txtRowHeightHl.Size = New System.Drawing.Size(74, 20)
        Me.txtRowHeightHl.TabIndex = 84
        Me.txtRowHeightHl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRowHeightHl.TotalWidth = 177
        '
        'chkDatalines
        '
        Me.chkDatalines.Checked = True
        Me.chkDatalines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDatalines.Location = New System.Drawing.Point(11, 123)
        Me.chkDatalines.Name = "chkDatalines"
        Me.chkDatalines.Size = New System.Drawing.Size(100, 20)
        Me.chkDatalines.TabIndex = 90
        Me.chkDatalines.Tag = "2825"
        Me.chkDatalines.Text = "Datenzeilen"
        Me.chkDatalines.UseVisualStyleBackColor = True
        '
        'txtRowHeightDl
        '
        Me.txtRowHeightDl.AllowedBlank = False
        Me.txtRowHeightDl.AllowedNull = True
        Me.txtRowHeightDl.AutoTextAlign = False
        Me.txtRowHeightDl.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRowHeightDl.ButtonDistanceLeft = 3
        Me.txtRowHeightDl.ButtonDistanceTop = -3
        Me.txtRowHeightDl.ButtonHeight = 26
        Me.txtRowHeightDl.ButtonTag = ""
        Me.txtRowHeightDl.ButtonText = "Durchsuchen ..."
        Me.txtRowHeightDl.ButtonToolTipText = ""
        Me.txtRowHeightDl.ButtonWidth = 100
        Me.txtRowHeightDl.DefaultNumericValue = 0.0R
        Me.txtRowHeightDl.DialogDescription = "Ordner wählen"
        Me.txtRowHeightDl.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRowHeightDl.DialogTag = ""
        Me.txtRowHeightDl.DialogTitle = "Datei wählen"
        Me.txtRowHeightDl.ErrorHandlerTag = "300"
        Me.txtRowHeightDl.ErrorTag = ""
        Me.txtRowHeightDl.ErrorText = "Ungültiger Wert!"
        Me.txtRowHeightDl.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtRowHeightDl.InvalidChar = ""
        Me.txtRowHeightDl.InvalidCharTag = ""
        Me.txtRowHeightDl.Location = New System.Drawing.Point(112, 122)
        Me.txtRowHeightDl.MaxValue = Nothing
        Me.txtRowHeightDl.MinValue = Nothing
        Me.txtRowHeightDl.Name = "txtRowHeightDl"
        Me.txtRowHeightDl.ShowButton = False
        Me.txtRowHeightDl.ShowDialog = True
        Me.txtRowHeightDl.Size = New System.Drawing.Size(74, 20)
        Me.txtRowHeightDl.TabIndex = 89
        Me.txtRowHeightDl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRowHeightDl.TotalWidth = 177
        '
        'lblRowHeightHl
        '
        Me.lblRowHeightHl.Location = New System.Drawing.Point(109, 20)
        Me.lblRowHeightHl.Name = "lblRowHeightHl"
        Me.lblRowHeightHl.Size = New System.Drawing.Size(80, 14)
        Me.lblRowHeightHl.TabIndex = 83
        Me.lblRowHeightHl.Tag = "2826"
        Me.lblRowHeightHl.Text = "Zeilenhöhe:"
        '
        'txtRowCount
        '
        Me.txtRowCount.AllowedBlank = False
        Me.txtRowCount.AllowedNull = True
        Me.txtRowCount.AutoTextAlign = False
        Me.txtRowCount.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRowCount.ButtonDistanceLeft = 3
        Me.txtRowCount.ButtonDistanceTop = -3
        Me.txtRowCount.ButtonHeight = 26
        Me.txtRowCount.ButtonTag = ""
        Me.txtRowCount.ButtonText = "Durchsuchen ..."
        Me.txtRowCount.ButtonToolTipText = ""
        Me.txtRowCount.ButtonWidth = 100
        Me.txtRowCount.DefaultNumericValue = 0.0R
        Me.txtRowCount.DialogDescription = "Ordner wählen"
        Me.txtRowCount.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRowCount.DialogTag = ""
        Me.txtRowCount.DialogTitle = "Datei wählen"
        Me.txtRowCount.ErrorHandlerTag = "300"
        Me.txtRowCount.ErrorTag = ""
        Me.txtRowCount.ErrorText = "Ungültiger Wert!"
        Me.txtRowCount.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtRowCount.InvalidChar = ""
        Me.txtRowCount.InvalidCharTag = ""
        Me.txtRowCount.Location = New System.Drawing.Point(112, 164)
        Me.txtRowCount.MaxValue = Nothing
        Me.txtRowCount.MinValue = 1
        Me.txtRowCount.Name = "txtRowCount"
        Me.txtRowCount.ShowButton = False
        Me.txtRowCount.ShowDialog = True
        Me.txtRowCount.Size = New System.Drawing.Size(74, 20)
        Me.txtRowCount.TabIndex = 88
        Me.txtRowCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRowCount.TotalWidth = 177
        '
        'lblRowHeightDl
        '
        Me.lblRowHeightDl.Location = New System.Drawing.Point(109, 106)
        Me.lblRowHeightDl.Name = "lblRowHeightDl"
        Me.lblRowHeightDl.Size = New System.Drawing.Size(80, 14)
        Me.lblRowHeightDl.TabIndex = 86
        Me.lblRowHeightDl.Tag = "2826"
        Me.lblRowHeightDl.Text = "Zeilenhöhe:"
        '
        'lblRowCount
        '
        Me.lblRowCount.Location = New System.Drawing.Point(109, 148)
        Me.lblRowCount.Name = "lblRowCount"
        Me.lblRowCount.Size = New System.Drawing.Size(90, 14)
        Me.lblRowCount.TabIndex = 87
        Me.lblRowCount.Tag = "2827"
        Me.lblRowCount.Text = "Zeilenanzahl:"
        '
        'chkHeadertexts
        '
        Me.chkHeadertexts.Checked = True
        Me.chkHeadertexts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHeadertexts.Location = New System.Drawing.Point(11, 80)
        Me.chkHeadertexts.Name = "chkHeadertexts"
        Me.chkHeadertexts.Size = New System.Drawing.Size(94, 20)
        Me.chkHeadertexts.TabIndex = 82
        Me.chkHeadertexts.Tag = "2824"
        Me.chkHeadertexts.Text = "Spaltenköpfe"
        Me.chkHeadertexts.UseVisualStyleBackColor = True
        '
        'txtRowHeightHt
        '
        Me.txtRowHeightHt.AllowedBlank = False
        Me.txtRowHeightHt.AllowedNull = True
        Me.txtRowHeightHt.AutoTextAlign = False
        Me.txtRowHeightHt.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRowHeightHt.ButtonDistanceLeft = 3
        Me.txtRowHeightHt.ButtonDistanceTop = -3
        Me.txtRowHeightHt.ButtonHeight = 26
        Me.txtRowHeightHt.ButtonTag = ""
        Me.txtRowHeightHt.ButtonText = "Durchsuchen ..."
        Me.txtRowHeightHt.ButtonToolTipText = ""
        Me.txtRowHeightHt.ButtonWidth = 100
        Me.txtRowHeightHt.DefaultNumericValue = 0.0R
        Me.txtRowHeightHt.DialogDescription = "Ordner wählen"
        Me.txtRowHeightHt.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRowHeightHt.DialogTag = ""
        Me.txtRowHeightHt.DialogTitle = "Datei wählen"
        Me.txtRowHeightHt.ErrorHandlerTag = "300"
        Me.txtRowHeightHt.ErrorTag = ""
        Me.txtRowHeightHt.ErrorText = "Ungültiger Wert!"
        Me.txtRowHeightHt.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtRowHeightHt.InvalidChar = ""
        Me.txtRowHeightHt.InvalidCharTag = ""
        Me.txtRowHeightHt.Location = New System.Drawing.Point(112, 79)
        Me.txtRowHeightHt.MaxValue = Nothing
        Me.txtRowHeightHt.MinValue = Nothing
        Me.txtRowHeightHt.Name = "txtRowHeightHt"
        Me.txtRowHeightHt.ShowButton = False
        Me.txtRowHeightHt.ShowDialog = True
        Me.txtRowHeightHt.Size = New System.Drawing.Size(74, 20)
        Me.txtRowHeightHt.TabIndex = 81
        Me.txtRowHeightHt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRowHeightHt.TotalWidth = 177
        '
        'lblRowHeightHt
        '
        Me.lblRowHeightHt.Location = New System.Drawing.Point(109, 63)
        Me.lblRowHeightHt.Name = "lblRowHeightHt"
        Me.lblRowHeightHt.Size = New System.Drawing.Size(80, 14)
        Me.lblRowHeightHt.TabIndex = 80
        Me.lblRowHeightHt.Tag = "2826"
        Me.lblRowHeightHt.Text = "Zeilenhöhe:"
        '
        'grpTable
        '
        Me.grpTable.Controls.Add(Me.cboLayer)
        Me.grpTable.Controls.Add(Me.lblLayer)
        Me.grpTable.Controls.Add(Me.txtWidth)
        Me.grpTable.Controls.Add(Me.lblWidth)
        Me.grpTable.Controls.Add(Me.cboColor)
        Me.grpTable.Controls.Add(Me.lblHeight)
        Me.grpTable.Controls.Add(Me.txtHeight)
        Me.grpTable.Controls.Add(Me.lblColor)
        Me.grpTable.Location = New System.Drawing.Point(11, 8)
        Me.grpTable.Name = "grpTable"
        Me.grpTable.Size = New System.Drawing.Size(322, 112)
        Me.grpTable.TabIndex = 156
        Me.grpTable.TabStop = False
        Me.grpTable.Tag = "2819"
        Me.grpTable.Text = "Eigenschaften"
        '
        'cboLayer
        '
        Me.cboLayer.AllowedBlank = False
        Me.cboLayer.AllowedNull = True
        Me.cboLayer.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLayer.ButtonDistanceLeft = 3
        Me.cboLayer.ButtonDistanceTop = -3
        Me.cboLayer.ButtonHeight = 26
        Me.cboLayer.ButtonTag = ""
        Me.cboLayer.ButtonText = "Durchsuchen ..."
        Me.cboLayer.ButtonToolTipText = ""
        Me.cboLayer.ButtonWidth = 100
        Me.cboLayer.DataSourceTag = ""
        Me.cboLayer.DeleteKeyText = ""
        Me.cboLayer.DeleteKeyValue = Nothing
        Me.cboLayer.DeleteTextValue = False
        Me.cboLayer.DialogDescription = "Ordner wählen"
        Me.cboLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLayer.DialogTag = ""
        Me.cboLayer.DialogTitle = "Datei wählen"
        Me.cboLayer.FormattingEnabled = True
        Me.cboLayer.GenerateKeys = True
        Me.cboLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboLayer.InvalidChar = ""
        Me.cboLayer.InvalidCharTag = ""
        Me.cboLayer.Location = New System.Drawing.Point(12, 35)
        Me.cboLayer.MaxValue = Nothing
        Me.cboLayer.MinValue = Nothing
        Me.cboLayer.Name = "cboLayer"
        Me.cboLayer.ShowButton = False
        Me.cboLayer.ShowDialog = True
        Me.cboLayer.Size = New System.Drawing.Size(298, 21)
        Me.cboLayer.TabIndex = 45
        Me.cboLayer.TotalWidth = 401
        '
        'txtWidth
        '
        Me.txtWidth.AllowedBlank = False
        Me.txtWidth.AllowedNull = False
        Me.txtWidth.AutoTextAlign = False
        Me.txtWidth.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtWidth.ButtonDistanceLeft = 3
        Me.txtWidth.ButtonDistanceTop = -3
        Me.txtWidth.ButtonHeight = 26
        Me.txtWidth.ButtonTag = ""
        Me.txtWidth.ButtonText = "Durchsuchen ..."
        Me.txtWidth.ButtonToolTipText = ""
        Me.txtWidth.ButtonWidth = 100
        Me.txtWidth.DefaultNumericValue = 0.0R
        Me.txtWidth.DialogDescription = "Ordner wählen"
        Me.txtWidth.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtWidth.DialogTag = ""
        Me.txtWidth.DialogTitle = "Datei wählen"
        Me.txtWidth.ErrorHandlerTag = "300"
        Me.txtWidth.ErrorTag = ""
        Me.txtWidth.ErrorText = "Ungültiger Wert!"
        Me.txtWidth.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtWidth.InvalidChar = ""
        Me.txtWidth.InvalidCharTag = ""
        Me.txtWidth.Location = New System.Drawing.Point(12, 78)
        Me.txtWidth.MaxValue = Nothing
        Me.txtWidth.MinValue = 0
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.ShowButton = False
        Me.txtWidth.ShowDialog = True
        Me.txtWidth.Size = New System.Drawing.Size(74, 20)
        Me.txtWidth.TabIndex = 53
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtWidth.TotalWidth = 177
        '
        'cboColor
        '
        Me.cboColor.AllowedBlank = True
        Me.cboColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cboColor.ColorItemIndex = 2
        Me.cboColor.DistanceComboBoxLeft = 10
        Me.cboColor.ErrorString = "Ungültige Eingabe!"
        Me.cboColor.Location = New System.Drawing.Point(172, 78)
        Me.cboColor.Name = "cboColor"
        Me.cboColor.SelectedIndex = -1
        Me.cboColor.Size = New System.Drawing.Size(116, 21)
        Me.cboColor.TabIndex = 78
        '
        'txtHeight
        '
        Me.txtHeight.AllowedBlank = False
        Me.txtHeight.AllowedNull = False
        Me.txtHeight.AutoTextAlign = False
        Me.txtHeight.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtHeight.ButtonDistanceLeft = 3
        Me.txtHeight.ButtonDistanceTop = -3
        Me.txtHeight.ButtonHeight = 26
        Me.txtHeight.ButtonTag = ""
        Me.txtHeight.ButtonText = "Durchsuchen ..."
        Me.txtHeight.ButtonToolTipText = ""
        Me.txtHeight.ButtonWidth = 100
        Me.txtHeight.DefaultNumericValue = 0.0R
        Me.txtHeight.DialogDescription = "Ordner wählen"
        Me.txtHeight.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtHeight.DialogTag = ""
        Me.txtHeight.DialogTitle = "Datei wählen"
        Me.txtHeight.ErrorHandlerTag = "300"
        Me.txtHeight.ErrorTag = ""
        Me.txtHeight.ErrorText = "Ungültiger Wert!"
        Me.txtHeight.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtHeight.InvalidChar = ""
        Me.txtHeight.InvalidCharTag = ""
        Me.txtHeight.Location = New System.Drawing.Point(92, 78)
        Me.txtHeight.MaxValue = Nothing
        Me.txtHeight.MinValue = 0
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.ShowButton = False
        Me.txtHeight.ShowDialog = True
        Me.txtHeight.Size = New System.Drawing.Size(74, 20)
        Me.txtHeight.TabIndex = 52
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHeight.TotalWidth = 177
        '
        'grpTitle
        '
        Me.grpTitle.Controls.Add(Me.txtTitle)
        Me.grpTitle.Controls.Add(Me.lblTitle)
        Me.grpTitle.Controls.Add(Me.txtTitleHeight)
        Me.grpTitle.Controls.Add(Me.cboTitleColor)
        Me.grpTitle.Controls.Add(Me.cboTitleStyle)
        Me.grpTitle.Controls.Add(Me.lblTitleAlig)
        Me.grpTitle.Controls.Add(Me.lblTitleStyle)
        Me.grpTitle.Controls.Add(Me.lblTitleHeight)
        Me.grpTitle.Controls.Add(Me.lblTitleColor)
        Me.grpTitle.Controls.Add(Me.cboTitleAlig)
        Me.grpTitle.Location = New System.Drawing.Point(11, 126)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(322, 155)
        Me.grpTitle.TabIndex = 156
        Me.grpTitle.TabStop = False
        Me.grpTitle.Tag = "2822"
        Me.grpTitle.Text = "Überschrift"
        '
        'txtTitle
        '
        Me.txtTitle.AllowedBlank = True
        Me.txtTitle.AllowedNull = True
        Me.txtTitle.AutoTextAlign = False
        Me.txtTitle.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.ButtonDistanceLeft = 3
        Me.txtTitle.ButtonDistanceTop = -3
        Me.txtTitle.ButtonHeight = 26
        Me.txtTitle.ButtonTag = ""
        Me.txtTitle.ButtonText = "Durchsuchen ..."
        Me.txtTitle.ButtonToolTipText = ""
        Me.txtTitle.ButtonWidth = 100
        Me.txtTitle.DefaultNumericValue = 0.0R
        Me.txtTitle.DialogDescription = "Ordner wählen"
        Me.txtTitle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtTitle.DialogTag = ""
        Me.txtTitle.DialogTitle = "Datei wählen"
        Me.txtTitle.ErrorHandlerTag = "300"
        Me.txtTitle.ErrorTag = ""
        Me.txtTitle.ErrorText = "Ungültiger Wert!"
        Me.txtTitle.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtTitle.InvalidChar = ""
        Me.txtTitle.InvalidCharTag = ""
        Me.txtTitle.Location = New System.Drawing.Point(12, 35)
        Me.txtTitle.MaxValue = Nothing
        Me.txtTitle.MinValue = Nothing
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ShowButton = False
        Me.txtTitle.ShowDialog = True
        Me.txtTitle.Size = New System.Drawing.Size(298, 20)
        Me.txtTitle.TabIndex = 5
        Me.txtTitle.TotalWidth = 401
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(10, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(150, 14)
        Me.lblTitle.TabIndex = 73
        Me.lblTitle.Tag = "2832"
        Me.lblTitle.Text = "Beschriftung:"
        '
        'txtTitleHeight
        '
        Me.txtTitleHeight.AllowedBlank = False
        Me.txtTitleHeight.AllowedNull = True
        Me.txtTitleHeight.AutoTextAlign = False
        Me.txtTitleHeight.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTitleHeight.ButtonDistanceLeft = 3
        Me.txtTitleHeight.ButtonDistanceTop = -3
        Me.txtTitleHeight.ButtonHeight = 26
        Me.txtTitleHeight.ButtonTag = ""
        Me.txtTitleHeight.ButtonText = "Durchsuchen ..."
        Me.txtTitleHeight.ButtonToolTipText = ""
        Me.txtTitleHeight.ButtonWidth = 100
        Me.txtTitleHeight.DefaultNumericValue = 0.0R
        Me.txtTitleHeight.DialogDescription = "Ordner wählen"
        Me.txtTitleHeight.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtTitleHeight.DialogTag = ""
        Me.txtTitleHeight.DialogTitle = "Datei wählen"
        Me.txtTitleHeight.ErrorHandlerTag = "300"
        Me.txtTitleHeight.ErrorTag = ""
        Me.txtTitleHeight.ErrorText = "Ungültiger Wert!"
        Me.txtTitleHeight.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtTitleHeight.InvalidChar = ""
        Me.txtTitleHeight.InvalidCharTag = ""
        Me.txtTitleHeight.Location = New System.Drawing.Point(12, 78)
        Me.txtTitleHeight.MaxValue = Nothing
        Me.txtTitleHeight.MinValue = Nothing
        Me.txtTitleHeight.Name = "txtTitleHeight"
        Me.txtTitleHeight.ShowButton = False
        Me.txtTitleHeight.ShowDialog = True
        Me.txtTitleHeight.Size = New System.Drawing.Size(74, 20)
        Me.txtTitleHeight.TabIndex = 74
        Me.txtTitleHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTitleHeight.TotalWidth = 177
        '
        'cboTitleColor
        '
        Me.cboTitleColor.AllowedBlank = True
        Me.cboTitleColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cboTitleColor.ColorItemIndex = 2
        Me.cboTitleColor.DistanceComboBoxLeft = 8
        Me.cboTitleColor.ErrorString = "Ungültige Eingabe!"
        Me.cboTitleColor.Location = New System.Drawing.Point(92, 77)
        Me.cboTitleColor.Name = "cboTitleColor"
        Me.cboTitleColor.SelectedIndex = -1
        Me.cboTitleColor.Size = New System.Drawing.Size(116, 21)
        Me.cboTitleColor.TabIndex = 78
        '
        'cboTitleStyle
        '
        Me.cboTitleStyle.AllowedBlank = False
        Me.cboTitleStyle.AllowedNull = True
        Me.cboTitleStyle.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboTitleStyle.ButtonDistanceLeft = 3
        Me.cboTitleStyle.ButtonDistanceTop = -3
        Me.cboTitleStyle.ButtonHeight = 26
        Me.cboTitleStyle.ButtonTag = ""
        Me.cboTitleStyle.ButtonText = "Durchsuchen ..."
        Me.cboTitleStyle.ButtonToolTipText = ""
        Me.cboTitleStyle.ButtonWidth = 100
        Me.cboTitleStyle.DataSourceTag = ""
        Me.cboTitleStyle.DeleteKeyText = ""
        Me.cboTitleStyle.DeleteKeyValue = Nothing
        Me.cboTitleStyle.DeleteTextValue = False
        Me.cboTitleStyle.DialogDescription = "Ordner wählen"
        Me.cboTitleStyle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboTitleStyle.DialogTag = ""
        Me.cboTitleStyle.DialogTitle = "Datei wählen"
        Me.cboTitleStyle.FormattingEnabled = True
        Me.cboTitleStyle.GenerateKeys = True
        Me.cboTitleStyle.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboTitleStyle.InvalidChar = ""
        Me.cboTitleStyle.InvalidCharTag = ""
        Me.cboTitleStyle.Location = New System.Drawing.Point(13, 121)
        Me.cboTitleStyle.MaxValue = Nothing
        Me.cboTitleStyle.MinValue = Nothing
        Me.cboTitleStyle.Name = "cboTitleStyle"
        Me.cboTitleStyle.ShowButton = False
        Me.cboTitleStyle.ShowDialog = True
        Me.cboTitleStyle.Size = New System.Drawing.Size(196, 21)
        Me.cboTitleStyle.Sorted = True
        Me.cboTitleStyle.TabIndex = 75
        Me.cboTitleStyle.TotalWidth = 299
        '
        'lblTitleAlig
        '
        Me.lblTitleAlig.Location = New System.Drawing.Point(212, 61)
        Me.lblTitleAlig.Name = "lblTitleAlig"
        Me.lblTitleAlig.Size = New System.Drawing.Size(90, 14)
        Me.lblTitleAlig.TabIndex = 76
        Me.lblTitleAlig.Tag = "2835"
        Me.lblTitleAlig.Text = "Ausrichtung:"
        '
        'lblTitleStyle
        '
        Me.lblTitleStyle.Location = New System.Drawing.Point(11, 105)
        Me.lblTitleStyle.Name = "lblTitleStyle"
        Me.lblTitleStyle.Size = New System.Drawing.Size(150, 14)
        Me.lblTitleStyle.TabIndex = 76
        Me.lblTitleStyle.Tag = "2836"
        Me.lblTitleStyle.Text = "Stil:"
        '
        'lblTitleHeight
        '
        Me.lblTitleHeight.Location = New System.Drawing.Point(9, 62)
        Me.lblTitleHeight.Name = "lblTitleHeight"
        Me.lblTitleHeight.Size = New System.Drawing.Size(80, 14)
        Me.lblTitleHeight.TabIndex = 73
        Me.lblTitleHeight.Tag = "2833"
        Me.lblTitleHeight.Text = "Höhe:"
        '
        'lblTitleColor
        '
        Me.lblTitleColor.Location = New System.Drawing.Point(89, 62)
        Me.lblTitleColor.Name = "lblTitleColor"
        Me.lblTitleColor.Size = New System.Drawing.Size(120, 14)
        Me.lblTitleColor.TabIndex = 77
        Me.lblTitleColor.Tag = "2834"
        Me.lblTitleColor.Text = "Farbe:"
        '
        'cboTitleAlig
        '
        Me.cboTitleAlig.AllowedBlank = False
        Me.cboTitleAlig.AllowedNull = True
        Me.cboTitleAlig.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboTitleAlig.ButtonDistanceLeft = 3
        Me.cboTitleAlig.ButtonDistanceTop = -3
        Me.cboTitleAlig.ButtonHeight = 26
        Me.cboTitleAlig.ButtonTag = ""
        Me.cboTitleAlig.ButtonText = "Durchsuchen ..."
        Me.cboTitleAlig.ButtonToolTipText = ""
        Me.cboTitleAlig.ButtonWidth = 100
        Me.cboTitleAlig.DataSourceTag = ""
        Me.cboTitleAlig.DeleteKeyText = ""
        Me.cboTitleAlig.DeleteKeyValue = Nothing
        Me.cboTitleAlig.DeleteTextValue = False
        Me.cboTitleAlig.DialogDescription = "Ordner wählen"
        Me.cboTitleAlig.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboTitleAlig.DialogTag = ""
        Me.cboTitleAlig.DialogTitle = "Datei wählen"
        Me.cboTitleAlig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitleAlig.FormattingEnabled = True
        Me.cboTitleAlig.GenerateKeys = True
        Me.cboTitleAlig.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboTitleAlig.InvalidChar = ""
        Me.cboTitleAlig.InvalidCharTag = ""
        Me.cboTitleAlig.Location = New System.Drawing.Point(214, 77)
        Me.cboTitleAlig.MaxValue = Nothing
        Me.cboTitleAlig.MinValue = Nothing
        Me.cboTitleAlig.Name = "cboTitleAlig"
        Me.cboTitleAlig.ShowButton = False
        Me.cboTitleAlig.ShowDialog = True
        Me.cboTitleAlig.Size = New System.Drawing.Size(96, 21)
        Me.cboTitleAlig.Sorted = True
        Me.cboTitleAlig.TabIndex = 75
        Me.cboTitleAlig.TotalWidth = 199
        '
        'tabHeaderlines
        '
        Me.tabHeaderlines.Controls.Add(Me.grpDatalines)
        Me.tabHeaderlines.Controls.Add(Me.grpHeader)
        Me.tabHeaderlines.Controls.Add(Me.txtColWidth)
        Me.tabHeaderlines.Controls.Add(Me.lblColWidth)
        Me.tabHeaderlines.Controls.Add(Me.cmdDown)
        Me.tabHeaderlines.Controls.Add(Me.cmdUp)
        Me.tabHeaderlines.Controls.Add(Me.lsbColumns)
        Me.tabHeaderlines.Controls.Add(Me.cmdDelDataCol)
        Me.tabHeaderlines.Controls.Add(Me.cmdAddDataCol)
        Me.tabHeaderlines.Controls.Add(Me.lblColumns)
        Me.tabHeaderlines.Location = New System.Drawing.Point(4, 22)
        Me.tabHeaderlines.Name = "tabHeaderlines"
        Me.tabHeaderlines.Size = New System.Drawing.Size(558, 291)
        Me.tabHeaderlines.TabIndex = 2
        Me.tabHeaderlines.Tag = "2818"
        Me.tabHeaderlines.Text = "Spalten"
        Me.tabHeaderlines.UseVisualStyleBackColor = True
        '
        'grpDatalines
        '
        Me.grpDatalines.Controls.Add(Me.cboDataType)
        Me.grpDatalines.Controls.Add(Me.lblDataType)
        Me.grpDatalines.Controls.Add(Me.lblDataAlig)
        Me.grpDatalines.Controls.Add(Me.cboDataStyle)
        Me.grpDatalines.Controls.Add(Me.txtDataHeight)
        Me.grpDatalines.Controls.Add(Me.cboDataAlig)
        Me.grpDatalines.Controls.Add(Me.lblDataHeight)
        Me.grpDatalines.Controls.Add(Me.lblDataStyle)
        Me.grpDatalines.Controls.Add(Me.lblDataColor)
        Me.grpDatalines.Controls.Add(Me.cboDataColor)
        Me.grpDatalines.Location = New System.Drawing.Point(226, 169)
        Me.grpDatalines.Name = "grpDatalines"
        Me.grpDatalines.Size = New System.Drawing.Size(322, 112)
        Me.grpDatalines.TabIndex = 90
        Me.grpDatalines.TabStop = False
        Me.grpDatalines.Tag = "2838"
        Me.grpDatalines.Text = "Datenzeilen"
        '
        'cboDataType
        '
        Me.cboDataType.AllowedBlank = False
        Me.cboDataType.AllowedNull = True
        Me.cboDataType.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboDataType.ButtonDistanceLeft = 3
        Me.cboDataType.ButtonDistanceTop = -3
        Me.cboDataType.ButtonHeight = 26
        Me.cboDataType.ButtonTag = ""
        Me.cboDataType.ButtonText = "Durchsuchen ..."
        Me.cboDataType.ButtonToolTipText = ""
        Me.cboDataType.ButtonWidth = 100
        Me.cboDataType.DataSourceTag = ""
        Me.cboDataType.DeleteKeyText = ""
        Me.cboDataType.DeleteKeyValue = Nothing
        Me.cboDataType.DeleteTextValue = False
        Me.cboDataType.DialogDescription = "Ordner wählen"
        Me.cboDataType.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboDataType.DialogTag = ""
        Me.cboDataType.DialogTitle = "Datei wählen"
        Me.cboDataType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataType.FormattingEnabled = True
        Me.cboDataType.GenerateKeys = True
        Me.cboDataType.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboDataType.InvalidChar = ""
        Me.cboDataType.InvalidCharTag = ""
        Me.cboDataType.Location = New System.Drawing.Point(214, 78)
        Me.cboDataType.MaxValue = Nothing
        Me.cboDataType.MinValue = Nothing
        Me.cboDataType.Name = "cboDataType"
        Me.cboDataType.ShowButton = False
        Me.cboDataType.ShowDialog = True
        Me.cboDataType.Size = New System.Drawing.Size(96, 21)
        Me.cboDataType.Sorted = True
        Me.cboDataType.TabIndex = 81
        Me.cboDataType.TotalWidth = 199
        '
        'lblDataType
        '
        Me.lblDataType.Location = New System.Drawing.Point(212, 62)
        Me.lblDataType.Name = "lblDataType"
        Me.lblDataType.Size = New System.Drawing.Size(100, 14)
        Me.lblDataType.TabIndex = 86
        Me.lblDataType.Tag = "2841"
        Me.lblDataType.Text = "Datentyp:"
        '
        'lblDataAlig
        '
        Me.lblDataAlig.Location = New System.Drawing.Point(212, 18)
        Me.lblDataAlig.Name = "lblDataAlig"
        Me.lblDataAlig.Size = New System.Drawing.Size(90, 14)
        Me.lblDataAlig.TabIndex = 85
        Me.lblDataAlig.Tag = "2835"
        Me.lblDataAlig.Text = "Ausrichtung:"
        '
        'cboDataStyle
        '
        Me.cboDataStyle.AllowedBlank = False
        Me.cboDataStyle.AllowedNull = True
        Me.cboDataStyle.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboDataStyle.ButtonDistanceLeft = 3
        Me.cboDataStyle.ButtonDistanceTop = -3
        Me.cboDataStyle.ButtonHeight = 26
        Me.cboDataStyle.ButtonTag = ""
        Me.cboDataStyle.ButtonText = "Durchsuchen ..."
        Me.cboDataStyle.ButtonToolTipText = ""
        Me.cboDataStyle.ButtonWidth = 100
        Me.cboDataStyle.DataSourceTag = ""
        Me.cboDataStyle.DeleteKeyText = ""
        Me.cboDataStyle.DeleteKeyValue = Nothing
        Me.cboDataStyle.DeleteTextValue = False
        Me.cboDataStyle.DialogDescription = "Ordner wählen"
        Me.cboDataStyle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboDataStyle.DialogTag = ""
        Me.cboDataStyle.DialogTitle = "Datei wählen"
        Me.cboDataStyle.FormattingEnabled = True
        Me.cboDataStyle.GenerateKeys = True
        Me.cboDataStyle.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboDataStyle.InvalidChar = ""
        Me.cboDataStyle.InvalidCharTag = ""
        Me.cboDataStyle.Location = New System.Drawing.Point(12, 78)
        Me.cboDataStyle.MaxValue = Nothing
        Me.cboDataStyle.MinValue = Nothing
        Me.cboDataStyle.Name = "cboDataStyle"
        Me.cboDataStyle.ShowButton = False
        Me.cboDataStyle.ShowDialog = True
        Me.cboDataStyle.Size = New System.Drawing.Size(195, 21)
        Me.cboDataStyle.Sorted = True
        Me.cboDataStyle.TabIndex = 83
        Me.cboDataStyle.TotalWidth = 298
        '
        'txtDataHeight
        '
        Me.txtDataHeight.AllowedBlank = False
        Me.txtDataHeight.AllowedNull = True
        Me.txtDataHeight.AutoTextAlign = False
        Me.txtDataHeight.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDataHeight.ButtonDistanceLeft = 3
        Me.txtDataHeight.ButtonDistanceTop = -3
        Me.txtDataHeight.ButtonHeight = 26
        Me.txtDataHeight.ButtonTag = ""
        Me.txtDataHeight.ButtonText = "Durchsuchen ..."
        Me.txtDataHeight.ButtonToolTipText = ""
        Me.txtDataHeight.ButtonWidth = 100
        Me.txtDataHeight.DefaultNumericValue = 0.0R
        Me.txtDataHeight.DialogDescription = "Ordner wählen"
        Me.txtDataHeight.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDataHeight.DialogTag = ""
        Me.txtDataHeight.DialogTitle = "Datei wählen"
        Me.txtDataHeight.ErrorHandlerTag = "300"
        Me.txtDataHeight.ErrorTag = ""
        Me.txtDataHeight.ErrorText = "Ungültiger Wert!"
        Me.txtDataHeight.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtDataHeight.InvalidChar = ""
        Me.txtDataHeight.InvalidCharTag = ""
        Me.txtDataHeight.Location = New System.Drawing.Point(12, 35)
        Me.txtDataHeight.MaxValue = Nothing
        Me.txtDataHeight.MinValue = Nothing
        Me.txtDataHeight.Name = "txtDataHeight"
        Me.txtDataHeight.ShowButton = False
        Me.txtDataHeight.ShowDialog = True
        Me.txtDataHeight.Size = New System.Drawing.Size(74, 20)
        Me.txtDataHeight.TabIndex = 79
        Me.txtDataHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDataHeight.TotalWidth = 177
        '
        'cboDataAlig
        '
        Me.cboDataAlig.AllowedBlank = False
        Me.cboDataAlig.AllowedNull = True
        Me.cboDataAlig.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboDataAlig.ButtonDistanceLeft = 3
        Me.cboDataAlig.ButtonDistanceTop = -3
        Me.cboDataAlig.ButtonHeight = 26
        Me.cboDataAlig.ButtonTag = ""
        Me.cboDataAlig.ButtonText = "Durchsuchen ..."
        Me.cboDataAlig.ButtonToolTipText = ""
        Me.cboDataAlig.ButtonWidth = 100
        Me.cboDataAlig.DataSourceTag = ""
        Me.cboDataAlig.DeleteKeyText = ""
        Me.cboDataAlig.DeleteKeyValue = Nothing
        Me.cboDataAlig.DeleteTextValue = False
        Me.cboDataAlig.DialogDescription = "Ordner wählen"
        Me.cboDataAlig.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboDataAlig.DialogTag = ""
        Me.cboDataAlig.DialogTitle = "Datei wählen"
        Me.cboDataAlig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataAlig.FormattingEnabled = True
        Me.cboDataAlig.GenerateKeys = True
        Me.cboDataAlig.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboDataAlig.InvalidChar = ""
        Me.cboDataAlig.InvalidCharTag = ""
        Me.cboDataAlig.Location = New System.Drawing.Point(214, 34)
        Me.cboDataAlig.MaxValue = Nothing
        Me.cboDataAlig.MinValue = Nothing
        Me.cboDataAlig.Name = "cboDataAlig"
        Me.cboDataAlig.ShowButton = False
        Me.cboDataAlig.ShowDialog = True
        Me.cboDataAlig.Size = New System.Drawing.Size(96, 21)
        Me.cboDataAlig.Sorted = True
        Me.cboDataAlig.TabIndex = 82
        Me.cboDataAlig.TotalWidth = 199
        '
        'lblDataHeight
        '
        Me.lblDataHeight.Location = New System.Drawing.Point(10, 19)
        Me.lblDataHeight.Name = "lblDataHeight"
        Me.lblDataHeight.Size = New System.Drawing.Size(80, 14)
        Me.lblDataHeight.TabIndex = 80
        Me.lblDataHeight.Tag = "2833"
        Me.lblDataHeight.Text = "Höhe:"
        '
        'lblDataStyle
        '
        Me.lblDataStyle.Location = New System.Drawing.Point(11, 62)
        Me.lblDataStyle.Name = "lblDataStyle"
        Me.lblDataStyle.Size = New System.Drawing.Size(150, 14)
        Me.lblDataStyle.TabIndex = 84
        Me.lblDataStyle.Tag = "2836"
        Me.lblDataStyle.Text = "Stil:"
        '
        'lblDataColor
        '
        Me.lblDataColor.Location = New System.Drawing.Point(89, 19)
        Me.lblDataColor.Name = "lblDataColor"
        Me.lblDataColor.Size = New System.Drawing.Size(100, 14)
        Me.lblDataColor.TabIndex = 87
        Me.lblDataColor.Tag = "2834"
        Me.lblDataColor.Text = "Farbe:"
        '
        'cboDataColor
        '
        Me.cboDataColor.AllowedBlank = True
        Me.cboDataColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cboDataColor.ColorItemIndex = 2
        Me.cboDataColor.DistanceComboBoxLeft = 10
        Me.cboDataColor.ErrorString = "Ungültige Eingabe!"
        Me.cboDataColor.Location = New System.Drawing.Point(92, 34)
        Me.cboDataColor.Name = "cboDataColor"
        Me.cboDataColor.SelectedIndex = -1
        Me.cboDataColor.Size = New System.Drawing.Size(116, 21)
        Me.cboDataColor.TabIndex = 88
        '
        'grpHeader
        '
        Me.grpHeader.Controls.Add(Me.lblText)
        Me.grpHeader.Controls.Add(Me.cboTextAlig)
        Me.grpHeader.Controls.Add(Me.cboTextColor)
        Me.grpHeader.Controls.Add(Me.lblTextAlig)
        Me.grpHeader.Controls.Add(Me.lblTextColor)
        Me.grpHeader.Controls.Add(Me.lblTextHeight)
        Me.grpHeader.Controls.Add(Me.txtTextHeight)
        Me.grpHeader.Controls.Add(Me.txtText)
        Me.grpHeader.Controls.Add(Me.cboTextStyle)
        Me.grpHeader.Controls.Add(Me.lblTextStyle)
        Me.grpHeader.Location = New System.Drawing.Point(226, 8)
        Me.grpHeader.Name = "grpHeader"
        Me.grpHeader.Size = New System.Drawing.Size(322, 155)
        Me.grpHeader.TabIndex = 89
        Me.grpHeader.TabStop = False
        Me.grpHeader.Tag = "2837"
        Me.grpHeader.Text = "Spaltenköpfe"
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(9, 19)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(150, 14)
        Me.lblText.TabIndex = 73
        Me.lblText.Tag = "2840"
        Me.lblText.Text = "Beschriftung:"
        '
        'cboTextAlig
        '
        Me.cboTextAlig.AllowedBlank = False
        Me.cboTextAlig.AllowedNull = True
        Me.cboTextAlig.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboTextAlig.ButtonDistanceLeft = 3
        Me.cboTextAlig.ButtonDistanceTop = -3
        Me.cboTextAlig.ButtonHeight = 26
        Me.cboTextAlig.ButtonTag = ""
        Me.cboTextAlig.ButtonText = "Durchsuchen ..."
        Me.cboTextAlig.ButtonToolTipText = ""
        Me.cboTextAlig.ButtonWidth = 100
        Me.cboTextAlig.DataSourceTag = ""
        Me.cboTextAlig.DeleteKeyText = ""
        Me.cboTextAlig.DeleteKeyValue = Nothing
        Me.cboTextAlig.DeleteTextValue = False
        Me.cboTextAlig.DialogDescription = "Ordner wählen"
        Me.cboTextAlig.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboTextAlig.DialogTag = ""
        Me.cboTextAlig.DialogTitle = "Datei wählen"
        Me.cboTextAlig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTextAlig.FormattingEnabled = True
        Me.cboTextAlig.GenerateKeys = True
        Me.cboTextAlig.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboTextAlig.InvalidChar = ""
        Me.cboTextAlig.InvalidCharTag = ""
        Me.cboTextAlig.Location = New System.Drawing.Point(214, 77)
        Me.cboTextAlig.MaxValue = Nothing
        Me.cboTextAlig.MinValue = Nothing
        Me.cboTextAlig.Name = "cboTextAlig"
        Me.cboTextAlig.ShowButton = False
        Me.cboTextAlig.ShowDialog = True
        Me.cboTextAlig.Size = New System.Drawing.Size(96, 21)
        Me.cboTextAlig.Sorted = True
        Me.cboTextAlig.TabIndex = 75
        Me.cboTextAlig.TotalWidth = 199
        '
        'cboTextColor
        '
        Me.cboTextColor.AllowedBlank = True
        Me.cboTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cboTextColor.ColorItemIndex = 2
        Me.cboTextColor.DistanceComboBoxLeft = 10
        Me.cboTextColor.ErrorString = "Ungültige Eingabe!"
        Me.cboTextColor.Location = New System.Drawing.Point(92, 77)
        Me.cboTextColor.Name = "cboTextColor"
        Me.cboTextColor.SelectedIndex = -1
        Me.cboTextColor.Size = New System.Drawing.Size(116, 21)
        Me.cboTextColor.TabIndex = 78
        '
        'lblTextAlig
        '
        Me.lblTextAlig.Location = New System.Drawing.Point(212, 61)
        Me.lblTextAlig.Name = "lblTextAlig"
        Me.lblTextAlig.Size = New System.Drawing.Size(90, 14)
        Me.lblTextAlig.TabIndex = 76
        Me.lblTextAlig.Tag = "2835"
        Me.lblTextAlig.Text = "Ausrichtung:"
        '
        'lblTextColor
        '
        Me.lblTextColor.Location = New System.Drawing.Point(89, 62)
        Me.lblTextColor.Name = "lblTextColor"
        Me.lblTextColor.Size = New System.Drawing.Size(120, 14)
        Me.lblTextColor.TabIndex = 77
        Me.lblTextColor.Tag = "2834"
        Me.lblTextColor.Text = "Farbe:"
        '
        'lblTextHeight
        '
        Me.lblTextHeight.Location = New System.Drawing.Point(9, 62)
        Me.lblTextHeight.Name = "lblTextHeight"
        Me.lblTextHeight.Size = New System.Drawing.Size(80, 14)
        Me.lblTextHeight.TabIndex = 73
        Me.lblTextHeight.Tag = "2833"
        Me.lblTextHeight.Text = "Höhe:"
        '
        'txtTextHeight
        '
        Me.txtTextHeight.AllowedBlank = False
        Me.txtTextHeight.AllowedNull = True
        Me.txtTextHeight.AutoTextAlign = False
        Me.txtTextHeight.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTextHeight.ButtonDistanceLeft = 3
        Me.txtTextHeight.ButtonDistanceTop = -3
        Me.txtTextHeight.ButtonHeight = 26
        Me.txtTextHeight.ButtonTag = ""
        Me.txtTextHeight.ButtonText = "Durchsuchen ..."
        Me.txtTextHeight.ButtonToolTipText = ""
        Me.txtTextHeight.ButtonWidth = 100
        Me.txtTextHeight.DefaultNumericValue = 0.0R
        Me.txtTextHeight.DialogDescription = "Ordner wählen"
        Me.txtTextHeight.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtTextHeight.DialogTag = ""
        Me.txtTextHeight.DialogTitle = "Datei wählen"
        Me.txtTextHeight.ErrorHandlerTag = "300"
        Me.txtTextHeight.ErrorTag = ""
        Me.txtTextHeight.ErrorText = "Ungültiger Wert!"
        Me.txtTextHeight.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtTextHeight.InvalidChar = ""
        Me.txtTextHeight.InvalidCharTag = ""
        Me.txtTextHeight.Location = New System.Drawing.Point(12, 78)
        Me.txtTextHeight.MaxValue = Nothing
        Me.txtTextHeight.MinValue = Nothing
        Me.txtTextHeight.Name = "txtTextHeight"
        Me.txtTextHeight.ShowButton = False
        Me.txtTextHeight.ShowDialog = True
        Me.txtTextHeight.Size = New System.Drawing.Size(74, 20)
        Me.txtTextHeight.TabIndex = 74
        Me.txtTextHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTextHeight.TotalWidth = 177
        '
        'txtText
        '
        Me.txtText.AllowedBlank = True
        Me.txtText.AllowedNull = True
        Me.txtText.AutoTextAlign = False
        Me.txtText.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtText.ButtonDistanceLeft = 3
        Me.txtText.ButtonDistanceTop = -3
        Me.txtText.ButtonHeight = 26
        Me.txtText.ButtonTag = ""
        Me.txtText.ButtonText = "Durchsuchen ..."
        Me.txtText.ButtonToolTipText = ""
        Me.txtText.ButtonWidth = 100
        Me.txtText.DefaultNumericValue = 0.0R
        Me.txtText.DialogDescription = "Ordner wählen"
        Me.txtText.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtText.DialogTag = ""
        Me.txtText.DialogTitle = "Datei wählen"
        Me.txtText.ErrorHandlerTag = "300"
        Me.txtText.ErrorTag = ""
        Me.txtText.ErrorText = "Ungültiger Wert!"
        Me.txtText.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtText.InvalidChar = ""
        Me.txtText.InvalidCharTag = ""
        Me.txtText.Location = New System.Drawing.Point(12, 35)
        Me.txtText.MaxValue = Nothing
        Me.txtText.MinValue = Nothing
        Me.txtText.Name = "txtText"
        Me.txtText.ShowButton = False
        Me.txtText.ShowDialog = True
        Me.txtText.Size = New System.Drawing.Size(197, 20)
        Me.txtText.TabIndex = 74
        Me.txtText.TotalWidth = 300
        '
        'cboTextStyle
        '
        Me.cboTextStyle.AllowedBlank = False
        Me.cboTextStyle.AllowedNull = True
        Me.cboTextStyle.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboTextStyle.ButtonDistanceLeft = 3
        Me.cboTextStyle.ButtonDistanceTop = -3
        Me.cboTextStyle.ButtonHeight = 26
        Me.cboTextStyle.ButtonTag = ""
        Me.cboTextStyle.ButtonText = "Durchsuchen ..."
        Me.cboTextStyle.ButtonToolTipText = ""
        Me.cboTextStyle.ButtonWidth = 100
        Me.cboTextStyle.DataSourceTag = ""
        Me.cboTextStyle.DeleteKeyText = ""
        Me.cboTextStyle.DeleteKeyValue = Nothing
        Me.cboTextStyle.DeleteTextValue = False
        Me.cboTextStyle.DialogDescription = "Ordner wählen"
        Me.cboTextStyle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboTextStyle.DialogTag = ""
        Me.cboTextStyle.DialogTitle = "Datei wählen"
        Me.cboTextStyle.FormattingEnabled = True
        Me.cboTextStyle.GenerateKeys = True
        Me.cboTextStyle.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboTextStyle.InvalidChar = ""
        Me.cboTextStyle.InvalidCharTag = ""
        Me.cboTextStyle.Location = New System.Drawing.Point(12, 121)
        Me.cboTextStyle.MaxValue = Nothing
        Me.cboTextStyle.MinValue = Nothing
        Me.cboTextStyle.Name = "cboTextStyle"
        Me.cboTextStyle.ShowButton = False
        Me.cboTextStyle.ShowDialog = True
        Me.cboTextStyle.Size = New System.Drawing.Size(196, 21)
        Me.cboTextStyle.Sorted = True
        Me.cboTextStyle.TabIndex = 75
        Me.cboTextStyle.TotalWidth = 299
        '
        'lblTextStyle
        '
        Me.lblTextStyle.Location = New System.Drawing.Point(10, 105)
        Me.lblTextStyle.Name = "lblTextStyle"
        Me.lblTextStyle.Size = New System.Drawing.Size(150, 14)
        Me.lblTextStyle.TabIndex = 76
        Me.lblTextStyle.Tag = "2836"
        Me.lblTextStyle.Text = "Stil:"
        '
        'txtColWidth
        '
        Me.txtColWidth.AllowedBlank = False
        Me.txtColWidth.AllowedNull = True
        Me.txtColWidth.AutoTextAlign = False
        Me.txtColWidth.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtColWidth.ButtonDistanceLeft = 3
        Me.txtColWidth.ButtonDistanceTop = -3
        Me.txtColWidth.ButtonHeight = 26
        Me.txtColWidth.ButtonTag = ""
        Me.txtColWidth.ButtonText = "Durchsuchen ..."
        Me.txtColWidth.ButtonToolTipText = ""
        Me.txtColWidth.ButtonWidth = 100
        Me.txtColWidth.DefaultNumericValue = 0.0R
        Me.txtColWidth.DialogDescription = "Ordner wählen"
        Me.txtColWidth.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtColWidth.DialogTag = ""
        Me.txtColWidth.DialogTitle = "Datei wählen"
        Me.txtColWidth.ErrorHandlerTag = "300"
        Me.txtColWidth.ErrorTag = ""
        Me.txtColWidth.ErrorText = "Ungültiger Wert!"
        Me.txtColWidth.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtColWidth.InvalidChar = ""
        Me.txtColWidth.InvalidCharTag = ""
        Me.txtColWidth.Location = New System.Drawing.Point(12, 247)
        Me.txtColWidth.MaxValue = Nothing
        Me.txtColWidth.MinValue = Nothing
        Me.txtColWidth.Name = "txtColWidth"
        Me.txtColWidth.ShowButton = False
        Me.txtColWidth.ShowDialog = True
        Me.txtColWidth.Size = New System.Drawing.Size(74, 20)
        Me.txtColWidth.TabIndex = 74
        Me.txtColWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtColWidth.TotalWidth = 177
        '
        'lblColWidth
        '
        Me.lblColWidth.Location = New System.Drawing.Point(9, 231)
        Me.lblColWidth.Name = "lblColWidth"
        Me.lblColWidth.Size = New System.Drawing.Size(80, 14)
        Me.lblColWidth.TabIndex = 73
        Me.lblColWidth.Tag = "2839"
        Me.lblColWidth.Text = "Spaltenbreite:"
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpeichern.Location = New System.Drawing.Point(583, 39)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpeichern.Size = New System.Drawing.Size(81, 25)
        Me.cmdSpeichern.TabIndex = 82
        Me.cmdSpeichern.Tag = "402"
        Me.cmdSpeichern.Text = "&Übernehmen"
        Me.cmdSpeichern.UseVisualStyleBackColor = False
        '
        'cboDesignation
        '
        Me.cboDesignation.AllowedBlank = False
        Me.cboDesignation.AllowedNull = True
        Me.cboDesignation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDesignation.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboDesignation.ButtonDistanceLeft = 3
        Me.cboDesignation.ButtonDistanceTop = -3
        Me.cboDesignation.ButtonHeight = 26
        Me.cboDesignation.ButtonTag = ""
        Me.cboDesignation.ButtonText = "Durchsuchen ..."
        Me.cboDesignation.ButtonToolTipText = ""
        Me.cboDesignation.ButtonWidth = 100
        Me.cboDesignation.DataSourceTag = ""
        Me.cboDesignation.DeleteKeyText = ""
        Me.cboDesignation.DeleteKeyValue = Nothing
        Me.cboDesignation.DeleteTextValue = False
        Me.cboDesignation.DialogDescription = "Ordner wählen"
        Me.cboDesignation.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboDesignation.DialogTag = ""
        Me.cboDesignation.DialogTitle = "Datei wählen"
        Me.cboDesignation.FormattingEnabled = True
        Me.cboDesignation.GenerateKeys = True
        Me.cboDesignation.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboDesignation.InvalidChar = ""
        Me.cboDesignation.InvalidCharTag = ""
        Me.cboDesignation.Location = New System.Drawing.Point(13, 25)
        Me.cboDesignation.MaxValue = Nothing
        Me.cboDesignation.MinValue = Nothing
        Me.cboDesignation.Name = "cboDesignation"
        Me.cboDesignation.ShowButton = False
        Me.cboDesignation.ShowDialog = True
        Me.cboDesignation.Size = New System.Drawing.Size(236, 21)
        Me.cboDesignation.Sorted = True
        Me.cboDesignation.TabIndex = 45
        Me.cboDesignation.TotalWidth = 339
        '
        'cmdHilfe
        '
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(583, 348)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 155
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdLocation
        '
        Me.cmdLocation.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLocation.Location = New System.Drawing.Point(429, 22)
        Me.cmdLocation.Name = "cmdLocation"
        Me.cmdLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLocation.Size = New System.Drawing.Size(81, 25)
        Me.cmdLocation.TabIndex = 71
        Me.cmdLocation.Tag = "2816"
        Me.cmdLocation.Text = "Position"
        Me.cmdLocation.UseVisualStyleBackColor = False
        '
        'frmLegendenTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 383)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.tabRows)
        Me.Controls.Add(Me.cmdLocation)
        Me.Controls.Add(Me.cmdRename)
        Me.Controls.Add(Me.cmdDelContext)
        Me.Controls.Add(Me.lblDesignation)
        Me.Controls.Add(Me.cboDesignation)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLegendenTable"
        Me.Tag = "2800"
        Me.Text = "Legendentabelle erstellen"
        Me.tabRows.ResumeLayout(False)
        Me.tabCommon.ResumeLayout(False)
        Me.grpRowtypes.ResumeLayout(False)
        Me.grpRowtypes.PerformLayout()
        Me.grpTable.ResumeLayout(False)
        Me.grpTable.PerformLayout()
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        Me.tabHeaderlines.ResumeLayout(False)
        Me.tabHeaderlines.PerformLayout()
        Me.grpDatalines.ResumeLayout(False)
        Me.grpDatalines.PerformLayout()
        Me.grpHeader.ResumeLayout(False)
        Me.grpHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents lblLayer As System.Windows.Forms.Label
    Friend WithEvents cboLayer As ExtendedComboBox
    Friend WithEvents lblDesignation As System.Windows.Forms.Label
    Friend WithEvents txtHeight As ExtendedTextBox
    Friend WithEvents txtWidth As ExtendedTextBox
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents cmdAddDataCol As System.Windows.Forms.Button
    Friend WithEvents cmdDelDataCol As System.Windows.Forms.Button
    Friend WithEvents lblColumns As System.Windows.Forms.Label
    Public WithEvents lsbColumns As System.Windows.Forms.ListBox
    Friend WithEvents timCtl As System.Windows.Forms.Timer
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents cboDesignation As ExtendedComboBox
    Public WithEvents cmdDelContext As System.Windows.Forms.Button
    Public WithEvents cmdRename As System.Windows.Forms.Button
    Friend WithEvents cboColor As ExtendedColorComboBox
    Friend WithEvents tabRows As System.Windows.Forms.TabControl
    Public WithEvents cmdSpeichern As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Friend WithEvents tabHeaderlines As System.Windows.Forms.TabPage
    Friend WithEvents txtText As ExtendedTextBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents txtTextHeight As ExtendedTextBox
    Friend WithEvents lblTextHeight As System.Windows.Forms.Label
    Friend WithEvents lblTextColor As System.Windows.Forms.Label
    Friend WithEvents cboTextColor As ExtendedColorComboBox
    Friend WithEvents cboTextStyle As ExtendedComboBox
    Friend WithEvents lblColWidth As System.Windows.Forms.Label
    Friend WithEvents txtColWidth As ExtendedTextBox
    Friend WithEvents lblTextStyle As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cboTextAlig As ExtendedComboBox
    Friend WithEvents lblTextAlig As System.Windows.Forms.Label
    Friend WithEvents lblTitleAlig As System.Windows.Forms.Label
    Friend WithEvents cboTitleAlig As ExtendedComboBox
    Friend WithEvents lblTitleStyle As System.Windows.Forms.Label
    Friend WithEvents cboTitleStyle As ExtendedComboBox
    Friend WithEvents cboTitleColor As ExtendedColorComboBox
    Friend WithEvents lblTitleColor As System.Windows.Forms.Label
    Friend WithEvents lblTitleHeight As System.Windows.Forms.Label
    Friend WithEvents txtTitleHeight As ExtendedTextBox
    Friend WithEvents txtTitle As ExtendedTextBox
    Friend WithEvents tabCommon As System.Windows.Forms.TabPage
    Friend WithEvents chkDatalines As System.Windows.Forms.CheckBox
    Friend WithEvents txtRowHeightDl As ExtendedTextBox
    Friend WithEvents lblRowHeightDl As System.Windows.Forms.Label
    Friend WithEvents txtRowCount As ExtendedTextBox
    Friend WithEvents lblRowCount As System.Windows.Forms.Label
    Friend WithEvents chkHeadline As System.Windows.Forms.CheckBox
    Friend WithEvents txtRowHeightHl As ExtendedTextBox
    Friend WithEvents lblRowHeightHl As System.Windows.Forms.Label
    Friend WithEvents chkHeadertexts As System.Windows.Forms.CheckBox
    Friend WithEvents txtRowHeightHt As ExtendedTextBox
    Friend WithEvents lblRowHeightHt As System.Windows.Forms.Label
    Friend WithEvents grpDatalines As System.Windows.Forms.GroupBox
    Friend WithEvents cboDataType As ExtendedComboBox
    Friend WithEvents lblDataType As System.Windows.Forms.Label
    Friend WithEvents lblDataAlig As System.Windows.Forms.Label
    Friend WithEvents cboDataStyle As ExtendedComboBox
    Friend WithEvents txtDataHeight As ExtendedTextBox
    Friend WithEvents cboDataAlig As ExtendedComboBox
    Friend WithEvents lblDataHeight As System.Windows.Forms.Label
    Friend WithEvents lblDataStyle As System.Windows.Forms.Label
    Friend WithEvents lblDataColor As System.Windows.Forms.Label
    Friend WithEvents cboDataColor As ExtendedColorComboBox
    Friend WithEvents grpHeader As System.Windows.Forms.GroupBox
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents grpRowtypes As System.Windows.Forms.GroupBox
    Friend WithEvents grpTable As System.Windows.Forms.GroupBox
    Public WithEvents cmdLocation As System.Windows.Forms.Button
End Class
