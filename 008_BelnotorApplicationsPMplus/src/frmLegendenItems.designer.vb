Partial Class frmLegendenItems
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenItems))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdAnalyzeMulti = New System.Windows.Forms.Button()
        Me.cmdOptions = New System.Windows.Forms.Button()
        Me.cmdSpecification = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.optGrdSym = New System.Windows.Forms.RadioButton()
        Me.optGrdLin = New System.Windows.Forms.RadioButton()
        Me.optGrdAre = New System.Windows.Forms.RadioButton()
        Me.optGrdTxt = New System.Windows.Forms.RadioButton()
        Me.optGrdCir = New System.Windows.Forms.RadioButton()
        Me.optGrdBem = New System.Windows.Forms.RadioButton()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.bnvItems = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bscItems = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorFilterOn = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorFilter = New System.Windows.Forms.ToolStripButton()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.cmdAnalyzeSelect = New System.Windows.Forms.Button()
        Me.cmdTextfield = New System.Windows.Forms.Button()
        Me.txtLabeling = New System.Windows.Forms.TextBox()
        Me.cmdDrawFigures = New System.Windows.Forms.Button()
        Me.cmdFigure = New System.Windows.Forms.Button()
        Me.cmdAnalyzeGroup = New System.Windows.Forms.Button()
        Me.cboZoom = New System.Windows.Forms.ComboBox()
        Me.cmdPosition = New System.Windows.Forms.Button()
        Me.errProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.cmdLegLayout = New System.Windows.Forms.Button()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.txtContext = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtCaption = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.dgvItems = New Belnotor.Applications.Controls.ExtendedDataGridView()
        Me.colRefStatus = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn()
        Me.colFigureReference = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colItemId = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colContextId = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colKey = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colObjectType = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colObjectTypeDisplay = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colReference = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colDocument = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colExternDocument = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colItemCaption = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colItemText = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colItemRectangle = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn()
        Me.colVisible = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn()
        Me.colLayer = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colColor = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colTransparency = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colLinetype = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colLinetypeScale = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colLinesWeight = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colLinesWeightDisplay = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colFile = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colText = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colDesignation = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colDescription = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colScale = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colAngle = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colScale2 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colAngleDisplay = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colWidth = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.colClosed = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn()
        Me.cmsDgvConMnu = New Belnotor.Applications.Controls.ExtendedDataGridContextMenu()
        Me.ExtendedDataGridViewTextBoxColumn1 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn2 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn3 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn4 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn5 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn6 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn7 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn8 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn9 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn10 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn11 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn12 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn13 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn14 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn15 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn16 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn17 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn18 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn19 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn20 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn21 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn22 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn23 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn24 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn25 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn26 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.spbSelection = New Belnotor.Applications.Controls.SplitButton()
        Me.lblSplitButton = New System.Windows.Forms.Label()
        Me.cmdOTypes = New System.Windows.Forms.Button()
        Me.cmdXRefs = New System.Windows.Forms.Button()
        Me.cmdLayer = New System.Windows.Forms.Button()
        Me.chkManuFilter = New System.Windows.Forms.CheckBox()
        Me.cboContext = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cmdRenameContext = New System.Windows.Forms.Button()
        Me.cmdAddContext = New System.Windows.Forms.Button()
        Me.cmdDelContext = New System.Windows.Forms.Button()
        CType(Me.bnvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnvItems.SuspendLayout()
        CType(Me.bscItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpeichern.Location = New System.Drawing.Point(664, 554)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpeichern.Size = New System.Drawing.Size(81, 25)
        Me.cmdSpeichern.TabIndex = 36
        Me.cmdSpeichern.Tag = "402"
        Me.cmdSpeichern.Text = "&Übernehmen"
        Me.cmdSpeichern.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(751, 554)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 37
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(577, 554)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 35
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(9, 554)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(86, 25)
        Me.cmdHilfe.TabIndex = 22
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdAnalyzeMulti
        '
        Me.cmdAnalyzeMulti.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalyzeMulti.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalyzeMulti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalyzeMulti.Location = New System.Drawing.Point(379, 104)
        Me.cmdAnalyzeMulti.Name = "cmdAnalyzeMulti"
        Me.cmdAnalyzeMulti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalyzeMulti.Size = New System.Drawing.Size(81, 25)
        Me.cmdAnalyzeMulti.TabIndex = 45
        Me.cmdAnalyzeMulti.Tag = ""
        Me.cmdAnalyzeMulti.Text = "Lesen"
        Me.cmdAnalyzeMulti.UseVisualStyleBackColor = False
        '
        'cmdOptions
        '
        Me.cmdOptions.Location = New System.Drawing.Point(733, 97)
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.Size = New System.Drawing.Size(99, 25)
        Me.cmdOptions.TabIndex = 41
        Me.cmdOptions.Text = "Optionen"
        Me.cmdOptions.UseVisualStyleBackColor = True
        '
        'cmdSpecification
        '
        Me.cmdSpecification.Location = New System.Drawing.Point(733, 66)
        Me.cmdSpecification.Name = "cmdSpecification"
        Me.cmdSpecification.Size = New System.Drawing.Size(99, 25)
        Me.cmdSpecification.TabIndex = 42
        Me.cmdSpecification.Text = "Optionen"
        Me.cmdSpecification.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(467, 128)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(36, 26)
        Me.Button3.TabIndex = 40
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(550, 95)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(31, 26)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(509, 96)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(35, 26)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'optGrdSym
        '
        Me.optGrdSym.Appearance = System.Windows.Forms.Appearance.Button
        Me.optGrdSym.AutoSize = True
        Me.optGrdSym.Checked = True
        Me.optGrdSym.Enabled = False
        Me.optGrdSym.Location = New System.Drawing.Point(9, 240)
        Me.optGrdSym.Name = "optGrdSym"
        Me.optGrdSym.Size = New System.Drawing.Size(57, 23)
        Me.optGrdSym.TabIndex = 52
        Me.optGrdSym.TabStop = True
        Me.optGrdSym.Tag = "2450"
        Me.optGrdSym.Text = "Symbole"
        Me.optGrdSym.UseVisualStyleBackColor = True
        '
        'optGrdLin
        '
        Me.optGrdLin.Appearance = System.Windows.Forms.Appearance.Button
        Me.optGrdLin.AutoSize = True
        Me.optGrdLin.Enabled = False
        Me.optGrdLin.Location = New System.Drawing.Point(70, 240)
        Me.optGrdLin.Name = "optGrdLin"
        Me.optGrdLin.Size = New System.Drawing.Size(113, 23)
        Me.optGrdLin.TabIndex = 52
        Me.optGrdLin.Tag = "2461"
        Me.optGrdLin.Text = "Linien und Polylinien"
        Me.optGrdLin.UseVisualStyleBackColor = True
        '
        'optGrdAre
        '
        Me.optGrdAre.Appearance = System.Windows.Forms.Appearance.Button
        Me.optGrdAre.AutoSize = True
        Me.optGrdAre.Enabled = False
        Me.optGrdAre.Location = New System.Drawing.Point(189, 240)
        Me.optGrdAre.Name = "optGrdAre"
        Me.optGrdAre.Size = New System.Drawing.Size(55, 23)
        Me.optGrdAre.TabIndex = 52
        Me.optGrdAre.Tag = "2452"
        Me.optGrdAre.Text = "Flächen"
        Me.optGrdAre.UseVisualStyleBackColor = True
        '
        'optGrdTxt
        '
        Me.optGrdTxt.Appearance = System.Windows.Forms.Appearance.Button
        Me.optGrdTxt.AutoSize = True
        Me.optGrdTxt.Enabled = False
        Me.optGrdTxt.Location = New System.Drawing.Point(250, 240)
        Me.optGrdTxt.Name = "optGrdTxt"
        Me.optGrdTxt.Size = New System.Drawing.Size(44, 23)
        Me.optGrdTxt.TabIndex = 52
        Me.optGrdTxt.Tag = "2453"
        Me.optGrdTxt.Text = "Texte"
        Me.optGrdTxt.UseVisualStyleBackColor = True
        '
        'optGrdCir
        '
        Me.optGrdCir.Appearance = System.Windows.Forms.Appearance.Button
        Me.optGrdCir.AutoSize = True
        Me.optGrdCir.Enabled = False
        Me.optGrdCir.Location = New System.Drawing.Point(300, 240)
        Me.optGrdCir.Name = "optGrdCir"
        Me.optGrdCir.Size = New System.Drawing.Size(101, 23)
        Me.optGrdCir.TabIndex = 52
        Me.optGrdCir.Tag = "2462"
        Me.optGrdCir.Text = "Kreise und Bögen"
        Me.optGrdCir.UseVisualStyleBackColor = True
        '
        'optGrdBem
        '
        Me.optGrdBem.Appearance = System.Windows.Forms.Appearance.Button
        Me.optGrdBem.AutoSize = True
        Me.optGrdBem.Enabled = False
        Me.optGrdBem.Location = New System.Drawing.Point(406, 240)
        Me.optGrdBem.Name = "optGrdBem"
        Me.optGrdBem.Size = New System.Drawing.Size(68, 23)
        Me.optGrdBem.TabIndex = 52
        Me.optGrdBem.Tag = "2458"
        Me.optGrdBem.Text = "Bemaßung"
        Me.optGrdBem.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(550, 68)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(31, 21)
        Me.Button4.TabIndex = 55
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(9, 214)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(235, 20)
        Me.TextBox1.TabIndex = 56
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(509, 68)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(35, 21)
        Me.Button5.TabIndex = 57
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(466, 66)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(37, 25)
        Me.Button6.TabIndex = 58
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'bnvItems
        '
        Me.bnvItems.AddNewItem = Nothing
        Me.bnvItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bnvItems.BindingSource = Me.bscItems
        Me.bnvItems.CountItem = Me.BindingNavigatorCountItem
        Me.bnvItems.DeleteItem = Nothing
        Me.bnvItems.Dock = System.Windows.Forms.DockStyle.None
        Me.bnvItems.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorFilterOn, Me.BindingNavigatorFilter})
        Me.bnvItems.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.bnvItems.Location = New System.Drawing.Point(9, 521)
        Me.bnvItems.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.bnvItems.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.bnvItems.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.bnvItems.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.bnvItems.Name = "bnvItems"
        Me.bnvItems.PositionItem = Me.BindingNavigatorPositionItem
        Me.bnvItems.Size = New System.Drawing.Size(363, 23)
        Me.bnvItems.TabIndex = 59
        Me.bnvItems.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(44, 15)
        Me.BindingNavigatorCountItem.Text = "von {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Die Gesamtanzahl der Elemente."
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMoveFirstItem.Text = "Erste verschieben"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMovePreviousItem.Text = "Vorherige verschieben"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 23)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Aktuelle Position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMoveNextItem.Text = "Nächste verschieben"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMoveLastItem.Text = "Letzte verschieben"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'BindingNavigatorFilterOn
        '
        Me.BindingNavigatorFilterOn.AutoSize = False
        Me.BindingNavigatorFilterOn.CheckOnClick = True
        Me.BindingNavigatorFilterOn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorFilterOn.Enabled = False
        Me.BindingNavigatorFilterOn.Image = CType(resources.GetObject("BindingNavigatorFilterOn.Image"), System.Drawing.Image)
        Me.BindingNavigatorFilterOn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BindingNavigatorFilterOn.Name = "BindingNavigatorFilterOn"
        Me.BindingNavigatorFilterOn.Size = New System.Drawing.Size(85, 19)
        Me.BindingNavigatorFilterOn.Text = "Filter ein/aus"
        '
        'BindingNavigatorFilter
        '
        Me.BindingNavigatorFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorFilter.Enabled = False
        Me.BindingNavigatorFilter.Image = CType(resources.GetObject("BindingNavigatorFilter.Image"), System.Drawing.Image)
        Me.BindingNavigatorFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BindingNavigatorFilter.Name = "BindingNavigatorFilter"
        Me.BindingNavigatorFilter.Size = New System.Drawing.Size(40, 19)
        Me.BindingNavigatorFilter.Tag = "2765"
        Me.BindingNavigatorFilter.Text = "Filter:"
        Me.BindingNavigatorFilter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(467, 97)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(36, 25)
        Me.Button7.TabIndex = 55
        Me.Button7.Text = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(509, 126)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(35, 25)
        Me.Button8.TabIndex = 61
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'cmdAnalyzeSelect
        '
        Me.cmdAnalyzeSelect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalyzeSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalyzeSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalyzeSelect.Location = New System.Drawing.Point(379, 73)
        Me.cmdAnalyzeSelect.Name = "cmdAnalyzeSelect"
        Me.cmdAnalyzeSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalyzeSelect.Size = New System.Drawing.Size(81, 25)
        Me.cmdAnalyzeSelect.TabIndex = 45
        Me.cmdAnalyzeSelect.Tag = ""
        Me.cmdAnalyzeSelect.Text = "Objekte"
        Me.cmdAnalyzeSelect.UseVisualStyleBackColor = False
        '
        'cmdTextfield
        '
        Me.cmdTextfield.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTextfield.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTextfield.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTextfield.Location = New System.Drawing.Point(292, 73)
        Me.cmdTextfield.Name = "cmdTextfield"
        Me.cmdTextfield.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTextfield.Size = New System.Drawing.Size(81, 25)
        Me.cmdTextfield.TabIndex = 45
        Me.cmdTextfield.Tag = ""
        Me.cmdTextfield.Text = "Textfeld"
        Me.cmdTextfield.UseVisualStyleBackColor = False
        '
        'txtLabeling
        '
        Me.txtLabeling.AcceptsReturn = True
        Me.txtLabeling.AcceptsTab = True
        Me.txtLabeling.Location = New System.Drawing.Point(16, 68)
        Me.txtLabeling.Multiline = True
        Me.txtLabeling.Name = "txtLabeling"
        Me.txtLabeling.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtLabeling.Size = New System.Drawing.Size(250, 69)
        Me.txtLabeling.TabIndex = 62
        Me.txtLabeling.WordWrap = False
        '
        'cmdDrawFigures
        '
        Me.cmdDrawFigures.Location = New System.Drawing.Point(16, 171)
        Me.cmdDrawFigures.Name = "cmdDrawFigures"
        Me.cmdDrawFigures.Size = New System.Drawing.Size(81, 25)
        Me.cmdDrawFigures.TabIndex = 63
        Me.cmdDrawFigures.Text = "Zeichnen"
        Me.cmdDrawFigures.UseVisualStyleBackColor = True
        '
        'cmdFigure
        '
        Me.cmdFigure.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFigure.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFigure.Enabled = False
        Me.cmdFigure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFigure.Location = New System.Drawing.Point(103, 171)
        Me.cmdFigure.Name = "cmdFigure"
        Me.cmdFigure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFigure.Size = New System.Drawing.Size(81, 25)
        Me.cmdFigure.TabIndex = 47
        Me.cmdFigure.Tag = ""
        Me.cmdFigure.Text = "Abbildung"
        Me.cmdFigure.UseVisualStyleBackColor = False
        '
        'cmdAnalyzeGroup
        '
        Me.cmdAnalyzeGroup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalyzeGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalyzeGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalyzeGroup.Location = New System.Drawing.Point(16, 140)
        Me.cmdAnalyzeGroup.Name = "cmdAnalyzeGroup"
        Me.cmdAnalyzeGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalyzeGroup.Size = New System.Drawing.Size(81, 25)
        Me.cmdAnalyzeGroup.TabIndex = 64
        Me.cmdAnalyzeGroup.Tag = ""
        Me.cmdAnalyzeGroup.Text = "Gruppe"
        Me.cmdAnalyzeGroup.UseVisualStyleBackColor = False
        '
        'cboZoom
        '
        Me.cboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoom.FormattingEnabled = True
        Me.cboZoom.Location = New System.Drawing.Point(452, 160)
        Me.cboZoom.Name = "cboZoom"
        Me.cboZoom.Size = New System.Drawing.Size(152, 21)
        Me.cboZoom.TabIndex = 65
        '
        'cmdPosition
        '
        Me.cmdPosition.Location = New System.Drawing.Point(733, 126)
        Me.cmdPosition.Name = "cmdPosition"
        Me.cmdPosition.Size = New System.Drawing.Size(99, 25)
        Me.cmdPosition.TabIndex = 41
        Me.cmdPosition.Text = "Position"
        Me.cmdPosition.UseVisualStyleBackColor = True
        '
        'errProv
        '
        Me.errProv.ContainerControl = Me
        '
        'picPreview
        '
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreview.Location = New System.Drawing.Point(292, 135)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(144, 90)
        Me.picPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPreview.TabIndex = 67
        Me.picPreview.TabStop = False
        '
        'cmdLegLayout
        '
        Me.cmdLegLayout.Location = New System.Drawing.Point(733, 156)
        Me.cmdLegLayout.Name = "cmdLegLayout"
        Me.cmdLegLayout.Size = New System.Drawing.Size(99, 25)
        Me.cmdLegLayout.TabIndex = 41
        Me.cmdLegLayout.Text = "Position"
        Me.cmdLegLayout.UseVisualStyleBackColor = True
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'txtContext
        '
        Me.txtContext.AllowedBlank = False
        Me.txtContext.AllowedNull = True
        Me.txtContext.AutoTextAlign = True
        Me.txtContext.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtContext.ButtonDistanceLeft = 3
        Me.txtContext.ButtonDistanceTop = -3
        Me.txtContext.ButtonHeight = 26
        Me.txtContext.ButtonTag = ""
        Me.txtContext.ButtonText = "Durchsuchen ..."
        Me.txtContext.ButtonToolTipText = ""
        Me.txtContext.ButtonWidth = 100
        Me.txtContext.DefaultNumericValue = 0R
        Me.txtContext.DialogDescription = "Ordner wählen"
        Me.txtContext.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtContext.DialogTag = ""
        Me.txtContext.DialogTitle = "Datei wählen"
        Me.txtContext.ErrorHandlerTag = "300"
        Me.txtContext.ErrorTag = ""
        Me.txtContext.ErrorText = "Ungültiger Wert!"
        Me.txtContext.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtContext.InvalidChar = ""
        Me.txtContext.InvalidCharTag = ""
        Me.txtContext.Location = New System.Drawing.Point(322, 27)
        Me.txtContext.MaxValue = Nothing
        Me.txtContext.MinValue = Nothing
        Me.txtContext.Name = "txtContext"
        Me.txtContext.ShowButton = False
        Me.txtContext.ShowDialog = True
        Me.txtContext.Size = New System.Drawing.Size(114, 20)
        Me.txtContext.TabIndex = 66
        Me.txtContext.TotalWidth = 217
        Me.txtContext.Visible = False
        '
        'txtCaption
        '
        Me.txtCaption.AllowedBlank = True
        Me.txtCaption.AllowedNull = True
        Me.txtCaption.AutoTextAlign = True
        Me.txtCaption.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCaption.ButtonDistanceLeft = 3
        Me.txtCaption.ButtonDistanceTop = -3
        Me.txtCaption.ButtonHeight = 26
        Me.txtCaption.ButtonTag = ""
        Me.txtCaption.ButtonText = "Durchsuchen ..."
        Me.txtCaption.ButtonToolTipText = ""
        Me.txtCaption.ButtonWidth = 100
        Me.txtCaption.DefaultNumericValue = 0R
        Me.txtCaption.DialogDescription = "Ordner wählen"
        Me.txtCaption.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtCaption.DialogTag = ""
        Me.txtCaption.DialogTitle = "Datei wählen"
        Me.txtCaption.Enabled = False
        Me.txtCaption.ErrorHandlerTag = "300"
        Me.txtCaption.ErrorTag = ""
        Me.txtCaption.ErrorText = "Ungültiger Wert!"
        Me.txtCaption.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtCaption.InvalidChar = ""
        Me.txtCaption.InvalidCharTag = ""
        Me.txtCaption.Location = New System.Drawing.Point(452, 187)
        Me.txtCaption.MaxValue = Nothing
        Me.txtCaption.MinValue = Nothing
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.ShowButton = False
        Me.txtCaption.ShowDialog = True
        Me.txtCaption.Size = New System.Drawing.Size(152, 20)
        Me.txtCaption.TabIndex = 60
        Me.txtCaption.TotalWidth = 255
        '
        'dgvItems
        '
        Me.dgvItems.AllowUserToAddRows = False
        Me.dgvItems.AllowUserToOrderColumns = True
        Me.dgvItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvItems.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvItems.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvItems.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvItems.ButtonHeightStrain = -2
        Me.dgvItems.ButtonMovementX = -1
        Me.dgvItems.ButtonMovementY = -1
        Me.dgvItems.CellButtonTag = ""
        Me.dgvItems.CellButtonText = "..."
        Me.dgvItems.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvItems.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvItems.ColumnHeadersVisible = False
        Me.dgvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRefStatus, Me.colFigureReference, Me.colItemId, Me.colContextId, Me.colKey, Me.colObjectType, Me.colObjectTypeDisplay, Me.colReference, Me.colDocument, Me.colExternDocument, Me.colItemCaption, Me.colItemText, Me.colItemRectangle, Me.colVisible, Me.colLayer, Me.colColor, Me.colTransparency, Me.colLinetype, Me.colLinetypeScale, Me.colLinesWeight, Me.colLinesWeightDisplay, Me.colFile, Me.colText, Me.colDesignation, Me.colDescription, Me.colScale, Me.colAngle, Me.colScale2, Me.colAngleDisplay, Me.colWidth, Me.colClosed})
        Me.dgvItems.ContextMenuStrip = Me.cmsDgvConMnu
        Me.dgvItems.DeleteRowByKey = False
        Me.dgvItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvItems.ErrorLabel = Nothing
        Me.dgvItems.ErrorLabelMovementX = 0
        Me.dgvItems.ErrorLabelMovementY = 2
        Me.dgvItems.ErrorType = False
        Me.dgvItems.FilterColumn = 0
        Me.dgvItems.FilterPictureBox = Nothing
        Me.dgvItems.FilterPictureMovementX = -2
        Me.dgvItems.FilterPictureMovementY = 1
        Me.dgvItems.ForeColorReadOnly = System.Drawing.SystemColors.InactiveCaptionText
        Me.dgvItems.GroupedColor = False
        Me.dgvItems.Location = New System.Drawing.Point(9, 267)
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.Size = New System.Drawing.Size(822, 251)
        Me.dgvItems.SqlLines = Nothing
        Me.dgvItems.TabIndex = 54
        Me.dgvItems.ValidatingRow = False
        '
        'colRefStatus
        '
        Me.colRefStatus.AllowedNull = True
        Me.colRefStatus.DataPropertyName = "Status"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle1.NullValue = False
        Me.colRefStatus.DefaultCellStyle = DataGridViewCellStyle1
        ' Popup, as designed, is refused by Mono's DataGridViewCheckBoxColumn; Flat draws the same box.
        Me.colRefStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colRefStatus.HeaderText = "Abbildung"
        Me.colRefStatus.Name = "colRefStatus"
        Me.colRefStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colRefStatus.RessoureTag = "2388"
        Me.colRefStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colRefStatus.Width = 60
        '
        'colFigureReference
        '
        Me.colFigureReference.AllowedBlank = True
        Me.colFigureReference.AllowedNull = True
        Me.colFigureReference.AutoTextAlign = True
        Me.colFigureReference.ButtonHeight = 0
        Me.colFigureReference.ButtonTag = ""
        Me.colFigureReference.ButtonText = "..."
        Me.colFigureReference.ButtonToolTipText = ""
        Me.colFigureReference.ButtonWidth = 26
        Me.colFigureReference.DataPropertyName = "FigureReference"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Navy
        Me.colFigureReference.DefaultCellStyle = DataGridViewCellStyle2
        Me.colFigureReference.DialogDefaultPath = ""
        Me.colFigureReference.DialogDescription = "Ordner wählen"
        Me.colFigureReference.DialogFileName = ""
        Me.colFigureReference.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colFigureReference.DialogTag = ""
        Me.colFigureReference.DialogTitle = "Datei wählen"
        Me.colFigureReference.HeaderText = "FigureReference"
        Me.colFigureReference.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colFigureReference.InvalidChar = ""
        Me.colFigureReference.InvalidCharTag = ""
        Me.colFigureReference.MaxLength = 32767
        Me.colFigureReference.MaxValue = Nothing
        Me.colFigureReference.MinimumWidth = 35
        Me.colFigureReference.MinValue = Nothing
        Me.colFigureReference.Name = "colFigureReference"
        Me.colFigureReference.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colFigureReference.RessoureTag = ""
        Me.colFigureReference.ShowButton = False
        Me.colFigureReference.ShowDialog = True
        Me.colFigureReference.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colFigureReference.Visible = False
        '
        'colItemId
        '
        Me.colItemId.AllowedBlank = True
        Me.colItemId.AllowedNull = True
        Me.colItemId.AutoTextAlign = True
        Me.colItemId.ButtonHeight = 0
        Me.colItemId.ButtonTag = ""
        Me.colItemId.ButtonText = "..."
        Me.colItemId.ButtonToolTipText = ""
        Me.colItemId.ButtonWidth = 26
        Me.colItemId.DataPropertyName = "ItemId"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Navy
        Me.colItemId.DefaultCellStyle = DataGridViewCellStyle3
        Me.colItemId.DialogDefaultPath = ""
        Me.colItemId.DialogDescription = "Ordner wählen"
        Me.colItemId.DialogFileName = ""
        Me.colItemId.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colItemId.DialogTag = ""
        Me.colItemId.DialogTitle = "Datei wählen"
        Me.colItemId.HeaderText = "ItemId"
        Me.colItemId.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colItemId.InvalidChar = ""
        Me.colItemId.InvalidCharTag = ""
        Me.colItemId.MaxLength = 32767
        Me.colItemId.MaxValue = Nothing
        Me.colItemId.MinValue = Nothing
        Me.colItemId.Name = "colItemId"
        Me.colItemId.RessoureTag = ""
        Me.colItemId.ShowButton = False
        Me.colItemId.ShowDialog = True
        Me.colItemId.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colItemId.Visible = False
        '
        'colContextId
        '
        Me.colContextId.AllowedBlank = True
        Me.colContextId.AllowedNull = True
        Me.colContextId.AutoTextAlign = True
        Me.colContextId.ButtonHeight = 0
        Me.colContextId.ButtonTag = ""
        Me.colContextId.ButtonText = "..."
        Me.colContextId.ButtonToolTipText = ""
        Me.colContextId.ButtonWidth = 26
        Me.colContextId.DataPropertyName = "ContextId"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Navy
        Me.colContextId.DefaultCellStyle = DataGridViewCellStyle4
        Me.colContextId.DialogDefaultPath = ""
        Me.colContextId.DialogDescription = "Ordner wählen"
        Me.colContextId.DialogFileName = ""
        Me.colContextId.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colContextId.DialogTag = ""
        Me.colContextId.DialogTitle = "Datei wählen"
        Me.colContextId.HeaderText = "ContextId"
        Me.colContextId.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colContextId.InvalidChar = ""
        Me.colContextId.InvalidCharTag = ""
        Me.colContextId.MaxLength = 32767
        Me.colContextId.MaxValue = Nothing
        Me.colContextId.MinValue = Nothing
        Me.colContextId.Name = "colContextId"
        Me.colContextId.RessoureTag = ""
        Me.colContextId.ShowButton = False
        Me.colContextId.ShowDialog = True
        Me.colContextId.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colContextId.Visible = False
        '
        'colKey
        '
        Me.colKey.AllowedBlank = True
        Me.colKey.AllowedNull = True
        Me.colKey.AutoTextAlign = True
        Me.colKey.ButtonHeight = 0
        Me.colKey.ButtonTag = ""
        Me.colKey.ButtonText = "..."
        Me.colKey.ButtonToolTipText = ""
        Me.colKey.ButtonWidth = 26
        Me.colKey.DataPropertyName = "Key"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Navy
        Me.colKey.DefaultCellStyle = DataGridViewCellStyle5
        Me.colKey.DialogDefaultPath = ""
        Me.colKey.DialogDescription = "Ordner wählen"
        Me.colKey.DialogFileName = ""
        Me.colKey.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colKey.DialogTag = ""
        Me.colKey.DialogTitle = "Datei wählen"
        Me.colKey.HeaderText = "Key"
        Me.colKey.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colKey.InvalidChar = ""
        Me.colKey.InvalidCharTag = ""
        Me.colKey.MaxLength = 32767
        Me.colKey.MaxValue = Nothing
        Me.colKey.MinValue = Nothing
        Me.colKey.Name = "colKey"
        Me.colKey.RessoureTag = ""
        Me.colKey.ShowButton = False
        Me.colKey.ShowDialog = True
        Me.colKey.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colKey.Visible = False
        '
        'colObjectType
        '
        Me.colObjectType.AllowedBlank = True
        Me.colObjectType.AllowedNull = True
        Me.colObjectType.AutoTextAlign = True
        Me.colObjectType.ButtonHeight = 0
        Me.colObjectType.ButtonTag = ""
        Me.colObjectType.ButtonText = "..."
        Me.colObjectType.ButtonToolTipText = ""
        Me.colObjectType.ButtonWidth = 26
        Me.colObjectType.DataPropertyName = "ObjectType"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colObjectType.DefaultCellStyle = DataGridViewCellStyle6
        Me.colObjectType.DialogDefaultPath = ""
        Me.colObjectType.DialogDescription = "Ordner wählen"
        Me.colObjectType.DialogFileName = ""
        Me.colObjectType.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colObjectType.DialogTag = ""
        Me.colObjectType.DialogTitle = "Datei wählen"
        Me.colObjectType.HeaderText = "ObjectType"
        Me.colObjectType.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colObjectType.InvalidChar = ""
        Me.colObjectType.InvalidCharTag = ""
        Me.colObjectType.MaxLength = 32767
        Me.colObjectType.MaxValue = Nothing
        Me.colObjectType.MinValue = Nothing
        Me.colObjectType.Name = "colObjectType"
        Me.colObjectType.RessoureTag = "2371"
        Me.colObjectType.ShowButton = False
        Me.colObjectType.ShowDialog = True
        Me.colObjectType.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colObjectType.Visible = False
        '
        'colObjectTypeDisplay
        '
        Me.colObjectTypeDisplay.AllowedBlank = True
        Me.colObjectTypeDisplay.AllowedNull = True
        Me.colObjectTypeDisplay.AutoTextAlign = True
        Me.colObjectTypeDisplay.ButtonHeight = 0
        Me.colObjectTypeDisplay.ButtonTag = ""
        Me.colObjectTypeDisplay.ButtonText = "..."
        Me.colObjectTypeDisplay.ButtonToolTipText = ""
        Me.colObjectTypeDisplay.ButtonWidth = 26
        Me.colObjectTypeDisplay.DataPropertyName = "ObjectTypeDisplay"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colObjectTypeDisplay.DefaultCellStyle = DataGridViewCellStyle7
        Me.colObjectTypeDisplay.DialogDefaultPath = ""
        Me.colObjectTypeDisplay.DialogDescription = "Ordner wählen"
        Me.colObjectTypeDisplay.DialogFileName = ""
        Me.colObjectTypeDisplay.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colObjectTypeDisplay.DialogTag = ""
        Me.colObjectTypeDisplay.DialogTitle = "Datei wählen"
        Me.colObjectTypeDisplay.HeaderText = "ObjectTypeDisplay"
        Me.colObjectTypeDisplay.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colObjectTypeDisplay.InvalidChar = ""
        Me.colObjectTypeDisplay.InvalidCharTag = ""
        Me.colObjectTypeDisplay.MaxLength = 32767
        Me.colObjectTypeDisplay.MaxValue = Nothing
        Me.colObjectTypeDisplay.MinValue = Nothing
        Me.colObjectTypeDisplay.Name = "colObjectTypeDisplay"
        Me.colObjectTypeDisplay.RessoureTag = "2464"
        Me.colObjectTypeDisplay.ShowButton = False
        Me.colObjectTypeDisplay.ShowDialog = True
        Me.colObjectTypeDisplay.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colReference
        '
        Me.colReference.AllowedBlank = True
        Me.colReference.AllowedNull = True
        Me.colReference.AutoTextAlign = True
        Me.colReference.ButtonHeight = 0
        Me.colReference.ButtonTag = ""
        Me.colReference.ButtonText = "..."
        Me.colReference.ButtonToolTipText = ""
        Me.colReference.ButtonWidth = 26
        Me.colReference.DataPropertyName = "Reference"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Navy
        Me.colReference.DefaultCellStyle = DataGridViewCellStyle8
        Me.colReference.DialogDefaultPath = ""
        Me.colReference.DialogDescription = "Ordner wählen"
        Me.colReference.DialogFileName = ""
        Me.colReference.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colReference.DialogTag = ""
        Me.colReference.DialogTitle = "Datei wählen"
        Me.colReference.HeaderText = "Reference"
        Me.colReference.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colReference.InvalidChar = ""
        Me.colReference.InvalidCharTag = ""
        Me.colReference.MaxLength = 32767
        Me.colReference.MaxValue = Nothing
        Me.colReference.MinValue = Nothing
        Me.colReference.Name = "colReference"
        Me.colReference.RessoureTag = "2337"
        Me.colReference.ShowButton = False
        Me.colReference.ShowDialog = True
        Me.colReference.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colReference.Visible = False
        '
        'colDocument
        '
        Me.colDocument.AllowedBlank = True
        Me.colDocument.AllowedNull = True
        Me.colDocument.AutoTextAlign = True
        Me.colDocument.ButtonHeight = 0
        Me.colDocument.ButtonTag = ""
        Me.colDocument.ButtonText = "..."
        Me.colDocument.ButtonToolTipText = ""
        Me.colDocument.ButtonWidth = 26
        Me.colDocument.DataPropertyName = "Document"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colDocument.DefaultCellStyle = DataGridViewCellStyle9
        Me.colDocument.DialogDefaultPath = ""
        Me.colDocument.DialogDescription = "Ordner wählen"
        Me.colDocument.DialogFileName = ""
        Me.colDocument.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colDocument.DialogTag = ""
        Me.colDocument.DialogTitle = "Datei wählen"
        Me.colDocument.HeaderText = "Document"
        Me.colDocument.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colDocument.InvalidChar = ""
        Me.colDocument.InvalidCharTag = ""
        Me.colDocument.MaxLength = 32767
        Me.colDocument.MaxValue = Nothing
        Me.colDocument.MinValue = Nothing
        Me.colDocument.Name = "colDocument"
        Me.colDocument.RessoureTag = "2382"
        Me.colDocument.ShowButton = False
        Me.colDocument.ShowDialog = True
        Me.colDocument.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colExternDocument
        '
        Me.colExternDocument.AllowedBlank = True
        Me.colExternDocument.AllowedNull = True
        Me.colExternDocument.AutoTextAlign = True
        Me.colExternDocument.ButtonHeight = 0
        Me.colExternDocument.ButtonTag = ""
        Me.colExternDocument.ButtonText = "..."
        Me.colExternDocument.ButtonToolTipText = ""
        Me.colExternDocument.ButtonWidth = 26
        Me.colExternDocument.DataPropertyName = "ExternDocument"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colExternDocument.DefaultCellStyle = DataGridViewCellStyle10
        Me.colExternDocument.DialogDefaultPath = ""
        Me.colExternDocument.DialogDescription = "Ordner wählen"
        Me.colExternDocument.DialogFileName = ""
        Me.colExternDocument.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colExternDocument.DialogTag = ""
        Me.colExternDocument.DialogTitle = "Datei wählen"
        Me.colExternDocument.HeaderText = "ExternDocument"
        Me.colExternDocument.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colExternDocument.InvalidChar = ""
        Me.colExternDocument.InvalidCharTag = ""
        Me.colExternDocument.MaxLength = 32767
        Me.colExternDocument.MaxValue = Nothing
        Me.colExternDocument.MinValue = Nothing
        Me.colExternDocument.Name = "colExternDocument"
        Me.colExternDocument.RessoureTag = "2374"
        Me.colExternDocument.ShowButton = False
        Me.colExternDocument.ShowDialog = True
        Me.colExternDocument.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colItemCaption
        '
        Me.colItemCaption.AllowedBlank = True
        Me.colItemCaption.AllowedNull = True
        Me.colItemCaption.AutoTextAlign = True
        Me.colItemCaption.ButtonHeight = 0
        Me.colItemCaption.ButtonTag = ""
        Me.colItemCaption.ButtonText = "..."
        Me.colItemCaption.ButtonToolTipText = ""
        Me.colItemCaption.ButtonWidth = 26
        Me.colItemCaption.DataPropertyName = "ItemCaption"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colItemCaption.DefaultCellStyle = DataGridViewCellStyle11
        Me.colItemCaption.DialogDefaultPath = ""
        Me.colItemCaption.DialogDescription = "Ordner wählen"
        Me.colItemCaption.DialogFileName = ""
        Me.colItemCaption.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colItemCaption.DialogTag = ""
        Me.colItemCaption.DialogTitle = "Datei wählen"
        Me.colItemCaption.HeaderText = "ItemCaption"
        Me.colItemCaption.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colItemCaption.InvalidChar = ""
        Me.colItemCaption.InvalidCharTag = ""
        Me.colItemCaption.MaxLength = 32767
        Me.colItemCaption.MaxValue = Nothing
        Me.colItemCaption.MinValue = Nothing
        Me.colItemCaption.Name = "colItemCaption"
        Me.colItemCaption.RessoureTag = "2376"
        Me.colItemCaption.ShowButton = False
        Me.colItemCaption.ShowDialog = True
        Me.colItemCaption.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colItemText
        '
        Me.colItemText.AllowedBlank = True
        Me.colItemText.AllowedNull = True
        Me.colItemText.AutoTextAlign = True
        Me.colItemText.ButtonHeight = 0
        Me.colItemText.ButtonTag = ""
        Me.colItemText.ButtonText = "..."
        Me.colItemText.ButtonToolTipText = ""
        Me.colItemText.ButtonWidth = 26
        Me.colItemText.DataPropertyName = "ItemText"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colItemText.DefaultCellStyle = DataGridViewCellStyle12
        Me.colItemText.DialogDefaultPath = ""
        Me.colItemText.DialogDescription = "Ordner wählen"
        Me.colItemText.DialogFileName = ""
        Me.colItemText.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colItemText.DialogTag = ""
        Me.colItemText.DialogTitle = "Datei wählen"
        Me.colItemText.HeaderText = "ItemText"
        Me.colItemText.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colItemText.InvalidChar = ""
        Me.colItemText.InvalidCharTag = ""
        Me.colItemText.MaxLength = 32767
        Me.colItemText.MaxValue = Nothing
        Me.colItemText.MinValue = Nothing
        Me.colItemText.Name = "colItemText"
        Me.colItemText.RessoureTag = "2383"
        Me.colItemText.ShowButton = False
        Me.colItemText.ShowDialog = True
        Me.colItemText.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colItemRectangle
        '
        Me.colItemRectangle.AllowedNull = True
        Me.colItemRectangle.DataPropertyName = "ItemRectangle"
        Me.colItemRectangle.HeaderText = "ItemRectangle"
        Me.colItemRectangle.Name = "colItemRectangle"
        Me.colItemRectangle.RessoureTag = "2378"
        Me.colItemRectangle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colVisible
        '
        Me.colVisible.AllowedNull = True
        Me.colVisible.DataPropertyName = "Visible"
        Me.colVisible.HeaderText = "Visible"
        Me.colVisible.Name = "colVisible"
        Me.colVisible.RessoureTag = "2379"
        Me.colVisible.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colLayer
        '
        Me.colLayer.AllowedBlank = True
        Me.colLayer.AllowedNull = True
        Me.colLayer.AutoTextAlign = True
        Me.colLayer.ButtonHeight = 0
        Me.colLayer.ButtonTag = ""
        Me.colLayer.ButtonText = "..."
        Me.colLayer.ButtonToolTipText = ""
        Me.colLayer.ButtonWidth = 26
        Me.colLayer.DataPropertyName = "Layer"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colLayer.DefaultCellStyle = DataGridViewCellStyle13
        Me.colLayer.DialogDefaultPath = ""
        Me.colLayer.DialogDescription = "Ordner wählen"
        Me.colLayer.DialogFileName = ""
        Me.colLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colLayer.DialogTag = ""
        Me.colLayer.DialogTitle = "Datei wählen"
        Me.colLayer.HeaderText = "Layer"
        Me.colLayer.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colLayer.InvalidChar = ""
        Me.colLayer.InvalidCharTag = ""
        Me.colLayer.MaxLength = 32767
        Me.colLayer.MaxValue = Nothing
        Me.colLayer.MinValue = Nothing
        Me.colLayer.Name = "colLayer"
        Me.colLayer.RessoureTag = "2302"
        Me.colLayer.ShowButton = False
        Me.colLayer.ShowDialog = True
        Me.colLayer.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colColor
        '
        Me.colColor.AllowedBlank = True
        Me.colColor.AllowedNull = True
        Me.colColor.AutoTextAlign = True
        Me.colColor.ButtonHeight = 0
        Me.colColor.ButtonTag = ""
        Me.colColor.ButtonText = "..."
        Me.colColor.ButtonToolTipText = ""
        Me.colColor.ButtonWidth = 26
        Me.colColor.DataPropertyName = "Color"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colColor.DefaultCellStyle = DataGridViewCellStyle14
        Me.colColor.DialogDefaultPath = ""
        Me.colColor.DialogDescription = "Ordner wählen"
        Me.colColor.DialogFileName = ""
        Me.colColor.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colColor.DialogTag = ""
        Me.colColor.DialogTitle = "Datei wählen"
        Me.colColor.HeaderText = "Color"
        Me.colColor.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colColor.InvalidChar = ""
        Me.colColor.InvalidCharTag = ""
        Me.colColor.MaxLength = 32767
        Me.colColor.MaxValue = Nothing
        Me.colColor.MinValue = Nothing
        Me.colColor.Name = "colColor"
        Me.colColor.RessoureTag = "2301"
        Me.colColor.ShowButton = False
        Me.colColor.ShowDialog = True
        Me.colColor.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colTransparency
        '
        Me.colTransparency.AllowedBlank = True
        Me.colTransparency.AllowedNull = True
        Me.colTransparency.AutoTextAlign = True
        Me.colTransparency.ButtonHeight = 0
        Me.colTransparency.ButtonTag = ""
        Me.colTransparency.ButtonText = "..."
        Me.colTransparency.ButtonToolTipText = ""
        Me.colTransparency.ButtonWidth = 26
        Me.colTransparency.DataPropertyName = "Transparency"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colTransparency.DefaultCellStyle = DataGridViewCellStyle15
        Me.colTransparency.DialogDefaultPath = ""
        Me.colTransparency.DialogDescription = "Ordner wählen"
        Me.colTransparency.DialogFileName = ""
        Me.colTransparency.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colTransparency.DialogTag = ""
        Me.colTransparency.DialogTitle = "Datei wählen"
        Me.colTransparency.HeaderText = "Transparency"
        Me.colTransparency.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colTransparency.InvalidChar = ""
        Me.colTransparency.InvalidCharTag = ""
        Me.colTransparency.MaxLength = 32767
        Me.colTransparency.MaxValue = Nothing
        Me.colTransparency.MinValue = Nothing
        Me.colTransparency.Name = "colTransparency"
        Me.colTransparency.RessoureTag = "2306"
        Me.colTransparency.ShowButton = False
        Me.colTransparency.ShowDialog = True
        Me.colTransparency.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colLinetype
        '
        Me.colLinetype.AllowedBlank = True
        Me.colLinetype.AllowedNull = True
        Me.colLinetype.AutoTextAlign = True
        Me.colLinetype.ButtonHeight = 0
        Me.colLinetype.ButtonTag = ""
        Me.colLinetype.ButtonText = "..."
        Me.colLinetype.ButtonToolTipText = ""
        Me.colLinetype.ButtonWidth = 26
        Me.colLinetype.DataPropertyName = "Linetype"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colLinetype.DefaultCellStyle = DataGridViewCellStyle16
        Me.colLinetype.DialogDefaultPath = ""
        Me.colLinetype.DialogDescription = "Ordner wählen"
        Me.colLinetype.DialogFileName = ""
        Me.colLinetype.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colLinetype.DialogTag = ""
        Me.colLinetype.DialogTitle = "Datei wählen"
        Me.colLinetype.HeaderText = "Linetype"
        Me.colLinetype.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colLinetype.InvalidChar = ""
        Me.colLinetype.InvalidCharTag = ""
        Me.colLinetype.MaxLength = 32767
        Me.colLinetype.MaxValue = Nothing
        Me.colLinetype.MinValue = Nothing
        Me.colLinetype.Name = "colLinetype"
        Me.colLinetype.RessoureTag = "2303"
        Me.colLinetype.ShowButton = False
        Me.colLinetype.ShowDialog = True
        Me.colLinetype.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colLinetypeScale
        '
        Me.colLinetypeScale.AllowedBlank = True
        Me.colLinetypeScale.AllowedNull = True
        Me.colLinetypeScale.AutoTextAlign = True
        Me.colLinetypeScale.ButtonHeight = 0
        Me.colLinetypeScale.ButtonTag = ""
        Me.colLinetypeScale.ButtonText = "..."
        Me.colLinetypeScale.ButtonToolTipText = ""
        Me.colLinetypeScale.ButtonWidth = 26
        Me.colLinetypeScale.DataPropertyName = "LinetypeScale"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colLinetypeScale.DefaultCellStyle = DataGridViewCellStyle17
        Me.colLinetypeScale.DialogDefaultPath = ""
        Me.colLinetypeScale.DialogDescription = "Ordner wählen"
        Me.colLinetypeScale.DialogFileName = ""
        Me.colLinetypeScale.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colLinetypeScale.DialogTag = ""
        Me.colLinetypeScale.DialogTitle = "Datei wählen"
        Me.colLinetypeScale.HeaderText = "LinetypeScale"
        Me.colLinetypeScale.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colLinetypeScale.InvalidChar = ""
        Me.colLinetypeScale.InvalidCharTag = ""
        Me.colLinetypeScale.MaxLength = 32767
        Me.colLinetypeScale.MaxValue = Nothing
        Me.colLinetypeScale.MinValue = Nothing
        Me.colLinetypeScale.Name = "colLinetypeScale"
        Me.colLinetypeScale.RessoureTag = "2304"
        Me.colLinetypeScale.ShowButton = False
        Me.colLinetypeScale.ShowDialog = True
        Me.colLinetypeScale.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colLinesWeight
        '
        Me.colLinesWeight.AllowedBlank = True
        Me.colLinesWeight.AllowedNull = True
        Me.colLinesWeight.AutoTextAlign = True
        Me.colLinesWeight.ButtonHeight = 0
        Me.colLinesWeight.ButtonTag = ""
        Me.colLinesWeight.ButtonText = "..."
        Me.colLinesWeight.ButtonToolTipText = ""
        Me.colLinesWeight.ButtonWidth = 26
        Me.colLinesWeight.DataPropertyName = "LinesWeight"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colLinesWeight.DefaultCellStyle = DataGridViewCellStyle18
        Me.colLinesWeight.DialogDefaultPath = ""
        Me.colLinesWeight.DialogDescription = "Ordner wählen"
        Me.colLinesWeight.DialogFileName = ""
        Me.colLinesWeight.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colLinesWeight.DialogTag = ""
        Me.colLinesWeight.DialogTitle = "Datei wählen"
        Me.colLinesWeight.HeaderText = "LinesWeight"
        Me.colLinesWeight.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colLinesWeight.InvalidChar = ""
        Me.colLinesWeight.InvalidCharTag = ""
        Me.colLinesWeight.MaxLength = 32767
        Me.colLinesWeight.MaxValue = Nothing
        Me.colLinesWeight.MinValue = Nothing
        Me.colLinesWeight.Name = "colLinesWeight"
        Me.colLinesWeight.RessoureTag = "2384"
        Me.colLinesWeight.ShowButton = False
        Me.colLinesWeight.ShowDialog = True
        Me.colLinesWeight.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colLinesWeightDisplay
        '
        Me.colLinesWeightDisplay.AllowedBlank = True
        Me.colLinesWeightDisplay.AllowedNull = True
        Me.colLinesWeightDisplay.AutoTextAlign = True
        Me.colLinesWeightDisplay.ButtonHeight = 0
        Me.colLinesWeightDisplay.ButtonTag = ""
        Me.colLinesWeightDisplay.ButtonText = "..."
        Me.colLinesWeightDisplay.ButtonToolTipText = ""
        Me.colLinesWeightDisplay.ButtonWidth = 26
        Me.colLinesWeightDisplay.DataPropertyName = "LinesWeightDisplay"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colLinesWeightDisplay.DefaultCellStyle = DataGridViewCellStyle19
        Me.colLinesWeightDisplay.DialogDefaultPath = ""
        Me.colLinesWeightDisplay.DialogDescription = "Ordner wählen"
        Me.colLinesWeightDisplay.DialogFileName = ""
        Me.colLinesWeightDisplay.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colLinesWeightDisplay.DialogTag = ""
        Me.colLinesWeightDisplay.DialogTitle = "Datei wählen"
        Me.colLinesWeightDisplay.HeaderText = "LinesWeightDisplay"
        Me.colLinesWeightDisplay.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colLinesWeightDisplay.InvalidChar = ""
        Me.colLinesWeightDisplay.InvalidCharTag = ""
        Me.colLinesWeightDisplay.MaxLength = 32767
        Me.colLinesWeightDisplay.MaxValue = Nothing
        Me.colLinesWeightDisplay.MinValue = Nothing
        Me.colLinesWeightDisplay.Name = "colLinesWeightDisplay"
        Me.colLinesWeightDisplay.RessoureTag = "2305"
        Me.colLinesWeightDisplay.ShowButton = False
        Me.colLinesWeightDisplay.ShowDialog = True
        Me.colLinesWeightDisplay.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colFile
        '
        Me.colFile.AllowedBlank = True
        Me.colFile.AllowedNull = True
        Me.colFile.AutoTextAlign = True
        Me.colFile.ButtonHeight = 0
        Me.colFile.ButtonTag = ""
        Me.colFile.ButtonText = "..."
        Me.colFile.ButtonToolTipText = ""
        Me.colFile.ButtonWidth = 26
        Me.colFile.DataPropertyName = "File"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colFile.DefaultCellStyle = DataGridViewCellStyle20
        Me.colFile.DialogDefaultPath = ""
        Me.colFile.DialogDescription = "Ordner wählen"
        Me.colFile.DialogFileName = ""
        Me.colFile.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colFile.DialogTag = ""
        Me.colFile.DialogTitle = "Datei wählen"
        Me.colFile.HeaderText = "File"
        Me.colFile.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colFile.InvalidChar = ""
        Me.colFile.InvalidCharTag = ""
        Me.colFile.MaxLength = 32767
        Me.colFile.MaxValue = Nothing
        Me.colFile.MinValue = Nothing
        Me.colFile.Name = "colFile"
        Me.colFile.RessoureTag = "2373"
        Me.colFile.ShowButton = False
        Me.colFile.ShowDialog = True
        Me.colFile.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colText
        '
        Me.colText.AllowedBlank = True
        Me.colText.AllowedNull = True
        Me.colText.AutoTextAlign = True
        Me.colText.ButtonHeight = 0
        Me.colText.ButtonTag = ""
        Me.colText.ButtonText = "..."
        Me.colText.ButtonToolTipText = ""
        Me.colText.ButtonWidth = 26
        Me.colText.DataPropertyName = "Text"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colText.DefaultCellStyle = DataGridViewCellStyle21
        Me.colText.DialogDefaultPath = ""
        Me.colText.DialogDescription = "Ordner wählen"
        Me.colText.DialogFileName = ""
        Me.colText.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colText.DialogTag = ""
        Me.colText.DialogTitle = "Datei wählen"
        Me.colText.HeaderText = "Text"
        Me.colText.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colText.InvalidChar = ""
        Me.colText.InvalidCharTag = ""
        Me.colText.MaxLength = 32767
        Me.colText.MaxValue = Nothing
        Me.colText.MinValue = Nothing
        Me.colText.Name = "colText"
        Me.colText.RessoureTag = "2377"
        Me.colText.ShowButton = False
        Me.colText.ShowDialog = True
        Me.colText.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colDesignation
        '
        Me.colDesignation.AllowedBlank = True
        Me.colDesignation.AllowedNull = True
        Me.colDesignation.AutoTextAlign = True
        Me.colDesignation.ButtonHeight = 0
        Me.colDesignation.ButtonTag = ""
        Me.colDesignation.ButtonText = "..."
        Me.colDesignation.ButtonToolTipText = ""
        Me.colDesignation.ButtonWidth = 26
        Me.colDesignation.DataPropertyName = "Designation"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colDesignation.DefaultCellStyle = DataGridViewCellStyle22
        Me.colDesignation.DialogDefaultPath = ""
        Me.colDesignation.DialogDescription = "Ordner wählen"
        Me.colDesignation.DialogFileName = ""
        Me.colDesignation.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colDesignation.DialogTag = ""
        Me.colDesignation.DialogTitle = "Datei wählen"
        Me.colDesignation.HeaderText = "Designation"
        Me.colDesignation.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colDesignation.InvalidChar = ""
        Me.colDesignation.InvalidCharTag = ""
        Me.colDesignation.MaxLength = 32767
        Me.colDesignation.MaxValue = Nothing
        Me.colDesignation.MinValue = Nothing
        Me.colDesignation.Name = "colDesignation"
        Me.colDesignation.RessoureTag = "2380"
        Me.colDesignation.ShowButton = False
        Me.colDesignation.ShowDialog = True
        Me.colDesignation.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colDescription
        '
        Me.colDescription.AllowedBlank = True
        Me.colDescription.AllowedNull = True
        Me.colDescription.AutoTextAlign = True
        Me.colDescription.ButtonHeight = 0
        Me.colDescription.ButtonTag = ""
        Me.colDescription.ButtonText = "..."
        Me.colDescription.ButtonToolTipText = ""
        Me.colDescription.ButtonWidth = 26
        Me.colDescription.DataPropertyName = "Description"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colDescription.DefaultCellStyle = DataGridViewCellStyle23
        Me.colDescription.DialogDefaultPath = ""
        Me.colDescription.DialogDescription = "Ordner wählen"
        Me.colDescription.DialogFileName = ""
        Me.colDescription.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colDescription.DialogTag = ""
        Me.colDescription.DialogTitle = "Datei wählen"
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colDescription.InvalidChar = ""
        Me.colDescription.InvalidCharTag = ""
        Me.colDescription.MaxLength = 32767
        Me.colDescription.MaxValue = Nothing
        Me.colDescription.MinValue = Nothing
        Me.colDescription.Name = "colDescription"
        Me.colDescription.RessoureTag = "2381"
        Me.colDescription.ShowButton = False
        Me.colDescription.ShowDialog = True
        Me.colDescription.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colScale
        '
        Me.colScale.AllowedBlank = True
        Me.colScale.AllowedNull = True
        Me.colScale.AutoTextAlign = True
        Me.colScale.ButtonHeight = 0
        Me.colScale.ButtonTag = ""
        Me.colScale.ButtonText = "..."
        Me.colScale.ButtonToolTipText = ""
        Me.colScale.ButtonWidth = 26
        Me.colScale.DataPropertyName = "Scale"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colScale.DefaultCellStyle = DataGridViewCellStyle24
        Me.colScale.DialogDefaultPath = ""
        Me.colScale.DialogDescription = "Ordner wählen"
        Me.colScale.DialogFileName = ""
        Me.colScale.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colScale.DialogTag = ""
        Me.colScale.DialogTitle = "Datei wählen"
        Me.colScale.HeaderText = "Scale"
        Me.colScale.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colScale.InvalidChar = ""
        Me.colScale.InvalidCharTag = ""
        Me.colScale.MaxLength = 32767
        Me.colScale.MaxValue = Nothing
        Me.colScale.MinValue = Nothing
        Me.colScale.Name = "colScale"
        Me.colScale.RessoureTag = "2317"
        Me.colScale.ShowButton = False
        Me.colScale.ShowDialog = True
        Me.colScale.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colAngle
        '
        Me.colAngle.AllowedBlank = True
        Me.colAngle.AllowedNull = True
        Me.colAngle.AutoTextAlign = True
        Me.colAngle.ButtonHeight = 0
        Me.colAngle.ButtonTag = ""
        Me.colAngle.ButtonText = "..."
        Me.colAngle.ButtonToolTipText = ""
        Me.colAngle.ButtonWidth = 26
        Me.colAngle.DataPropertyName = "Angle"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colAngle.DefaultCellStyle = DataGridViewCellStyle25
        Me.colAngle.DialogDefaultPath = ""
        Me.colAngle.DialogDescription = "Ordner wählen"
        Me.colAngle.DialogFileName = ""
        Me.colAngle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colAngle.DialogTag = ""
        Me.colAngle.DialogTitle = "Datei wählen"
        Me.colAngle.HeaderText = "Angle"
        Me.colAngle.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colAngle.InvalidChar = ""
        Me.colAngle.InvalidCharTag = ""
        Me.colAngle.MaxLength = 32767
        Me.colAngle.MaxValue = Nothing
        Me.colAngle.MinValue = Nothing
        Me.colAngle.Name = "colAngle"
        Me.colAngle.RessoureTag = "2386"
        Me.colAngle.ShowButton = False
        Me.colAngle.ShowDialog = True
        Me.colAngle.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colAngle.Visible = False
        '
        'colScale2
        '
        Me.colScale2.AllowedBlank = True
        Me.colScale2.AllowedNull = True
        Me.colScale2.AutoTextAlign = True
        Me.colScale2.ButtonHeight = 0
        Me.colScale2.ButtonTag = ""
        Me.colScale2.ButtonText = "..."
        Me.colScale2.ButtonToolTipText = ""
        Me.colScale2.ButtonWidth = 26
        Me.colScale2.DataPropertyName = "Scale2"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colScale2.DefaultCellStyle = DataGridViewCellStyle26
        Me.colScale2.DialogDefaultPath = ""
        Me.colScale2.DialogDescription = "Ordner wählen"
        Me.colScale2.DialogFileName = ""
        Me.colScale2.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colScale2.DialogTag = ""
        Me.colScale2.DialogTitle = "Datei wählen"
        Me.colScale2.HeaderText = "Scale2"
        Me.colScale2.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colScale2.InvalidChar = ""
        Me.colScale2.InvalidCharTag = ""
        Me.colScale2.MaxLength = 32767
        Me.colScale2.MaxValue = Nothing
        Me.colScale2.MinValue = Nothing
        Me.colScale2.Name = "colScale2"
        Me.colScale2.RessoureTag = ""
        Me.colScale2.ShowButton = False
        Me.colScale2.ShowDialog = True
        Me.colScale2.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colScale2.Visible = False
        '
        'colAngleDisplay
        '
        Me.colAngleDisplay.AllowedBlank = True
        Me.colAngleDisplay.AllowedNull = True
        Me.colAngleDisplay.AutoTextAlign = True
        Me.colAngleDisplay.ButtonHeight = 0
        Me.colAngleDisplay.ButtonTag = ""
        Me.colAngleDisplay.ButtonText = "..."
        Me.colAngleDisplay.ButtonToolTipText = ""
        Me.colAngleDisplay.ButtonWidth = 26
        Me.colAngleDisplay.DataPropertyName = "AngleDisplay"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colAngleDisplay.DefaultCellStyle = DataGridViewCellStyle27
        Me.colAngleDisplay.DialogDefaultPath = ""
        Me.colAngleDisplay.DialogDescription = "Ordner wählen"
        Me.colAngleDisplay.DialogFileName = ""
        Me.colAngleDisplay.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colAngleDisplay.DialogTag = ""
        Me.colAngleDisplay.DialogTitle = "Datei wählen"
        Me.colAngleDisplay.HeaderText = "AngleDisplay"
        Me.colAngleDisplay.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colAngleDisplay.InvalidChar = ""
        Me.colAngleDisplay.InvalidCharTag = ""
        Me.colAngleDisplay.MaxLength = 32767
        Me.colAngleDisplay.MaxValue = Nothing
        Me.colAngleDisplay.MinValue = Nothing
        Me.colAngleDisplay.Name = "colAngleDisplay"
        Me.colAngleDisplay.RessoureTag = "2315"
        Me.colAngleDisplay.ShowButton = False
        Me.colAngleDisplay.ShowDialog = True
        Me.colAngleDisplay.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colWidth
        '
        Me.colWidth.AllowedBlank = True
        Me.colWidth.AllowedNull = True
        Me.colWidth.AutoTextAlign = True
        Me.colWidth.ButtonHeight = 0
        Me.colWidth.ButtonTag = ""
        Me.colWidth.ButtonText = "..."
        Me.colWidth.ButtonToolTipText = ""
        Me.colWidth.ButtonWidth = 26
        Me.colWidth.DataPropertyName = "Width"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colWidth.DefaultCellStyle = DataGridViewCellStyle28
        Me.colWidth.DialogDefaultPath = ""
        Me.colWidth.DialogDescription = "Ordner wählen"
        Me.colWidth.DialogFileName = ""
        Me.colWidth.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colWidth.DialogTag = ""
        Me.colWidth.DialogTitle = "Datei wählen"
        Me.colWidth.HeaderText = "Width"
        Me.colWidth.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colWidth.InvalidChar = ""
        Me.colWidth.InvalidCharTag = ""
        Me.colWidth.MaxLength = 32767
        Me.colWidth.MaxValue = Nothing
        Me.colWidth.MinValue = Nothing
        Me.colWidth.Name = "colWidth"
        Me.colWidth.RessoureTag = "2321"
        Me.colWidth.ShowButton = False
        Me.colWidth.ShowDialog = True
        Me.colWidth.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colClosed
        '
        Me.colClosed.AllowedNull = True
        Me.colClosed.DataPropertyName = "Closed"
        Me.colClosed.HeaderText = "Closed"
        Me.colClosed.Name = "colClosed"
        Me.colClosed.RessoureTag = "2385"
        Me.colClosed.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'cmsDgvConMnu
        '
        Me.cmsDgvConMnu.ClickedColumns = Nothing
        Me.cmsDgvConMnu.ControlName = "cmsDgvConMnu"
        Me.cmsDgvConMnu.ExamDataTable = Nothing
        Me.cmsDgvConMnu.FilterOn = True
        Me.cmsDgvConMnu.HideColor = System.Drawing.Color.Navy
        Me.cmsDgvConMnu.LabelFilter = "Filter:"
        Me.cmsDgvConMnu.Name = "cmsDgvConMnu"
        Me.cmsDgvConMnu.OrderColumnItems = True
        Me.cmsDgvConMnu.ParentDataGridView = Me.dgvItems
        Me.cmsDgvConMnu.QueryCheckBox = Nothing
        Me.cmsDgvConMnu.QueryCheckButton = Me.BindingNavigatorFilterOn
        Me.cmsDgvConMnu.QueryExtension = Belnotor.Applications.Controls.ExtendedDataGridContextMenu.QueryExtend.None
        Me.cmsDgvConMnu.QueryFilterBox = Me.BindingNavigatorFilter
        Me.cmsDgvConMnu.QueryPicBox = Nothing
        Me.cmsDgvConMnu.QueryText = ""
        Me.cmsDgvConMnu.ShowColumns = True
        Me.cmsDgvConMnu.ShowCopyItem = False
        Me.cmsDgvConMnu.ShowDeleteItem = True
        Me.cmsDgvConMnu.ShowEditItem = False
        Me.cmsDgvConMnu.ShowFilter = True
        Me.cmsDgvConMnu.ShowInsertItem = False
        Me.cmsDgvConMnu.ShowNewItem = False
        Me.cmsDgvConMnu.ShowRenameItem = False
        Me.cmsDgvConMnu.Size = New System.Drawing.Size(164, 440)
        '
        'ExtendedDataGridViewTextBoxColumn1
        '
        Me.ExtendedDataGridViewTextBoxColumn1.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn1.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn1.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn1.DataPropertyName = "FigureReference"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.Navy
        Me.ExtendedDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle29
        Me.ExtendedDataGridViewTextBoxColumn1.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn1.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn1.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn1.HeaderText = "FigureReference"
        Me.ExtendedDataGridViewTextBoxColumn1.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn1.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn1.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn1.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn1.MinimumWidth = 35
        Me.ExtendedDataGridViewTextBoxColumn1.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn1.Name = "ExtendedDataGridViewTextBoxColumn1"
        Me.ExtendedDataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExtendedDataGridViewTextBoxColumn1.RessoureTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn1.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn1.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.ExtendedDataGridViewTextBoxColumn1.Visible = False
        '
        'ExtendedDataGridViewTextBoxColumn2
        '
        Me.ExtendedDataGridViewTextBoxColumn2.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn2.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn2.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn2.DataPropertyName = "ItemId"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.Navy
        Me.ExtendedDataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle30
        Me.ExtendedDataGridViewTextBoxColumn2.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn2.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn2.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn2.HeaderText = "ItemId"
        Me.ExtendedDataGridViewTextBoxColumn2.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn2.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn2.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn2.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn2.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn2.Name = "ExtendedDataGridViewTextBoxColumn2"
        Me.ExtendedDataGridViewTextBoxColumn2.RessoureTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn2.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn2.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.ExtendedDataGridViewTextBoxColumn2.Visible = False
        '
        'ExtendedDataGridViewTextBoxColumn3
        '
        Me.ExtendedDataGridViewTextBoxColumn3.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn3.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn3.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn3.DataPropertyName = "ContextId"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.Navy
        Me.ExtendedDataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle31
        Me.ExtendedDataGridViewTextBoxColumn3.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn3.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn3.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn3.HeaderText = "ContextId"
        Me.ExtendedDataGridViewTextBoxColumn3.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn3.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn3.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn3.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn3.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn3.Name = "ExtendedDataGridViewTextBoxColumn3"
        Me.ExtendedDataGridViewTextBoxColumn3.RessoureTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn3.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn3.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.ExtendedDataGridViewTextBoxColumn3.Visible = False
        '
        'ExtendedDataGridViewTextBoxColumn4
        '
        Me.ExtendedDataGridViewTextBoxColumn4.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn4.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn4.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn4.DataPropertyName = "Key"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.Navy
        Me.ExtendedDataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle32
        Me.ExtendedDataGridViewTextBoxColumn4.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn4.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn4.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn4.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn4.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn4.HeaderText = "Key"
        Me.ExtendedDataGridViewTextBoxColumn4.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn4.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn4.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn4.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn4.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn4.Name = "ExtendedDataGridViewTextBoxColumn4"
        Me.ExtendedDataGridViewTextBoxColumn4.RessoureTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn4.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn4.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.ExtendedDataGridViewTextBoxColumn4.Visible = False
        '
        'ExtendedDataGridViewTextBoxColumn5
        '
        Me.ExtendedDataGridViewTextBoxColumn5.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn5.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn5.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn5.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn5.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn5.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn5.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn5.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn5.DataPropertyName = "ObjectType"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle33
        Me.ExtendedDataGridViewTextBoxColumn5.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn5.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn5.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn5.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn5.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn5.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn5.HeaderText = "ObjectType"
        Me.ExtendedDataGridViewTextBoxColumn5.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn5.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn5.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn5.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn5.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn5.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn5.Name = "ExtendedDataGridViewTextBoxColumn5"
        Me.ExtendedDataGridViewTextBoxColumn5.RessoureTag = "2371"
        Me.ExtendedDataGridViewTextBoxColumn5.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn5.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn5.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.ExtendedDataGridViewTextBoxColumn5.Visible = False
        '
        'ExtendedDataGridViewTextBoxColumn6
        '
        Me.ExtendedDataGridViewTextBoxColumn6.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn6.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn6.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn6.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn6.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn6.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn6.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn6.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn6.DataPropertyName = "ObjectTypeDisplay"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle34
        Me.ExtendedDataGridViewTextBoxColumn6.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn6.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn6.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn6.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn6.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn6.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn6.HeaderText = "ObjectTypeDisplay"
        Me.ExtendedDataGridViewTextBoxColumn6.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn6.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn6.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn6.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn6.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn6.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn6.Name = "ExtendedDataGridViewTextBoxColumn6"
        Me.ExtendedDataGridViewTextBoxColumn6.RessoureTag = "2464"
        Me.ExtendedDataGridViewTextBoxColumn6.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn6.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn6.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn7
        '
        Me.ExtendedDataGridViewTextBoxColumn7.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn7.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn7.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn7.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn7.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn7.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn7.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn7.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn7.DataPropertyName = "Reference"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.Navy
        Me.ExtendedDataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle35
        Me.ExtendedDataGridViewTextBoxColumn7.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn7.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn7.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn7.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn7.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn7.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn7.HeaderText = "Reference"
        Me.ExtendedDataGridViewTextBoxColumn7.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn7.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn7.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn7.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn7.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn7.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn7.Name = "ExtendedDataGridViewTextBoxColumn7"
        Me.ExtendedDataGridViewTextBoxColumn7.RessoureTag = "2337"
        Me.ExtendedDataGridViewTextBoxColumn7.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn7.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn7.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.ExtendedDataGridViewTextBoxColumn7.Visible = False
        '
        'ExtendedDataGridViewTextBoxColumn8
        '
        Me.ExtendedDataGridViewTextBoxColumn8.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn8.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn8.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn8.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn8.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn8.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn8.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn8.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn8.DataPropertyName = "Document"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle36
        Me.ExtendedDataGridViewTextBoxColumn8.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn8.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn8.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn8.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn8.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn8.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn8.HeaderText = "Document"
        Me.ExtendedDataGridViewTextBoxColumn8.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn8.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn8.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn8.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn8.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn8.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn8.Name = "ExtendedDataGridViewTextBoxColumn8"
        Me.ExtendedDataGridViewTextBoxColumn8.RessoureTag = "2382"
        Me.ExtendedDataGridViewTextBoxColumn8.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn8.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn8.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn9
        '
        Me.ExtendedDataGridViewTextBoxColumn9.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn9.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn9.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn9.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn9.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn9.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn9.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn9.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn9.DataPropertyName = "ExternDocument"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle37
        Me.ExtendedDataGridViewTextBoxColumn9.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn9.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn9.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn9.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn9.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn9.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn9.HeaderText = "ExternDocument"
        Me.ExtendedDataGridViewTextBoxColumn9.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn9.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn9.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn9.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn9.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn9.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn9.Name = "ExtendedDataGridViewTextBoxColumn9"
        Me.ExtendedDataGridViewTextBoxColumn9.RessoureTag = "2374"
        Me.ExtendedDataGridViewTextBoxColumn9.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn9.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn9.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn10
        '
        Me.ExtendedDataGridViewTextBoxColumn10.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn10.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn10.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn10.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn10.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn10.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn10.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn10.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn10.DataPropertyName = "ItemCaption"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle38
        Me.ExtendedDataGridViewTextBoxColumn10.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn10.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn10.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn10.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn10.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn10.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn10.HeaderText = "ItemCaption"
        Me.ExtendedDataGridViewTextBoxColumn10.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn10.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn10.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn10.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn10.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn10.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn10.Name = "ExtendedDataGridViewTextBoxColumn10"
        Me.ExtendedDataGridViewTextBoxColumn10.RessoureTag = "2376"
        Me.ExtendedDataGridViewTextBoxColumn10.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn10.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn10.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn11
        '
        Me.ExtendedDataGridViewTextBoxColumn11.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn11.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn11.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn11.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn11.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn11.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn11.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn11.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn11.DataPropertyName = "ItemText"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle39
        Me.ExtendedDataGridViewTextBoxColumn11.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn11.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn11.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn11.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn11.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn11.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn11.HeaderText = "ItemText"
        Me.ExtendedDataGridViewTextBoxColumn11.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn11.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn11.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn11.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn11.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn11.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn11.Name = "ExtendedDataGridViewTextBoxColumn11"
        Me.ExtendedDataGridViewTextBoxColumn11.RessoureTag = "2383"
        Me.ExtendedDataGridViewTextBoxColumn11.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn11.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn11.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn12
        '
        Me.ExtendedDataGridViewTextBoxColumn12.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn12.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn12.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn12.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn12.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn12.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn12.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn12.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn12.DataPropertyName = "Layer"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle40
        Me.ExtendedDataGridViewTextBoxColumn12.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn12.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn12.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn12.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn12.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn12.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn12.HeaderText = "Layer"
        Me.ExtendedDataGridViewTextBoxColumn12.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn12.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn12.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn12.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn12.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn12.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn12.Name = "ExtendedDataGridViewTextBoxColumn12"
        Me.ExtendedDataGridViewTextBoxColumn12.RessoureTag = "2302"
        Me.ExtendedDataGridViewTextBoxColumn12.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn12.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn12.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn13
        '
        Me.ExtendedDataGridViewTextBoxColumn13.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn13.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn13.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn13.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn13.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn13.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn13.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn13.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn13.DataPropertyName = "Color"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle41
        Me.ExtendedDataGridViewTextBoxColumn13.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn13.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn13.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn13.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn13.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn13.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn13.HeaderText = "Color"
        Me.ExtendedDataGridViewTextBoxColumn13.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn13.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn13.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn13.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn13.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn13.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn13.Name = "ExtendedDataGridViewTextBoxColumn13"
        Me.ExtendedDataGridViewTextBoxColumn13.RessoureTag = "2301"
        Me.ExtendedDataGridViewTextBoxColumn13.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn13.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn13.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn14
        '
        Me.ExtendedDataGridViewTextBoxColumn14.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn14.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn14.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn14.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn14.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn14.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn14.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn14.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn14.DataPropertyName = "Transparency"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle42
        Me.ExtendedDataGridViewTextBoxColumn14.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn14.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn14.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn14.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn14.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn14.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn14.HeaderText = "Transparency"
        Me.ExtendedDataGridViewTextBoxColumn14.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn14.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn14.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn14.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn14.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn14.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn14.Name = "ExtendedDataGridViewTextBoxColumn14"
        Me.ExtendedDataGridViewTextBoxColumn14.RessoureTag = "2306"
        Me.ExtendedDataGridViewTextBoxColumn14.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn14.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn14.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn15
        '
        Me.ExtendedDataGridViewTextBoxColumn15.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn15.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn15.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn15.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn15.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn15.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn15.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn15.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn15.DataPropertyName = "Linetype"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle43
        Me.ExtendedDataGridViewTextBoxColumn15.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn15.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn15.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn15.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn15.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn15.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn15.HeaderText = "Linetype"
        Me.ExtendedDataGridViewTextBoxColumn15.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn15.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn15.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn15.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn15.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn15.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn15.Name = "ExtendedDataGridViewTextBoxColumn15"
        Me.ExtendedDataGridViewTextBoxColumn15.RessoureTag = "2303"
        Me.ExtendedDataGridViewTextBoxColumn15.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn15.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn15.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn16
        '
        Me.ExtendedDataGridViewTextBoxColumn16.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn16.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn16.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn16.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn16.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn16.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn16.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn16.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn16.DataPropertyName = "LinetypeScale"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle44
        Me.ExtendedDataGridViewTextBoxColumn16.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn16.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn16.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn16.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn16.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn16.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn16.HeaderText = "LinetypeScale"
        Me.ExtendedDataGridViewTextBoxColumn16.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn16.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn16.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn16.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn16.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn16.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn16.Name = "ExtendedDataGridViewTextBoxColumn16"
        Me.ExtendedDataGridViewTextBoxColumn16.RessoureTag = "2304"
        Me.ExtendedDataGridViewTextBoxColumn16.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn16.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn16.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn17
        '
        Me.ExtendedDataGridViewTextBoxColumn17.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn17.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn17.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn17.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn17.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn17.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn17.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn17.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn17.DataPropertyName = "LinesWeight"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle45
        Me.ExtendedDataGridViewTextBoxColumn17.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn17.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn17.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn17.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn17.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn17.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn17.HeaderText = "LinesWeight"
        Me.ExtendedDataGridViewTextBoxColumn17.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn17.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn17.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn17.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn17.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn17.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn17.Name = "ExtendedDataGridViewTextBoxColumn17"
        Me.ExtendedDataGridViewTextBoxColumn17.RessoureTag = "2384"
        Me.ExtendedDataGridViewTextBoxColumn17.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn17.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn17.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn18
        '
        Me.ExtendedDataGridViewTextBoxColumn18.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn18.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn18.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn18.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn18.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn18.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn18.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn18.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn18.DataPropertyName = "LinesWeightDisplay"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle46
        Me.ExtendedDataGridViewTextBoxColumn18.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn18.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn18.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn18.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn18.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn18.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn18.HeaderText = "LinesWeightDisplay"
        Me.ExtendedDataGridViewTextBoxColumn18.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn18.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn18.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn18.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn18.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn18.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn18.Name = "ExtendedDataGridViewTextBoxColumn18"
        Me.ExtendedDataGridViewTextBoxColumn18.RessoureTag = "2305"
        Me.ExtendedDataGridViewTextBoxColumn18.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn18.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn18.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn19
        '
        Me.ExtendedDataGridViewTextBoxColumn19.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn19.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn19.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn19.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn19.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn19.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn19.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn19.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn19.DataPropertyName = "File"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle47
        Me.ExtendedDataGridViewTextBoxColumn19.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn19.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn19.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn19.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn19.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn19.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn19.HeaderText = "File"
        Me.ExtendedDataGridViewTextBoxColumn19.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn19.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn19.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn19.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn19.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn19.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn19.Name = "ExtendedDataGridViewTextBoxColumn19"
        Me.ExtendedDataGridViewTextBoxColumn19.RessoureTag = "2373"
        Me.ExtendedDataGridViewTextBoxColumn19.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn19.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn19.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn20
        '
        Me.ExtendedDataGridViewTextBoxColumn20.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn20.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn20.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn20.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn20.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn20.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn20.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn20.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn20.DataPropertyName = "Text"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle48
        Me.ExtendedDataGridViewTextBoxColumn20.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn20.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn20.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn20.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn20.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn20.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn20.HeaderText = "Text"
        Me.ExtendedDataGridViewTextBoxColumn20.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn20.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn20.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn20.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn20.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn20.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn20.Name = "ExtendedDataGridViewTextBoxColumn20"
        Me.ExtendedDataGridViewTextBoxColumn20.RessoureTag = "2377"
        Me.ExtendedDataGridViewTextBoxColumn20.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn20.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn20.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn21
        '
        Me.ExtendedDataGridViewTextBoxColumn21.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn21.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn21.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn21.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn21.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn21.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn21.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn21.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn21.DataPropertyName = "Designation"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle49
        Me.ExtendedDataGridViewTextBoxColumn21.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn21.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn21.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn21.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn21.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn21.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn21.HeaderText = "Designation"
        Me.ExtendedDataGridViewTextBoxColumn21.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn21.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn21.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn21.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn21.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn21.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn21.Name = "ExtendedDataGridViewTextBoxColumn21"
        Me.ExtendedDataGridViewTextBoxColumn21.RessoureTag = "2380"
        Me.ExtendedDataGridViewTextBoxColumn21.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn21.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn21.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn22
        '
        Me.ExtendedDataGridViewTextBoxColumn22.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn22.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn22.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn22.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn22.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn22.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn22.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn22.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn22.DataPropertyName = "Description"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle50
        Me.ExtendedDataGridViewTextBoxColumn22.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn22.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn22.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn22.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn22.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn22.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn22.HeaderText = "Description"
        Me.ExtendedDataGridViewTextBoxColumn22.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn22.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn22.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn22.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn22.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn22.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn22.Name = "ExtendedDataGridViewTextBoxColumn22"
        Me.ExtendedDataGridViewTextBoxColumn22.RessoureTag = "2381"
        Me.ExtendedDataGridViewTextBoxColumn22.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn22.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn22.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn23
        '
        Me.ExtendedDataGridViewTextBoxColumn23.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn23.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn23.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn23.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn23.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn23.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn23.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn23.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn23.DataPropertyName = "Scale"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle51
        Me.ExtendedDataGridViewTextBoxColumn23.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn23.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn23.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn23.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn23.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn23.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn23.HeaderText = "Scale"
        Me.ExtendedDataGridViewTextBoxColumn23.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn23.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn23.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn23.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn23.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn23.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn23.Name = "ExtendedDataGridViewTextBoxColumn23"
        Me.ExtendedDataGridViewTextBoxColumn23.RessoureTag = "2317"
        Me.ExtendedDataGridViewTextBoxColumn23.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn23.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn23.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn24
        '
        Me.ExtendedDataGridViewTextBoxColumn24.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn24.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn24.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn24.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn24.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn24.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn24.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn24.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn24.DataPropertyName = "Angle"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle52
        Me.ExtendedDataGridViewTextBoxColumn24.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn24.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn24.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn24.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn24.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn24.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn24.HeaderText = "Angle"
        Me.ExtendedDataGridViewTextBoxColumn24.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn24.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn24.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn24.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn24.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn24.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn24.Name = "ExtendedDataGridViewTextBoxColumn24"
        Me.ExtendedDataGridViewTextBoxColumn24.RessoureTag = "2386"
        Me.ExtendedDataGridViewTextBoxColumn24.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn24.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn24.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.ExtendedDataGridViewTextBoxColumn24.Visible = False
        '
        'ExtendedDataGridViewTextBoxColumn25
        '
        Me.ExtendedDataGridViewTextBoxColumn25.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn25.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn25.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn25.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn25.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn25.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn25.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn25.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn25.DataPropertyName = "AngleDisplay"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle53
        Me.ExtendedDataGridViewTextBoxColumn25.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn25.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn25.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn25.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn25.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn25.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn25.HeaderText = "AngleDisplay"
        Me.ExtendedDataGridViewTextBoxColumn25.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn25.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn25.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn25.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn25.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn25.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn25.Name = "ExtendedDataGridViewTextBoxColumn25"
        Me.ExtendedDataGridViewTextBoxColumn25.RessoureTag = "2315"
        Me.ExtendedDataGridViewTextBoxColumn25.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn25.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn25.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn26
        '
        Me.ExtendedDataGridViewTextBoxColumn26.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn26.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn26.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn26.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn26.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn26.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn26.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn26.ButtonWidth = 26
        Me.ExtendedDataGridViewTextBoxColumn26.DataPropertyName = "Width"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle54
        Me.ExtendedDataGridViewTextBoxColumn26.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn26.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn26.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn26.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn26.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn26.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn26.HeaderText = "Width"
        Me.ExtendedDataGridViewTextBoxColumn26.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn26.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn26.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn26.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn26.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn26.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn26.Name = "ExtendedDataGridViewTextBoxColumn26"
        Me.ExtendedDataGridViewTextBoxColumn26.RessoureTag = "2321"
        Me.ExtendedDataGridViewTextBoxColumn26.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn26.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn26.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'spbSelection
        '
        Me.spbSelection.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.spbSelection.ImageKey = "Normal"
        Me.spbSelection.Location = New System.Drawing.Point(634, 210)
        Me.spbSelection.Name = "spbSelection"
        Me.spbSelection.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.spbSelection.Size = New System.Drawing.Size(167, 24)
        Me.spbSelection.TabIndex = 70
        Me.spbSelection.Text = "Automatische Auswahl   "
        Me.spbSelection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.spbSelection.UseVisualStyleBackColor = True
        '
        'lblSplitButton
        '
        Me.lblSplitButton.AutoSize = True
        Me.lblSplitButton.Location = New System.Drawing.Point(644, 190)
        Me.lblSplitButton.Name = "lblSplitButton"
        Me.lblSplitButton.Size = New System.Drawing.Size(123, 13)
        Me.lblSplitButton.TabIndex = 71
        Me.lblSplitButton.Text = "Automatische Auswahl   "
        Me.lblSplitButton.Visible = False
        '
        'cmdOTypes
        '
        Me.cmdOTypes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOTypes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOTypes.Location = New System.Drawing.Point(599, 68)
        Me.cmdOTypes.Name = "cmdOTypes"
        Me.cmdOTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOTypes.Size = New System.Drawing.Size(116, 25)
        Me.cmdOTypes.TabIndex = 45
        Me.cmdOTypes.Tag = ""
        Me.cmdOTypes.Text = "Objekttypen"
        Me.cmdOTypes.UseVisualStyleBackColor = False
        '
        'cmdXRefs
        '
        Me.cmdXRefs.BackColor = System.Drawing.SystemColors.Control
        Me.cmdXRefs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdXRefs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdXRefs.Location = New System.Drawing.Point(599, 99)
        Me.cmdXRefs.Name = "cmdXRefs"
        Me.cmdXRefs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdXRefs.Size = New System.Drawing.Size(116, 25)
        Me.cmdXRefs.TabIndex = 45
        Me.cmdXRefs.Tag = ""
        Me.cmdXRefs.Text = "Externe Referenzen"
        Me.cmdXRefs.UseVisualStyleBackColor = False
        '
        'cmdLayer
        '
        Me.cmdLayer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLayer.Location = New System.Drawing.Point(599, 130)
        Me.cmdLayer.Name = "cmdLayer"
        Me.cmdLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLayer.Size = New System.Drawing.Size(116, 25)
        Me.cmdLayer.TabIndex = 45
        Me.cmdLayer.Tag = ""
        Me.cmdLayer.Text = "Layer"
        Me.cmdLayer.UseVisualStyleBackColor = False
        '
        'chkManuFilter
        '
        Me.chkManuFilter.AutoSize = True
        Me.chkManuFilter.Location = New System.Drawing.Point(610, 160)
        Me.chkManuFilter.Name = "chkManuFilter"
        Me.chkManuFilter.Size = New System.Drawing.Size(87, 17)
        Me.chkManuFilter.TabIndex = 72
        Me.chkManuFilter.Text = "Filter ein/aus"
        Me.chkManuFilter.UseVisualStyleBackColor = True
        '
        'cboContext
        '
        Me.cboContext.AllowedBlank = True
        Me.cboContext.AllowedNull = True
        Me.cboContext.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboContext.ButtonDistanceLeft = 3
        Me.cboContext.ButtonDistanceTop = -3
        Me.cboContext.ButtonHeight = 26
        Me.cboContext.ButtonTag = ""
        Me.cboContext.ButtonText = "Durchsuchen ..."
        Me.cboContext.ButtonToolTipText = ""
        Me.cboContext.ButtonWidth = 100
        Me.cboContext.DataSourceTag = ""
        Me.cboContext.DeleteKeyText = ""
        Me.cboContext.DeleteKeyValue = Nothing
        Me.cboContext.DeleteTextValue = False
        Me.cboContext.DialogDescription = "Ordner wählen"
        Me.cboContext.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboContext.DialogTag = ""
        Me.cboContext.DialogTitle = "Datei wählen"
        Me.cboContext.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContext.FormattingEnabled = True
        Me.cboContext.GenerateKeys = True
        Me.cboContext.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboContext.InvalidChar = ""
        Me.cboContext.InvalidCharTag = ""
        Me.cboContext.Location = New System.Drawing.Point(322, 26)
        Me.cboContext.MaxValue = Nothing
        Me.cboContext.MinValue = Nothing
        Me.cboContext.Name = "cboContext"
        Me.cboContext.ShowButton = False
        Me.cboContext.ShowDialog = True
        Me.cboContext.Size = New System.Drawing.Size(193, 21)
        Me.cboContext.TabIndex = 73
        Me.cboContext.TotalWidth = 296
        '
        'cmdRenameContext
        '
        Me.cmdRenameContext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRenameContext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRenameContext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRenameContext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRenameContext.Location = New System.Drawing.Point(611, 23)
        Me.cmdRenameContext.Name = "cmdRenameContext"
        Me.cmdRenameContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRenameContext.Size = New System.Drawing.Size(81, 25)
        Me.cmdRenameContext.TabIndex = 108
        Me.cmdRenameContext.Tag = ""
        Me.cmdRenameContext.Text = "Umbenennen"
        Me.cmdRenameContext.UseVisualStyleBackColor = False
        '
        'cmdAddContext
        '
        Me.cmdAddContext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddContext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddContext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddContext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddContext.Location = New System.Drawing.Point(526, 23)
        Me.cmdAddContext.Name = "cmdAddContext"
        Me.cmdAddContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddContext.Size = New System.Drawing.Size(81, 25)
        Me.cmdAddContext.TabIndex = 109
        Me.cmdAddContext.Tag = ""
        Me.cmdAddContext.Text = "Hinzufügen"
        Me.cmdAddContext.UseVisualStyleBackColor = False
        '
        'cmdDelContext
        '
        Me.cmdDelContext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelContext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelContext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelContext.Enabled = False
        Me.cmdDelContext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelContext.Location = New System.Drawing.Point(696, 23)
        Me.cmdDelContext.Name = "cmdDelContext"
        Me.cmdDelContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelContext.Size = New System.Drawing.Size(81, 25)
        Me.cmdDelContext.TabIndex = 110
        Me.cmdDelContext.Tag = ""
        Me.cmdDelContext.Text = "Entfernen"
        Me.cmdDelContext.UseVisualStyleBackColor = False
        '
        'frmLegendenItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 586)
        Me.Controls.Add(Me.cmdRenameContext)
        Me.Controls.Add(Me.cmdAddContext)
        Me.Controls.Add(Me.cmdDelContext)
        Me.Controls.Add(Me.chkManuFilter)
        Me.Controls.Add(Me.lblSplitButton)
        Me.Controls.Add(Me.spbSelection)
        Me.Controls.Add(Me.picPreview)
        Me.Controls.Add(Me.txtContext)
        Me.Controls.Add(Me.cboZoom)
        Me.Controls.Add(Me.cmdAnalyzeGroup)
        Me.Controls.Add(Me.cmdDrawFigures)
        Me.Controls.Add(Me.txtLabeling)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.dgvItems)
        Me.Controls.Add(Me.optGrdBem)
        Me.Controls.Add(Me.optGrdCir)
        Me.Controls.Add(Me.optGrdTxt)
        Me.Controls.Add(Me.optGrdAre)
        Me.Controls.Add(Me.optGrdLin)
        Me.Controls.Add(Me.optGrdSym)
        Me.Controls.Add(Me.cmdLayer)
        Me.Controls.Add(Me.cmdXRefs)
        Me.Controls.Add(Me.cmdOTypes)
        Me.Controls.Add(Me.cmdTextfield)
        Me.Controls.Add(Me.cmdAnalyzeSelect)
        Me.Controls.Add(Me.cmdAnalyzeMulti)
        Me.Controls.Add(Me.cmdFigure)
        Me.Controls.Add(Me.cmdLegLayout)
        Me.Controls.Add(Me.cmdPosition)
        Me.Controls.Add(Me.cmdOptions)
        Me.Controls.Add(Me.cmdSpecification)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.bnvItems)
        Me.Controls.Add(Me.cboContext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLegendenItems"
        Me.Text = "frmLegendenItems"
        CType(Me.bnvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnvItems.ResumeLayout(False)
        Me.bnvItems.PerformLayout()
        CType(Me.bscItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
