Imports Belnotor.Applications.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegendenOptionen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenOptionen))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aufbau", 3, 4)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Überschrift Legende", 3, 4)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Überschrift Legendenabschnitt", 3, 4)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Textfeld für weitere Dokumantation", 3, 4)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschriftungen", 5, 6, New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3, TreeNode4})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Blöcke", 3, 4)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Linien und Polylinien", 3, 4)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schraffuren", 3, 4)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Texte", 3, 4)
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kreise, Bögen und Ellipsen", 3, 4)
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bemaßungen", 3, 4)
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Eigenschaften", 5, 6, New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11})
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Blöcke", 3, 4)
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Linien und Polylinien", 3, 4)
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schraffuren", 3, 4)
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Texte", 3, 4)
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kreise, Bögen und Ellipsen", 3, 4)
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bemaßungen", 3, 4)
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rahmen der Abbildungen", 5, 6, New System.Windows.Forms.TreeNode() {TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode18})
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Abbildungen", 5, 6, New System.Windows.Forms.TreeNode() {TreeNode12, TreeNode19})
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Blöcke", 3, 4)
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Linien und Polylinien", 3, 4)
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schraffuren", 3, 4)
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Texte", 3, 4)
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kreise, Bögen und Ellipsen", 3, 4)
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bemaßungen", 3, 4)
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Generierungsvorlagen", 5, 6, New System.Windows.Forms.TreeNode() {TreeNode21, TreeNode22, TreeNode23, TreeNode24, TreeNode25, TreeNode26})
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmsOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmSetAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkMText = New System.Windows.Forms.CheckBox()
        Me.lblLayer = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.lblStyle = New System.Windows.Forms.Label()
        Me.lblLinetype = New System.Windows.Forms.Label()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.chkBorder = New System.Windows.Forms.CheckBox()
        Me.cmsLegTypes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkLoopProperties = New System.Windows.Forms.CheckBox()
        Me.lblFactor = New System.Windows.Forms.Label()
        Me.lblFactorOpt = New System.Windows.Forms.Label()
        Me.lblBlockTemplate = New System.Windows.Forms.Label()
        Me.lblDesignation = New System.Windows.Forms.Label()
        Me.errProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.splOptions = New System.Windows.Forms.SplitContainer()
        Me.trvLegOptions = New System.Windows.Forms.TreeView()
        Me.lblAlignment = New System.Windows.Forms.Label()
        Me.cboAlignment = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cmdEditTemplate = New System.Windows.Forms.Button()
        Me.cboTemplateFile = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboStyle = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboLinetype = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblTemplateFile = New System.Windows.Forms.Label()
        Me.txtBlockTemplate = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblCadLayout = New System.Windows.Forms.Label()
        Me.lblPosition1 = New System.Windows.Forms.Label()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.cboCadLayout = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboPosition1 = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboPosition = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboFactor = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblDistBottom = New System.Windows.Forms.Label()
        Me.lblDistRight = New System.Windows.Forms.Label()
        Me.lblDistLeft = New System.Windows.Forms.Label()
        Me.lblDistTop = New System.Windows.Forms.Label()
        Me.txtFactor = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtDistLeft = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtDistBottom = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtDistTop = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtDistRight = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtWidth = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.chkAreaSymbol = New System.Windows.Forms.CheckBox()
        Me.txtHeight = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboColor = New Belnotor.Applications.Controls.ExtendedColorComboBox()
        Me.ctlLegTemplates = New Belnotor.Applications.PMplus.ctlLegendenSpecification()
        Me.cmdAddLayout = New System.Windows.Forms.Button()
        Me.cmdDelLayout = New System.Windows.Forms.Button()
        Me.lblLegLayout = New System.Windows.Forms.Label()
        Me.cmdAddOption = New System.Windows.Forms.Button()
        Me.cmdDelOption = New System.Windows.Forms.Button()
        Me.cmdRenameLayout = New System.Windows.Forms.Button()
        Me.cmdRenameOption = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtLegSection = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtDesignation = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboLegSection = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboDesignation = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.ExtendedDataGridViewTextBoxColumn1 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn2 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn3 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn4 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewComboBoxColumn1 = New Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn5 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewTextBoxColumn6 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.ExtendedDataGridViewComboBoxColumn2 = New Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn()
        Me.cmsOptions.SuspendLayout()
        Me.cmsLegTypes.SuspendLayout()
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splOptions.Panel1.SuspendLayout()
        Me.splOptions.Panel2.SuspendLayout()
        Me.splOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(699, 588)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 24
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
        Me.cmdOK.Location = New System.Drawing.Point(529, 588)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 22
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmsOptions
        '
        Me.cmsOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSetAll})
        Me.cmsOptions.Name = "cmsOptions"
        Me.cmsOptions.Size = New System.Drawing.Size(274, 26)
        '
        'tsmSetAll
        '
        Me.tsmSetAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmSetAll.Name = "tsmSetAll"
        Me.tsmSetAll.Size = New System.Drawing.Size(273, 22)
        Me.tsmSetAll.Text = "Eintrag für alle Elemente übernehmen"
        '
        'chkMText
        '
        Me.chkMText.Location = New System.Drawing.Point(12, 303)
        Me.chkMText.Name = "chkMText"
        Me.chkMText.Size = New System.Drawing.Size(200, 17)
        Me.chkMText.TabIndex = 38
        Me.chkMText.Tag = "2557"
        Me.chkMText.Text = "Mehrzeiliger Text"
        Me.chkMText.UseVisualStyleBackColor = True
        '
        'lblLayer
        '
        Me.lblLayer.Location = New System.Drawing.Point(10, 8)
        Me.lblLayer.Name = "lblLayer"
        Me.lblLayer.Size = New System.Drawing.Size(150, 14)
        Me.lblLayer.TabIndex = 40
        Me.lblLayer.Tag = "2552"
        Me.lblLayer.Text = "Layer:"
        '
        'lblColor
        '
        Me.lblColor.Location = New System.Drawing.Point(9, 48)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(150, 14)
        Me.lblColor.TabIndex = 40
        Me.lblColor.Tag = "2553"
        Me.lblColor.Text = "Farbe:"
        '
        'lblWidth
        '
        Me.lblWidth.Location = New System.Drawing.Point(89, 174)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(80, 14)
        Me.lblWidth.TabIndex = 40
        Me.lblWidth.Tag = "2555"
        Me.lblWidth.Text = "Breite:"
        '
        'lblHeight
        '
        Me.lblHeight.Location = New System.Drawing.Point(9, 215)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(80, 14)
        Me.lblHeight.TabIndex = 40
        Me.lblHeight.Tag = "2556"
        Me.lblHeight.Text = "Höhe:"
        '
        'lblStyle
        '
        Me.lblStyle.Location = New System.Drawing.Point(10, 89)
        Me.lblStyle.Name = "lblStyle"
        Me.lblStyle.Size = New System.Drawing.Size(150, 14)
        Me.lblStyle.TabIndex = 40
        Me.lblStyle.Tag = "2559"
        Me.lblStyle.Text = "Stil:"
        '
        'lblLinetype
        '
        Me.lblLinetype.Location = New System.Drawing.Point(10, 131)
        Me.lblLinetype.Name = "lblLinetype"
        Me.lblLinetype.Size = New System.Drawing.Size(150, 14)
        Me.lblLinetype.TabIndex = 40
        Me.lblLinetype.Tag = "2554"
        Me.lblLinetype.Text = "Linientyp:"
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "CfgClose.png")
        Me.imgList.Images.SetKeyName(1, "CfgEdit.png")
        Me.imgList.Images.SetKeyName(2, "FolderOpen")
        Me.imgList.Images.SetKeyName(3, "Table")
        Me.imgList.Images.SetKeyName(4, "EditTable")
        Me.imgList.Images.SetKeyName(5, "TableMulti")
        Me.imgList.Images.SetKeyName(6, "EditTableMulti")
        '
        'chkBorder
        '
        Me.chkBorder.Checked = True
        Me.chkBorder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBorder.Location = New System.Drawing.Point(12, 326)
        Me.chkBorder.Name = "chkBorder"
        Me.chkBorder.Size = New System.Drawing.Size(200, 17)
        Me.chkBorder.TabIndex = 38
        Me.chkBorder.Tag = "2558"
        Me.chkBorder.Text = "Rahmen"
        Me.chkBorder.UseVisualStyleBackColor = True
        '
        'cmsLegTypes
        '
        Me.cmsLegTypes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSelectAll})
        Me.cmsLegTypes.Name = "cmsLegTypes"
        Me.cmsLegTypes.ShowImageMargin = False
        Me.cmsLegTypes.Size = New System.Drawing.Size(129, 26)
        '
        'tsmSelectAll
        '
        Me.tsmSelectAll.Name = "tsmSelectAll"
        Me.tsmSelectAll.Size = New System.Drawing.Size(128, 22)
        Me.tsmSelectAll.Text = "Alle auswählen"
        '
        'chkLoopProperties
        '
        Me.chkLoopProperties.Location = New System.Drawing.Point(12, 390)
        Me.chkLoopProperties.Name = "chkLoopProperties"
        Me.chkLoopProperties.Size = New System.Drawing.Size(300, 17)
        Me.chkLoopProperties.TabIndex = 38
        Me.chkLoopProperties.Tag = "2562"
        Me.chkLoopProperties.Text = "Eigenschaften aus Flächenumgrenzung"
        Me.chkLoopProperties.UseVisualStyleBackColor = True
        '
        'lblFactor
        '
        Me.lblFactor.Location = New System.Drawing.Point(10, 260)
        Me.lblFactor.Name = "lblFactor"
        Me.lblFactor.Size = New System.Drawing.Size(76, 14)
        Me.lblFactor.TabIndex = 40
        Me.lblFactor.Tag = "2560"
        Me.lblFactor.Text = "Skalierung:"
        '
        'lblFactorOpt
        '
        Me.lblFactorOpt.Location = New System.Drawing.Point(89, 259)
        Me.lblFactorOpt.Name = "lblFactorOpt"
        Me.lblFactorOpt.Size = New System.Drawing.Size(100, 14)
        Me.lblFactorOpt.TabIndex = 40
        Me.lblFactorOpt.Tag = "2561"
        Me.lblFactorOpt.Text = "Größenbezug:"
        '
        'lblBlockTemplate
        '
        Me.lblBlockTemplate.Location = New System.Drawing.Point(9, 348)
        Me.lblBlockTemplate.Name = "lblBlockTemplate"
        Me.lblBlockTemplate.Size = New System.Drawing.Size(150, 14)
        Me.lblBlockTemplate.TabIndex = 40
        Me.lblBlockTemplate.Tag = "2532"
        Me.lblBlockTemplate.Text = "Blocknamen-Präfix:"
        '
        'lblDesignation
        '
        Me.lblDesignation.Location = New System.Drawing.Point(15, 58)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.Size = New System.Drawing.Size(250, 14)
        Me.lblDesignation.TabIndex = 93
        Me.lblDesignation.Tag = "2652"
        Me.lblDesignation.Text = "Legendenoption:"
        '
        'errProv
        '
        Me.errProv.ContainerControl = Me
        '
        'splOptions
        '
        Me.splOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splOptions.Location = New System.Drawing.Point(18, 105)
        Me.splOptions.Name = "splOptions"
        '
        'splOptions.Panel1
        '
        Me.splOptions.Panel1.Controls.Add(Me.trvLegOptions)
        Me.splOptions.Panel1MinSize = 232
        '
        'splOptions.Panel2
        '
        Me.splOptions.Panel2.Controls.Add(Me.lblAlignment)
        Me.splOptions.Panel2.Controls.Add(Me.cboAlignment)
        Me.splOptions.Panel2.Controls.Add(Me.cmdEditTemplate)
        Me.splOptions.Panel2.Controls.Add(Me.cboTemplateFile)
        Me.splOptions.Panel2.Controls.Add(Me.cboLayer)
        Me.splOptions.Panel2.Controls.Add(Me.cboStyle)
        Me.splOptions.Panel2.Controls.Add(Me.cboLinetype)
        Me.splOptions.Panel2.Controls.Add(Me.lblTemplateFile)
        Me.splOptions.Panel2.Controls.Add(Me.chkLoopProperties)
        Me.splOptions.Panel2.Controls.Add(Me.lblLayer)
        Me.splOptions.Panel2.Controls.Add(Me.txtBlockTemplate)
        Me.splOptions.Panel2.Controls.Add(Me.lblStyle)
        Me.splOptions.Panel2.Controls.Add(Me.lblBlockTemplate)
        Me.splOptions.Panel2.Controls.Add(Me.lblLinetype)
        Me.splOptions.Panel2.Controls.Add(Me.lblCadLayout)
        Me.splOptions.Panel2.Controls.Add(Me.lblPosition1)
        Me.splOptions.Panel2.Controls.Add(Me.lblPosition)
        Me.splOptions.Panel2.Controls.Add(Me.lblFactorOpt)
        Me.splOptions.Panel2.Controls.Add(Me.lblColor)
        Me.splOptions.Panel2.Controls.Add(Me.cboCadLayout)
        Me.splOptions.Panel2.Controls.Add(Me.cboPosition1)
        Me.splOptions.Panel2.Controls.Add(Me.cboPosition)
        Me.splOptions.Panel2.Controls.Add(Me.cboFactor)
        Me.splOptions.Panel2.Controls.Add(Me.lblDistBottom)
        Me.splOptions.Panel2.Controls.Add(Me.lblWidth)
        Me.splOptions.Panel2.Controls.Add(Me.lblDistRight)
        Me.splOptions.Panel2.Controls.Add(Me.lblDistLeft)
        Me.splOptions.Panel2.Controls.Add(Me.lblFactor)
        Me.splOptions.Panel2.Controls.Add(Me.lblDistTop)
        Me.splOptions.Panel2.Controls.Add(Me.lblHeight)
        Me.splOptions.Panel2.Controls.Add(Me.txtFactor)
        Me.splOptions.Panel2.Controls.Add(Me.txtDistLeft)
        Me.splOptions.Panel2.Controls.Add(Me.txtDistBottom)
        Me.splOptions.Panel2.Controls.Add(Me.txtDistTop)
        Me.splOptions.Panel2.Controls.Add(Me.txtDistRight)
        Me.splOptions.Panel2.Controls.Add(Me.txtWidth)
        Me.splOptions.Panel2.Controls.Add(Me.chkAreaSymbol)
        Me.splOptions.Panel2.Controls.Add(Me.chkMText)
        Me.splOptions.Panel2.Controls.Add(Me.txtHeight)
        Me.splOptions.Panel2.Controls.Add(Me.chkBorder)
        Me.splOptions.Panel2.Controls.Add(Me.cboColor)
        Me.splOptions.Panel2.Controls.Add(Me.ctlLegTemplates)
        Me.splOptions.Size = New System.Drawing.Size(770, 475)
        Me.splOptions.SplitterDistance = 249
        Me.splOptions.TabIndex = 95
        '
        'trvLegOptions
        '
        Me.trvLegOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvLegOptions.HideSelection = False
        Me.trvLegOptions.ImageIndex = 0
        Me.trvLegOptions.ImageList = Me.imgList
        Me.trvLegOptions.Location = New System.Drawing.Point(0, 0)
        Me.trvLegOptions.Name = "trvLegOptions"
        TreeNode1.ImageIndex = 3
        TreeNode1.Name = "K_1"
        TreeNode1.SelectedImageIndex = 4
        TreeNode1.Tag = "3700"
        TreeNode1.Text = "Aufbau"
        TreeNode2.ImageIndex = 3
        TreeNode2.Name = "K_2_1"
        TreeNode2.SelectedImageIndex = 4
        TreeNode2.Tag = "3702"
        TreeNode2.Text = "Überschrift Legende"
        TreeNode3.ImageIndex = 3
        TreeNode3.Name = "K_2_2"
        TreeNode3.SelectedImageIndex = 4
        TreeNode3.Tag = "3703"
        TreeNode3.Text = "Überschrift Legendenabschnitt"
        TreeNode4.ImageIndex = 3
        TreeNode4.Name = "K_2_3"
        TreeNode4.SelectedImageIndex = 4
        TreeNode4.Tag = "3704"
        TreeNode4.Text = "Textfeld für weitere Dokumantation"
        TreeNode5.ImageIndex = 5
        TreeNode5.Name = "K_2"
        TreeNode5.SelectedImageIndex = 6
        TreeNode5.Tag = "3701"
        TreeNode5.Text = "Beschriftungen"
        TreeNode6.ImageIndex = 3
        TreeNode6.Name = "K_3_1_1"
        TreeNode6.SelectedImageIndex = 4
        TreeNode6.Tag = "3707"
        TreeNode6.Text = "Blöcke"
        TreeNode7.ImageIndex = 3
        TreeNode7.Name = "K_3_1_2"
        TreeNode7.SelectedImageIndex = 4
        TreeNode7.Tag = "3708"
        TreeNode7.Text = "Linien und Polylinien"
        TreeNode8.ImageIndex = 3
        TreeNode8.Name = "K_3_1_3"
        TreeNode8.SelectedImageIndex = 4
        TreeNode8.Tag = "3709"
        TreeNode8.Text = "Schraffuren"
        TreeNode9.ImageIndex = 3
        TreeNode9.Name = "K_3_1_4"
        TreeNode9.SelectedImageIndex = 4
        TreeNode9.Tag = "3710"
        TreeNode9.Text = "Texte"
        TreeNode10.ImageIndex = 3
        TreeNode10.Name = "K_3_1_5"
        TreeNode10.SelectedImageIndex = 4
        TreeNode10.Tag = "3711"
        TreeNode10.Text = "Kreise, Bögen und Ellipsen"
        TreeNode11.ImageIndex = 3
        TreeNode11.Name = "K_3_1_6"
        TreeNode11.SelectedImageIndex = 4
        TreeNode11.Tag = "3712"
        TreeNode11.Text = "Bemaßungen"
        TreeNode12.ImageIndex = 5
        TreeNode12.Name = "K_3_1"
        TreeNode12.SelectedImageIndex = 6
        TreeNode12.Tag = "3706"
        TreeNode12.Text = "Eigenschaften"
        TreeNode13.ImageIndex = 3
        TreeNode13.Name = "K_3_2_1"
        TreeNode13.SelectedImageIndex = 4
        TreeNode13.Tag = "3714"
        TreeNode13.Text = "Blöcke"
        TreeNode14.ImageIndex = 3
        TreeNode14.Name = "K_3_2_2"
        TreeNode14.SelectedImageIndex = 4
        TreeNode14.Tag = "3715"
        TreeNode14.Text = "Linien und Polylinien"
        TreeNode15.ImageIndex = 3
        TreeNode15.Name = "K_3_2_3"
        TreeNode15.SelectedImageIndex = 4
        TreeNode15.Tag = "3716"
        TreeNode15.Text = "Schraffuren"
        TreeNode16.ImageIndex = 3
        TreeNode16.Name = "K_3_2_4"
        TreeNode16.SelectedImageIndex = 4
        TreeNode16.Tag = "3717"
        TreeNode16.Text = "Texte"
        TreeNode17.ImageIndex = 3
        TreeNode17.Name = "K_3_2_5"
        TreeNode17.SelectedImageIndex = 4
        TreeNode17.Tag = "3718"
        TreeNode17.Text = "Kreise, Bögen und Ellipsen"
        TreeNode18.ImageIndex = 3
        TreeNode18.Name = "K_3_2_6"
        TreeNode18.SelectedImageIndex = 4
        TreeNode18.Tag = "3719"
        TreeNode18.Text = "Bemaßungen"
        TreeNode19.ImageIndex = 5
        TreeNode19.Name = "K_3_2"
        TreeNode19.SelectedImageIndex = 6
        TreeNode19.Tag = "3713"
        TreeNode19.Text = "Rahmen der Abbildungen"
        TreeNode20.ImageIndex = 5
        TreeNode20.Name = "K_3"
        TreeNode20.SelectedImageIndex = 6
        TreeNode20.Tag = "3705"
        TreeNode20.Text = "Abbildungen"
        TreeNode21.ImageIndex = 3
        TreeNode21.Name = "K_4_1"
        TreeNode21.SelectedImageIndex = 4
        TreeNode21.Tag = "3721"
        TreeNode21.Text = "Blöcke"
        TreeNode22.ImageIndex = 3
        TreeNode22.Name = "K_4_2"
        TreeNode22.SelectedImageIndex = 4
        TreeNode22.Tag = "3722"
        TreeNode22.Text = "Linien und Polylinien"
        TreeNode23.ImageIndex = 3
        TreeNode23.Name = "K_4_3"
        TreeNode23.SelectedImageIndex = 4
        TreeNode23.Tag = "3723"
        TreeNode23.Text = "Schraffuren"
        TreeNode24.ImageIndex = 3
        TreeNode24.Name = "K_4_4"
        TreeNode24.SelectedImageIndex = 4
        TreeNode24.Tag = "3724"
        TreeNode24.Text = "Texte"
        TreeNode25.ImageIndex = 3
        TreeNode25.Name = "K_4_5"
        TreeNode25.SelectedImageIndex = 4
        TreeNode25.Tag = "3725"
        TreeNode25.Text = "Kreise, Bögen und Ellipsen"
        TreeNode26.ImageIndex = 3
        TreeNode26.Name = "K_4_6"
        TreeNode26.SelectedImageIndex = 4
        TreeNode26.Tag = "3726"
        TreeNode26.Text = "Bemaßungen"
        TreeNode27.ImageIndex = 5
        TreeNode27.Name = "K_4"
        TreeNode27.SelectedImageIndex = 6
        TreeNode27.Tag = "3720"
        TreeNode27.Text = "Generierungsvorlagen"
        Me.trvLegOptions.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode5, TreeNode20, TreeNode27})
        Me.trvLegOptions.SelectedImageIndex = 0
        Me.trvLegOptions.ShowLines = False
        Me.trvLegOptions.ShowNodeToolTips = True
        Me.trvLegOptions.ShowPlusMinus = False
        Me.trvLegOptions.Size = New System.Drawing.Size(249, 475)
        Me.trvLegOptions.TabIndex = 95
        '
        'lblAlignment
        '
        Me.lblAlignment.Location = New System.Drawing.Point(10, 214)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.Size = New System.Drawing.Size(146, 14)
        Me.lblAlignment.TabIndex = 114
        Me.lblAlignment.Tag = "2569"
        Me.lblAlignment.Text = "Ausrichtung:"
        Me.lblAlignment.Visible = False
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
        Me.cboAlignment.DataSourceTag = ""
        Me.cboAlignment.DeleteKeyText = ""
        Me.cboAlignment.DeleteKeyValue = Nothing
        Me.cboAlignment.DeleteTextValue = True
        Me.cboAlignment.DialogDescription = "Ordner wählen"
        Me.cboAlignment.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboAlignment.DialogTag = ""
        Me.cboAlignment.DialogTitle = "Datei wählen"
        Me.cboAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignment.FormattingEnabled = True
        Me.cboAlignment.GenerateKeys = True
        Me.cboAlignment.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboAlignment.InvalidChar = ""
        Me.cboAlignment.InvalidCharTag = ""
        Me.cboAlignment.Location = New System.Drawing.Point(12, 231)
        Me.cboAlignment.MaxValue = Nothing
        Me.cboAlignment.MinValue = Nothing
        Me.cboAlignment.Name = "cboAlignment"
        Me.cboAlignment.ShowButton = False
        Me.cboAlignment.ShowDialog = True
        Me.cboAlignment.Size = New System.Drawing.Size(173, 21)
        Me.cboAlignment.TabIndex = 113
        Me.cboAlignment.TotalWidth = 276
        Me.cboAlignment.Visible = False
        '
        'cmdEditTemplate
        '
        Me.cmdEditTemplate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditTemplate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditTemplate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditTemplate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditTemplate.Location = New System.Drawing.Point(428, 22)
        Me.cmdEditTemplate.Name = "cmdEditTemplate"
        Me.cmdEditTemplate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditTemplate.Size = New System.Drawing.Size(81, 25)
        Me.cmdEditTemplate.TabIndex = 111
        Me.cmdEditTemplate.Tag = "4810"
        Me.cmdEditTemplate.Text = "Bearbeiten"
        Me.cmdEditTemplate.UseVisualStyleBackColor = False
        '
        'cboTemplateFile
        '
        Me.cboTemplateFile.AllowedBlank = True
        Me.cboTemplateFile.AllowedNull = True
        Me.cboTemplateFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTemplateFile.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboTemplateFile.ButtonDistanceLeft = 3
        Me.cboTemplateFile.ButtonDistanceTop = -3
        Me.cboTemplateFile.ButtonHeight = 26
        Me.cboTemplateFile.ButtonTag = ""
        Me.cboTemplateFile.ButtonText = "Durchsuchen ..."
        Me.cboTemplateFile.ButtonToolTipText = ""
        Me.cboTemplateFile.ButtonWidth = 100
        Me.cboTemplateFile.DataSourceTag = ""
        Me.cboTemplateFile.DeleteKeyText = ""
        Me.cboTemplateFile.DeleteKeyValue = Nothing
        Me.cboTemplateFile.DeleteTextValue = False
        Me.cboTemplateFile.DialogDescription = "Ordner wählen"
        Me.cboTemplateFile.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboTemplateFile.DialogTag = ""
        Me.cboTemplateFile.DialogTitle = "Datei wählen"
        Me.cboTemplateFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemplateFile.FormattingEnabled = True
        Me.cboTemplateFile.GenerateKeys = True
        Me.cboTemplateFile.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboTemplateFile.InvalidChar = ""
        Me.cboTemplateFile.InvalidCharTag = ""
        Me.cboTemplateFile.Location = New System.Drawing.Point(13, 423)
        Me.cboTemplateFile.MaxValue = Nothing
        Me.cboTemplateFile.MinValue = Nothing
        Me.cboTemplateFile.Name = "cboTemplateFile"
        Me.cboTemplateFile.ShowButton = False
        Me.cboTemplateFile.ShowDialog = True
        Me.cboTemplateFile.Size = New System.Drawing.Size(411, 21)
        Me.cboTemplateFile.Sorted = True
        Me.cboTemplateFile.TabIndex = 39
        Me.cboTemplateFile.TotalWidth = 514
        '
        'cboLayer
        '
        Me.cboLayer.AllowedBlank = False
        Me.cboLayer.AllowedNull = True
        Me.cboLayer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.cboLayer.Location = New System.Drawing.Point(12, 24)
        Me.cboLayer.MaxValue = Nothing
        Me.cboLayer.MinValue = Nothing
        Me.cboLayer.Name = "cboLayer"
        Me.cboLayer.ShowButton = False
        Me.cboLayer.ShowDialog = True
        Me.cboLayer.Size = New System.Drawing.Size(412, 21)
        Me.cboLayer.TabIndex = 39
        Me.cboLayer.TotalWidth = 515
        '
        'cboStyle
        '
        Me.cboStyle.AllowedBlank = False
        Me.cboStyle.AllowedNull = True
        Me.cboStyle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStyle.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboStyle.ButtonDistanceLeft = 3
        Me.cboStyle.ButtonDistanceTop = -3
        Me.cboStyle.ButtonHeight = 26
        Me.cboStyle.ButtonTag = ""
        Me.cboStyle.ButtonText = "Durchsuchen ..."
        Me.cboStyle.ButtonToolTipText = ""
        Me.cboStyle.ButtonWidth = 100
        Me.cboStyle.DataSourceTag = ""
        Me.cboStyle.DeleteKeyText = ""
        Me.cboStyle.DeleteKeyValue = Nothing
        Me.cboStyle.DeleteTextValue = False
        Me.cboStyle.DialogDescription = "Ordner wählen"
        Me.cboStyle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboStyle.DialogTag = ""
        Me.cboStyle.DialogTitle = "Datei wählen"
        Me.cboStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStyle.FormattingEnabled = True
        Me.cboStyle.GenerateKeys = True
        Me.cboStyle.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboStyle.InvalidChar = ""
        Me.cboStyle.InvalidCharTag = ""
        Me.cboStyle.Location = New System.Drawing.Point(12, 105)
        Me.cboStyle.MaxValue = Nothing
        Me.cboStyle.MinValue = Nothing
        Me.cboStyle.Name = "cboStyle"
        Me.cboStyle.ShowButton = False
        Me.cboStyle.ShowDialog = True
        Me.cboStyle.Size = New System.Drawing.Size(412, 21)
        Me.cboStyle.Sorted = True
        Me.cboStyle.TabIndex = 39
        Me.cboStyle.TotalWidth = 515
        '
        'cboLinetype
        '
        Me.cboLinetype.AllowedBlank = True
        Me.cboLinetype.AllowedNull = True
        Me.cboLinetype.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLinetype.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLinetype.ButtonDistanceLeft = 3
        Me.cboLinetype.ButtonDistanceTop = -3
        Me.cboLinetype.ButtonHeight = 26
        Me.cboLinetype.ButtonTag = ""
        Me.cboLinetype.ButtonText = "Durchsuchen ..."
        Me.cboLinetype.ButtonToolTipText = ""
        Me.cboLinetype.ButtonWidth = 100
        Me.cboLinetype.DataSourceTag = ""
        Me.cboLinetype.DeleteKeyText = ""
        Me.cboLinetype.DeleteKeyValue = Nothing
        Me.cboLinetype.DeleteTextValue = False
        Me.cboLinetype.DialogDescription = "Ordner wählen"
        Me.cboLinetype.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLinetype.DialogTag = ""
        Me.cboLinetype.DialogTitle = "Datei wählen"
        Me.cboLinetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLinetype.FormattingEnabled = True
        Me.cboLinetype.GenerateKeys = True
        Me.cboLinetype.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboLinetype.InvalidChar = ""
        Me.cboLinetype.InvalidCharTag = ""
        Me.cboLinetype.Location = New System.Drawing.Point(12, 147)
        Me.cboLinetype.MaxValue = Nothing
        Me.cboLinetype.MinValue = Nothing
        Me.cboLinetype.Name = "cboLinetype"
        Me.cboLinetype.ShowButton = False
        Me.cboLinetype.ShowDialog = True
        Me.cboLinetype.Size = New System.Drawing.Size(412, 21)
        Me.cboLinetype.Sorted = True
        Me.cboLinetype.TabIndex = 39
        Me.cboLinetype.TotalWidth = 515
        '
        'lblTemplateFile
        '
        Me.lblTemplateFile.Location = New System.Drawing.Point(10, 451)
        Me.lblTemplateFile.Name = "lblTemplateFile"
        Me.lblTemplateFile.Size = New System.Drawing.Size(100, 14)
        Me.lblTemplateFile.TabIndex = 40
        Me.lblTemplateFile.Tag = ""
        Me.lblTemplateFile.Text = "Vorlagedatei:"
        '
        'txtBlockTemplate
        '
        Me.txtBlockTemplate.AllowedBlank = False
        Me.txtBlockTemplate.AllowedNull = True
        Me.txtBlockTemplate.AutoTextAlign = False
        Me.txtBlockTemplate.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtBlockTemplate.ButtonDistanceLeft = 3
        Me.txtBlockTemplate.ButtonDistanceTop = -3
        Me.txtBlockTemplate.ButtonHeight = 26
        Me.txtBlockTemplate.ButtonTag = ""
        Me.txtBlockTemplate.ButtonText = "Durchsuchen ..."
        Me.txtBlockTemplate.ButtonToolTipText = ""
        Me.txtBlockTemplate.ButtonWidth = 100
        Me.txtBlockTemplate.DefaultNumericValue = 0R
        Me.txtBlockTemplate.DialogDescription = "Ordner wählen"
        Me.txtBlockTemplate.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtBlockTemplate.DialogTag = ""
        Me.txtBlockTemplate.DialogTitle = "Datei wählen"
        Me.txtBlockTemplate.ErrorHandlerTag = "300"
        Me.txtBlockTemplate.ErrorTag = ""
        Me.txtBlockTemplate.ErrorText = "Ungültiger Wert!"
        Me.txtBlockTemplate.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtBlockTemplate.InvalidChar = ""
        Me.txtBlockTemplate.InvalidCharTag = ""
        Me.txtBlockTemplate.Location = New System.Drawing.Point(12, 364)
        Me.txtBlockTemplate.MaxValue = Nothing
        Me.txtBlockTemplate.MinValue = Nothing
        Me.txtBlockTemplate.Name = "txtBlockTemplate"
        Me.txtBlockTemplate.ShowButton = False
        Me.txtBlockTemplate.ShowDialog = True
        Me.txtBlockTemplate.Size = New System.Drawing.Size(205, 20)
        Me.txtBlockTemplate.TabIndex = 42
        Me.txtBlockTemplate.TotalWidth = 308
        '
        'lblCadLayout
        '
        Me.lblCadLayout.Location = New System.Drawing.Point(10, 489)
        Me.lblCadLayout.Name = "lblCadLayout"
        Me.lblCadLayout.Size = New System.Drawing.Size(100, 14)
        Me.lblCadLayout.TabIndex = 40
        Me.lblCadLayout.Tag = ""
        Me.lblCadLayout.Text = "Layout:"
        '
        'lblPosition1
        '
        Me.lblPosition1.Location = New System.Drawing.Point(10, 366)
        Me.lblPosition1.Name = "lblPosition1"
        Me.lblPosition1.Size = New System.Drawing.Size(100, 14)
        Me.lblPosition1.TabIndex = 40
        Me.lblPosition1.Tag = ""
        Me.lblPosition1.Text = "Positionierung:"
        Me.lblPosition1.Visible = False
        '
        'lblPosition
        '
        Me.lblPosition.Location = New System.Drawing.Point(10, 475)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(100, 14)
        Me.lblPosition.TabIndex = 40
        Me.lblPosition.Tag = ""
        Me.lblPosition.Text = "Positionierung:"
        '
        'cboCadLayout
        '
        Me.cboCadLayout.AllowedBlank = True
        Me.cboCadLayout.AllowedNull = True
        Me.cboCadLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCadLayout.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboCadLayout.ButtonDistanceLeft = 3
        Me.cboCadLayout.ButtonDistanceTop = -3
        Me.cboCadLayout.ButtonHeight = 26
        Me.cboCadLayout.ButtonTag = ""
        Me.cboCadLayout.ButtonText = "Durchsuchen ..."
        Me.cboCadLayout.ButtonToolTipText = ""
        Me.cboCadLayout.ButtonWidth = 100
        Me.cboCadLayout.DataSourceTag = ""
        Me.cboCadLayout.DeleteKeyText = ""
        Me.cboCadLayout.DeleteKeyValue = Nothing
        Me.cboCadLayout.DeleteTextValue = False
        Me.cboCadLayout.DialogDescription = "Ordner wählen"
        Me.cboCadLayout.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboCadLayout.DialogTag = ""
        Me.cboCadLayout.DialogTitle = "Datei wählen"
        Me.cboCadLayout.FormattingEnabled = True
        Me.cboCadLayout.GenerateKeys = True
        Me.cboCadLayout.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboCadLayout.InvalidChar = ""
        Me.cboCadLayout.InvalidCharTag = ""
        Me.cboCadLayout.Location = New System.Drawing.Point(13, 437)
        Me.cboCadLayout.MaxValue = Nothing
        Me.cboCadLayout.MinValue = Nothing
        Me.cboCadLayout.Name = "cboCadLayout"
        Me.cboCadLayout.ShowButton = False
        Me.cboCadLayout.ShowDialog = True
        Me.cboCadLayout.Size = New System.Drawing.Size(411, 21)
        Me.cboCadLayout.Sorted = True
        Me.cboCadLayout.TabIndex = 91
        Me.cboCadLayout.TotalWidth = 514
        '
        'cboPosition1
        '
        Me.cboPosition1.AllowedBlank = True
        Me.cboPosition1.AllowedNull = True
        Me.cboPosition1.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboPosition1.ButtonDistanceLeft = 3
        Me.cboPosition1.ButtonDistanceTop = -3
        Me.cboPosition1.ButtonHeight = 26
        Me.cboPosition1.ButtonTag = ""
        Me.cboPosition1.ButtonText = "Durchsuchen ..."
        Me.cboPosition1.ButtonToolTipText = ""
        Me.cboPosition1.ButtonWidth = 100
        Me.cboPosition1.DataSourceTag = ""
        Me.cboPosition1.DeleteKeyText = ""
        Me.cboPosition1.DeleteKeyValue = Nothing
        Me.cboPosition1.DeleteTextValue = False
        Me.cboPosition1.DialogDescription = "Ordner wählen"
        Me.cboPosition1.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPosition1.DialogTag = ""
        Me.cboPosition1.DialogTitle = "Datei wählen"
        Me.cboPosition1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPosition1.FormattingEnabled = True
        Me.cboPosition1.GenerateKeys = True
        Me.cboPosition1.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPosition1.InvalidChar = ""
        Me.cboPosition1.InvalidCharTag = ""
        Me.cboPosition1.Location = New System.Drawing.Point(13, 383)
        Me.cboPosition1.MaxValue = Nothing
        Me.cboPosition1.MinValue = Nothing
        Me.cboPosition1.Name = "cboPosition1"
        Me.cboPosition1.ShowButton = False
        Me.cboPosition1.ShowDialog = True
        Me.cboPosition1.Size = New System.Drawing.Size(204, 21)
        Me.cboPosition1.TabIndex = 91
        Me.cboPosition1.TotalWidth = 307
        Me.cboPosition1.Visible = False
        '
        'cboPosition
        '
        Me.cboPosition.AllowedBlank = True
        Me.cboPosition.AllowedNull = True
        Me.cboPosition.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboPosition.ButtonDistanceLeft = 3
        Me.cboPosition.ButtonDistanceTop = -3
        Me.cboPosition.ButtonHeight = 26
        Me.cboPosition.ButtonTag = ""
        Me.cboPosition.ButtonText = "Durchsuchen ..."
        Me.cboPosition.ButtonToolTipText = ""
        Me.cboPosition.ButtonWidth = 100
        Me.cboPosition.DataSourceTag = ""
        Me.cboPosition.DeleteKeyText = ""
        Me.cboPosition.DeleteKeyValue = Nothing
        Me.cboPosition.DeleteTextValue = False
        Me.cboPosition.DialogDescription = "Ordner wählen"
        Me.cboPosition.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPosition.DialogTag = ""
        Me.cboPosition.DialogTitle = "Datei wählen"
        Me.cboPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPosition.FormattingEnabled = True
        Me.cboPosition.GenerateKeys = True
        Me.cboPosition.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPosition.InvalidChar = ""
        Me.cboPosition.InvalidCharTag = ""
        Me.cboPosition.Location = New System.Drawing.Point(13, 410)
        Me.cboPosition.MaxValue = Nothing
        Me.cboPosition.MinValue = Nothing
        Me.cboPosition.Name = "cboPosition"
        Me.cboPosition.ShowButton = False
        Me.cboPosition.ShowDialog = True
        Me.cboPosition.Size = New System.Drawing.Size(204, 21)
        Me.cboPosition.TabIndex = 91
        Me.cboPosition.TotalWidth = 307
        '
        'cboFactor
        '
        Me.cboFactor.AllowedBlank = True
        Me.cboFactor.AllowedNull = True
        Me.cboFactor.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboFactor.ButtonDistanceLeft = 3
        Me.cboFactor.ButtonDistanceTop = -3
        Me.cboFactor.ButtonHeight = 26
        Me.cboFactor.ButtonTag = ""
        Me.cboFactor.ButtonText = "Durchsuchen ..."
        Me.cboFactor.ButtonToolTipText = ""
        Me.cboFactor.ButtonWidth = 100
        Me.cboFactor.DataSourceTag = ""
        Me.cboFactor.DeleteKeyText = ""
        Me.cboFactor.DeleteKeyValue = Nothing
        Me.cboFactor.DeleteTextValue = False
        Me.cboFactor.DialogDescription = "Ordner wählen"
        Me.cboFactor.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboFactor.DialogTag = ""
        Me.cboFactor.DialogTitle = "Datei wählen"
        Me.cboFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFactor.FormattingEnabled = True
        Me.cboFactor.GenerateKeys = True
        Me.cboFactor.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboFactor.InvalidChar = ""
        Me.cboFactor.InvalidCharTag = ""
        Me.cboFactor.Location = New System.Drawing.Point(92, 276)
        Me.cboFactor.MaxValue = Nothing
        Me.cboFactor.MinValue = Nothing
        Me.cboFactor.Name = "cboFactor"
        Me.cboFactor.ShowButton = False
        Me.cboFactor.ShowDialog = True
        Me.cboFactor.Size = New System.Drawing.Size(125, 21)
        Me.cboFactor.TabIndex = 91
        Me.cboFactor.TotalWidth = 228
        '
        'lblDistBottom
        '
        Me.lblDistBottom.Location = New System.Drawing.Point(89, 346)
        Me.lblDistBottom.Name = "lblDistBottom"
        Me.lblDistBottom.Size = New System.Drawing.Size(80, 14)
        Me.lblDistBottom.TabIndex = 40
        Me.lblDistBottom.Tag = "2568"
        Me.lblDistBottom.Text = "Rand unten:"
        Me.lblDistBottom.Visible = False
        '
        'lblDistRight
        '
        Me.lblDistRight.Location = New System.Drawing.Point(89, 413)
        Me.lblDistRight.Name = "lblDistRight"
        Me.lblDistRight.Size = New System.Drawing.Size(76, 14)
        Me.lblDistRight.TabIndex = 40
        Me.lblDistRight.Tag = "2566"
        Me.lblDistRight.Text = "Rand rechts:"
        Me.lblDistRight.Visible = False
        '
        'lblDistLeft
        '
        Me.lblDistLeft.Location = New System.Drawing.Point(9, 352)
        Me.lblDistLeft.Name = "lblDistLeft"
        Me.lblDistLeft.Size = New System.Drawing.Size(76, 14)
        Me.lblDistLeft.TabIndex = 40
        Me.lblDistLeft.Tag = "2565"
        Me.lblDistLeft.Text = "Rand links:"
        Me.lblDistLeft.Visible = False
        '
        'lblDistTop
        '
        Me.lblDistTop.Location = New System.Drawing.Point(9, 347)
        Me.lblDistTop.Name = "lblDistTop"
        Me.lblDistTop.Size = New System.Drawing.Size(80, 14)
        Me.lblDistTop.TabIndex = 40
        Me.lblDistTop.Tag = "2567"
        Me.lblDistTop.Text = "Rand oben:"
        Me.lblDistTop.Visible = False
        '
        'txtFactor
        '
        Me.txtFactor.AllowedBlank = False
        Me.txtFactor.AllowedNull = False
        Me.txtFactor.AutoTextAlign = False
        Me.txtFactor.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFactor.ButtonDistanceLeft = 3
        Me.txtFactor.ButtonDistanceTop = -3
        Me.txtFactor.ButtonHeight = 26
        Me.txtFactor.ButtonTag = ""
        Me.txtFactor.ButtonText = "Durchsuchen ..."
        Me.txtFactor.ButtonToolTipText = ""
        Me.txtFactor.ButtonWidth = 100
        Me.txtFactor.DefaultNumericValue = 0R
        Me.txtFactor.DialogDescription = "Ordner wählen"
        Me.txtFactor.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFactor.DialogTag = ""
        Me.txtFactor.DialogTitle = "Datei wählen"
        Me.txtFactor.ErrorHandlerTag = "300"
        Me.txtFactor.ErrorTag = ""
        Me.txtFactor.ErrorText = "Ungültiger Wert!"
        Me.txtFactor.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtFactor.InvalidChar = ""
        Me.txtFactor.InvalidCharTag = ""
        Me.txtFactor.Location = New System.Drawing.Point(12, 277)
        Me.txtFactor.MaxValue = Nothing
        Me.txtFactor.MinValue = CType(0, Long)
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.ShowButton = False
        Me.txtFactor.ShowDialog = True
        Me.txtFactor.Size = New System.Drawing.Size(74, 20)
        Me.txtFactor.TabIndex = 42
        Me.txtFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFactor.TotalWidth = 177
        '
        'txtDistLeft
        '
        Me.txtDistLeft.AllowedBlank = False
        Me.txtDistLeft.AllowedNull = True
        Me.txtDistLeft.AutoTextAlign = False
        Me.txtDistLeft.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDistLeft.ButtonDistanceLeft = 3
        Me.txtDistLeft.ButtonDistanceTop = -3
        Me.txtDistLeft.ButtonHeight = 26
        Me.txtDistLeft.ButtonTag = ""
        Me.txtDistLeft.ButtonText = "Durchsuchen ..."
        Me.txtDistLeft.ButtonToolTipText = ""
        Me.txtDistLeft.ButtonWidth = 100
        Me.txtDistLeft.DefaultNumericValue = 0R
        Me.txtDistLeft.DialogDescription = "Ordner wählen"
        Me.txtDistLeft.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDistLeft.DialogTag = ""
        Me.txtDistLeft.DialogTitle = "Datei wählen"
        Me.txtDistLeft.ErrorHandlerTag = "300"
        Me.txtDistLeft.ErrorTag = ""
        Me.txtDistLeft.ErrorText = "Ungültiger Wert!"
        Me.txtDistLeft.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtDistLeft.InvalidChar = ""
        Me.txtDistLeft.InvalidCharTag = ""
        Me.txtDistLeft.Location = New System.Drawing.Point(12, 430)
        Me.txtDistLeft.MaxValue = Nothing
        Me.txtDistLeft.MinValue = CType(0, Long)
        Me.txtDistLeft.Name = "txtDistLeft"
        Me.txtDistLeft.ShowButton = False
        Me.txtDistLeft.ShowDialog = True
        Me.txtDistLeft.Size = New System.Drawing.Size(74, 20)
        Me.txtDistLeft.TabIndex = 42
        Me.txtDistLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDistLeft.TotalWidth = 177
        Me.txtDistLeft.Visible = False
        '
        'txtDistBottom
        '
        Me.txtDistBottom.AllowedBlank = False
        Me.txtDistBottom.AllowedNull = True
        Me.txtDistBottom.AutoTextAlign = False
        Me.txtDistBottom.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDistBottom.ButtonDistanceLeft = 3
        Me.txtDistBottom.ButtonDistanceTop = -3
        Me.txtDistBottom.ButtonHeight = 26
        Me.txtDistBottom.ButtonTag = ""
        Me.txtDistBottom.ButtonText = "Durchsuchen ..."
        Me.txtDistBottom.ButtonToolTipText = ""
        Me.txtDistBottom.ButtonWidth = 100
        Me.txtDistBottom.DefaultNumericValue = 0R
        Me.txtDistBottom.DialogDescription = "Ordner wählen"
        Me.txtDistBottom.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDistBottom.DialogTag = ""
        Me.txtDistBottom.DialogTitle = "Datei wählen"
        Me.txtDistBottom.ErrorHandlerTag = "300"
        Me.txtDistBottom.ErrorTag = ""
        Me.txtDistBottom.ErrorText = "Ungültiger Wert!"
        Me.txtDistBottom.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtDistBottom.InvalidChar = ""
        Me.txtDistBottom.InvalidCharTag = ""
        Me.txtDistBottom.Location = New System.Drawing.Point(92, 267)
        Me.txtDistBottom.MaxValue = Nothing
        Me.txtDistBottom.MinValue = CType(0, Long)
        Me.txtDistBottom.Name = "txtDistBottom"
        Me.txtDistBottom.ShowButton = False
        Me.txtDistBottom.ShowDialog = True
        Me.txtDistBottom.Size = New System.Drawing.Size(74, 20)
        Me.txtDistBottom.TabIndex = 42
        Me.txtDistBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDistBottom.TotalWidth = 177
        Me.txtDistBottom.Visible = False
        '
        'txtDistTop
        '
        Me.txtDistTop.AllowedBlank = False
        Me.txtDistTop.AllowedNull = True
        Me.txtDistTop.AutoTextAlign = False
        Me.txtDistTop.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDistTop.ButtonDistanceLeft = 3
        Me.txtDistTop.ButtonDistanceTop = -3
        Me.txtDistTop.ButtonHeight = 26
        Me.txtDistTop.ButtonTag = ""
        Me.txtDistTop.ButtonText = "Durchsuchen ..."
        Me.txtDistTop.ButtonToolTipText = ""
        Me.txtDistTop.ButtonWidth = 100
        Me.txtDistTop.DefaultNumericValue = 0R
        Me.txtDistTop.DialogDescription = "Ordner wählen"
        Me.txtDistTop.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDistTop.DialogTag = ""
        Me.txtDistTop.DialogTitle = "Datei wählen"
        Me.txtDistTop.ErrorHandlerTag = "300"
        Me.txtDistTop.ErrorTag = ""
        Me.txtDistTop.ErrorText = "Ungültiger Wert!"
        Me.txtDistTop.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtDistTop.InvalidChar = ""
        Me.txtDistTop.InvalidCharTag = ""
        Me.txtDistTop.Location = New System.Drawing.Point(12, 241)
        Me.txtDistTop.MaxValue = Nothing
        Me.txtDistTop.MinValue = CType(0, Long)
        Me.txtDistTop.Name = "txtDistTop"
        Me.txtDistTop.ShowButton = False
        Me.txtDistTop.ShowDialog = True
        Me.txtDistTop.Size = New System.Drawing.Size(74, 20)
        Me.txtDistTop.TabIndex = 42
        Me.txtDistTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDistTop.TotalWidth = 177
        Me.txtDistTop.Visible = False
        '
        'txtDistRight
        '
        Me.txtDistRight.AllowedBlank = False
        Me.txtDistRight.AllowedNull = True
        Me.txtDistRight.AutoTextAlign = False
        Me.txtDistRight.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDistRight.ButtonDistanceLeft = 3
        Me.txtDistRight.ButtonDistanceTop = -3
        Me.txtDistRight.ButtonHeight = 26
        Me.txtDistRight.ButtonTag = ""
        Me.txtDistRight.ButtonText = "Durchsuchen ..."
        Me.txtDistRight.ButtonToolTipText = ""
        Me.txtDistRight.ButtonWidth = 100
        Me.txtDistRight.DefaultNumericValue = 0R
        Me.txtDistRight.DialogDescription = "Ordner wählen"
        Me.txtDistRight.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDistRight.DialogTag = ""
        Me.txtDistRight.DialogTitle = "Datei wählen"
        Me.txtDistRight.ErrorHandlerTag = "300"
        Me.txtDistRight.ErrorTag = ""
        Me.txtDistRight.ErrorText = "Ungültiger Wert!"
        Me.txtDistRight.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtDistRight.InvalidChar = ""
        Me.txtDistRight.InvalidCharTag = ""
        Me.txtDistRight.Location = New System.Drawing.Point(92, 215)
        Me.txtDistRight.MaxValue = Nothing
        Me.txtDistRight.MinValue = CType(0, Long)
        Me.txtDistRight.Name = "txtDistRight"
        Me.txtDistRight.ShowButton = False
        Me.txtDistRight.ShowDialog = True
        Me.txtDistRight.Size = New System.Drawing.Size(74, 20)
        Me.txtDistRight.TabIndex = 42
        Me.txtDistRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDistRight.TotalWidth = 177
        Me.txtDistRight.Visible = False
        '
        'txtWidth
        '
        Me.txtWidth.AllowedBlank = False
        Me.txtWidth.AllowedNull = True
        Me.txtWidth.AutoTextAlign = False
        Me.txtWidth.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtWidth.ButtonDistanceLeft = 3
        Me.txtWidth.ButtonDistanceTop = -3
        Me.txtWidth.ButtonHeight = 26
        Me.txtWidth.ButtonTag = ""
        Me.txtWidth.ButtonText = "Durchsuchen ..."
        Me.txtWidth.ButtonToolTipText = ""
        Me.txtWidth.ButtonWidth = 100
        Me.txtWidth.DefaultNumericValue = 0R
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
        Me.txtWidth.Location = New System.Drawing.Point(92, 190)
        Me.txtWidth.MaxValue = Nothing
        Me.txtWidth.MinValue = Nothing
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.ShowButton = False
        Me.txtWidth.ShowDialog = True
        Me.txtWidth.Size = New System.Drawing.Size(74, 20)
        Me.txtWidth.TabIndex = 42
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtWidth.TotalWidth = 177
        '
        'chkAreaSymbol
        '
        Me.chkAreaSymbol.Location = New System.Drawing.Point(12, 316)
        Me.chkAreaSymbol.Name = "chkAreaSymbol"
        Me.chkAreaSymbol.Size = New System.Drawing.Size(200, 17)
        Me.chkAreaSymbol.TabIndex = 38
        Me.chkAreaSymbol.Tag = "2564"
        Me.chkAreaSymbol.Text = "Flächensymbol"
        Me.chkAreaSymbol.UseVisualStyleBackColor = True
        '
        'txtHeight
        '
        Me.txtHeight.AllowedBlank = False
        Me.txtHeight.AllowedNull = True
        Me.txtHeight.AutoTextAlign = False
        Me.txtHeight.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtHeight.ButtonDistanceLeft = 3
        Me.txtHeight.ButtonDistanceTop = -3
        Me.txtHeight.ButtonHeight = 26
        Me.txtHeight.ButtonTag = ""
        Me.txtHeight.ButtonText = "Durchsuchen ..."
        Me.txtHeight.ButtonToolTipText = ""
        Me.txtHeight.ButtonWidth = 100
        Me.txtHeight.DefaultNumericValue = 0R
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
        Me.txtHeight.Location = New System.Drawing.Point(12, 231)
        Me.txtHeight.MaxValue = Nothing
        Me.txtHeight.MinValue = Nothing
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.ShowButton = False
        Me.txtHeight.ShowDialog = True
        Me.txtHeight.Size = New System.Drawing.Size(74, 20)
        Me.txtHeight.TabIndex = 42
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHeight.TotalWidth = 177
        '
        'cboColor
        '
        Me.cboColor.AllowedBlank = True
        Me.cboColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cboColor.ColorItemIndex = 2
        Me.cboColor.DistanceComboBoxLeft = 95
        Me.cboColor.ErrorString = "Ungültige Eingabe!"
        Me.cboColor.Location = New System.Drawing.Point(12, 65)
        Me.cboColor.Name = "cboColor"
        Me.cboColor.SelectedIndex = -1
        Me.cboColor.Size = New System.Drawing.Size(116, 21)
        Me.cboColor.TabIndex = 44
        '
        'ctlLegTemplates
        '
        Me.ctlLegTemplates.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctlLegTemplates.EditValue = False
        Me.ctlLegTemplates.Location = New System.Drawing.Point(3, 3)
        Me.ctlLegTemplates.Name = "ctlLegTemplates"
        Me.ctlLegTemplates.Size = New System.Drawing.Size(511, 469)
        Me.ctlLegTemplates.TabIndex = 112
        Me.ctlLegTemplates.Visible = False
        '
        'cmdAddLayout
        '
        Me.cmdAddLayout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddLayout.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddLayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddLayout.Location = New System.Drawing.Point(529, 26)
        Me.cmdAddLayout.Name = "cmdAddLayout"
        Me.cmdAddLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddLayout.Size = New System.Drawing.Size(81, 25)
        Me.cmdAddLayout.TabIndex = 106
        Me.cmdAddLayout.Tag = "4811"
        Me.cmdAddLayout.Text = "Hinzufügen"
        Me.cmdAddLayout.UseVisualStyleBackColor = False
        '
        'cmdDelLayout
        '
        Me.cmdDelLayout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelLayout.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelLayout.Enabled = False
        Me.cmdDelLayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelLayout.Location = New System.Drawing.Point(699, 26)
        Me.cmdDelLayout.Name = "cmdDelLayout"
        Me.cmdDelLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelLayout.Size = New System.Drawing.Size(81, 25)
        Me.cmdDelLayout.TabIndex = 107
        Me.cmdDelLayout.Tag = "4813"
        Me.cmdDelLayout.Text = "Entfernen"
        Me.cmdDelLayout.UseVisualStyleBackColor = False
        '
        'lblLegLayout
        '
        Me.lblLegLayout.Location = New System.Drawing.Point(15, 12)
        Me.lblLegLayout.Name = "lblLegLayout"
        Me.lblLegLayout.Size = New System.Drawing.Size(120, 14)
        Me.lblLegLayout.TabIndex = 105
        Me.lblLegLayout.Tag = "4804"
        Me.lblLegLayout.Text = "Legendenabschnitt:"
        '
        'cmdAddOption
        '
        Me.cmdAddOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddOption.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddOption.Location = New System.Drawing.Point(529, 72)
        Me.cmdAddOption.Name = "cmdAddOption"
        Me.cmdAddOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddOption.Size = New System.Drawing.Size(81, 25)
        Me.cmdAddOption.TabIndex = 108
        Me.cmdAddOption.Tag = "4814"
        Me.cmdAddOption.Text = "Hinzufügen"
        Me.cmdAddOption.UseVisualStyleBackColor = False
        '
        'cmdDelOption
        '
        Me.cmdDelOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelOption.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelOption.Location = New System.Drawing.Point(699, 72)
        Me.cmdDelOption.Name = "cmdDelOption"
        Me.cmdDelOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelOption.Size = New System.Drawing.Size(81, 25)
        Me.cmdDelOption.TabIndex = 109
        Me.cmdDelOption.Tag = "4816"
        Me.cmdDelOption.Text = "Entfernen"
        Me.cmdDelOption.UseVisualStyleBackColor = False
        '
        'cmdRenameLayout
        '
        Me.cmdRenameLayout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRenameLayout.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRenameLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRenameLayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRenameLayout.Location = New System.Drawing.Point(614, 26)
        Me.cmdRenameLayout.Name = "cmdRenameLayout"
        Me.cmdRenameLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRenameLayout.Size = New System.Drawing.Size(81, 25)
        Me.cmdRenameLayout.TabIndex = 106
        Me.cmdRenameLayout.Tag = "4812"
        Me.cmdRenameLayout.Text = "Umbenennen"
        Me.cmdRenameLayout.UseVisualStyleBackColor = False
        '
        'cmdRenameOption
        '
        Me.cmdRenameOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRenameOption.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRenameOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRenameOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRenameOption.Location = New System.Drawing.Point(614, 72)
        Me.cmdRenameOption.Name = "cmdRenameOption"
        Me.cmdRenameOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRenameOption.Size = New System.Drawing.Size(81, 25)
        Me.cmdRenameOption.TabIndex = 106
        Me.cmdRenameOption.Tag = "4815"
        Me.cmdRenameOption.Text = "Umbenennen"
        Me.cmdRenameOption.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(614, 588)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 25)
        Me.cmdSave.TabIndex = 24
        Me.cmdSave.Tag = "4802"
        Me.cmdSave.Text = "&Übernehmen"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'txtLegSection
        '
        Me.txtLegSection.AllowedBlank = True
        Me.txtLegSection.AllowedNull = True
        Me.txtLegSection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLegSection.AutoTextAlign = True
        Me.txtLegSection.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLegSection.ButtonDistanceLeft = 3
        Me.txtLegSection.ButtonDistanceTop = -3
        Me.txtLegSection.ButtonHeight = 26
        Me.txtLegSection.ButtonTag = ""
        Me.txtLegSection.ButtonText = "Durchsuchen ..."
        Me.txtLegSection.ButtonToolTipText = ""
        Me.txtLegSection.ButtonWidth = 100
        Me.txtLegSection.DefaultNumericValue = 0R
        Me.txtLegSection.DialogDescription = "Ordner wählen"
        Me.txtLegSection.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLegSection.DialogTag = ""
        Me.txtLegSection.DialogTitle = "Datei wählen"
        Me.txtLegSection.ErrorHandlerTag = "300"
        Me.txtLegSection.ErrorTag = ""
        Me.txtLegSection.ErrorText = "Ungültiger Wert!"
        Me.txtLegSection.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtLegSection.InvalidChar = ""
        Me.txtLegSection.InvalidCharTag = ""
        Me.txtLegSection.Location = New System.Drawing.Point(18, 29)
        Me.txtLegSection.MaxValue = Nothing
        Me.txtLegSection.MinValue = Nothing
        Me.txtLegSection.Name = "txtLegSection"
        Me.txtLegSection.ShowButton = False
        Me.txtLegSection.ShowDialog = True
        Me.txtLegSection.Size = New System.Drawing.Size(52, 20)
        Me.txtLegSection.TabIndex = 111
        Me.txtLegSection.TotalWidth = 155
        Me.txtLegSection.Visible = False
        '
        'txtDesignation
        '
        Me.txtDesignation.AllowedBlank = True
        Me.txtDesignation.AllowedNull = True
        Me.txtDesignation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesignation.AutoTextAlign = True
        Me.txtDesignation.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDesignation.ButtonDistanceLeft = 3
        Me.txtDesignation.ButtonDistanceTop = -3
        Me.txtDesignation.ButtonHeight = 26
        Me.txtDesignation.ButtonTag = ""
        Me.txtDesignation.ButtonText = "Durchsuchen ..."
        Me.txtDesignation.ButtonToolTipText = ""
        Me.txtDesignation.ButtonWidth = 100
        Me.txtDesignation.DefaultNumericValue = 0R
        Me.txtDesignation.DialogDescription = "Ordner wählen"
        Me.txtDesignation.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDesignation.DialogTag = ""
        Me.txtDesignation.DialogTitle = "Datei wählen"
        Me.txtDesignation.ErrorHandlerTag = "300"
        Me.txtDesignation.ErrorTag = ""
        Me.txtDesignation.ErrorText = "Ungültiger Wert!"
        Me.txtDesignation.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtDesignation.InvalidChar = ""
        Me.txtDesignation.InvalidCharTag = ""
        Me.txtDesignation.Location = New System.Drawing.Point(18, 75)
        Me.txtDesignation.MaxValue = Nothing
        Me.txtDesignation.MinValue = Nothing
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.ShowButton = False
        Me.txtDesignation.ShowDialog = True
        Me.txtDesignation.Size = New System.Drawing.Size(52, 20)
        Me.txtDesignation.TabIndex = 111
        Me.txtDesignation.TotalWidth = 155
        Me.txtDesignation.Visible = False
        '
        'cboLegSection
        '
        Me.cboLegSection.AllowedBlank = True
        Me.cboLegSection.AllowedNull = True
        Me.cboLegSection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLegSection.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLegSection.ButtonDistanceLeft = 3
        Me.cboLegSection.ButtonDistanceTop = -3
        Me.cboLegSection.ButtonHeight = 26
        Me.cboLegSection.ButtonTag = ""
        Me.cboLegSection.ButtonText = "Durchsuchen ..."
        Me.cboLegSection.ButtonToolTipText = ""
        Me.cboLegSection.ButtonWidth = 100
        Me.cboLegSection.DataSourceTag = ""
        Me.cboLegSection.DeleteKeyText = ""
        Me.cboLegSection.DeleteKeyValue = Nothing
        Me.cboLegSection.DeleteTextValue = False
        Me.cboLegSection.DialogDescription = "Ordner wählen"
        Me.cboLegSection.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLegSection.DialogTag = ""
        Me.cboLegSection.DialogTitle = "Datei wählen"
        Me.cboLegSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLegSection.FormattingEnabled = True
        Me.cboLegSection.GenerateKeys = True
        Me.cboLegSection.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboLegSection.InvalidChar = ""
        Me.cboLegSection.InvalidCharTag = ""
        Me.cboLegSection.Location = New System.Drawing.Point(18, 29)
        Me.cboLegSection.MaxValue = Nothing
        Me.cboLegSection.MinValue = Nothing
        Me.cboLegSection.Name = "cboLegSection"
        Me.cboLegSection.ShowButton = False
        Me.cboLegSection.ShowDialog = True
        Me.cboLegSection.Size = New System.Drawing.Size(505, 21)
        Me.cboLegSection.Sorted = True
        Me.cboLegSection.TabIndex = 104
        Me.cboLegSection.TotalWidth = 608
        '
        'cboDesignation
        '
        Me.cboDesignation.AllowedBlank = True
        Me.cboDesignation.AllowedNull = True
        Me.cboDesignation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.cboDesignation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesignation.FormattingEnabled = True
        Me.cboDesignation.GenerateKeys = True
        Me.cboDesignation.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboDesignation.InvalidChar = ""
        Me.cboDesignation.InvalidCharTag = ""
        Me.cboDesignation.Location = New System.Drawing.Point(18, 75)
        Me.cboDesignation.MaxValue = Nothing
        Me.cboDesignation.MinValue = Nothing
        Me.cboDesignation.Name = "cboDesignation"
        Me.cboDesignation.ShowButton = False
        Me.cboDesignation.ShowDialog = True
        Me.cboDesignation.Size = New System.Drawing.Size(505, 21)
        Me.cboDesignation.TabIndex = 96
        Me.cboDesignation.TotalWidth = 608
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
        Me.ExtendedDataGridViewTextBoxColumn1.DataPropertyName = "Key"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.ExtendedDataGridViewTextBoxColumn1.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn1.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn1.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn1.Frozen = True
        Me.ExtendedDataGridViewTextBoxColumn1.HeaderText = "Key"
        Me.ExtendedDataGridViewTextBoxColumn1.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn1.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn1.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn1.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn1.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn1.Name = "ExtendedDataGridViewTextBoxColumn1"
        Me.ExtendedDataGridViewTextBoxColumn1.RessoureTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn1.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn1.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.CaseInSensitiv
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
        Me.ExtendedDataGridViewTextBoxColumn2.DataPropertyName = "Order"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle9
        Me.ExtendedDataGridViewTextBoxColumn2.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn2.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn2.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn2.Frozen = True
        Me.ExtendedDataGridViewTextBoxColumn2.HeaderText = "Order"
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
        Me.ExtendedDataGridViewTextBoxColumn2.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.CaseInSensitiv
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
        Me.ExtendedDataGridViewTextBoxColumn3.DataPropertyName = "Tooltip"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle10
        Me.ExtendedDataGridViewTextBoxColumn3.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn3.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn3.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn3.HeaderText = "Beschreibung"
        Me.ExtendedDataGridViewTextBoxColumn3.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn3.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn3.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn3.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn3.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn3.Name = "ExtendedDataGridViewTextBoxColumn3"
        Me.ExtendedDataGridViewTextBoxColumn3.ReadOnly = True
        Me.ExtendedDataGridViewTextBoxColumn3.RessoureTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn3.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn3.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.CaseInSensitiv
        Me.ExtendedDataGridViewTextBoxColumn3.Visible = False
        Me.ExtendedDataGridViewTextBoxColumn3.Width = 120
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
        Me.ExtendedDataGridViewTextBoxColumn4.DataPropertyName = "Designation"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle11
        Me.ExtendedDataGridViewTextBoxColumn4.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn4.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn4.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn4.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn4.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn4.FillWeight = 115.1832!
        Me.ExtendedDataGridViewTextBoxColumn4.HeaderText = "Bestandteil"
        Me.ExtendedDataGridViewTextBoxColumn4.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn4.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn4.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn4.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn4.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn4.Name = "ExtendedDataGridViewTextBoxColumn4"
        Me.ExtendedDataGridViewTextBoxColumn4.ReadOnly = True
        Me.ExtendedDataGridViewTextBoxColumn4.RessoureTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn4.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn4.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.CaseInSensitiv
        Me.ExtendedDataGridViewTextBoxColumn4.Width = 84
        '
        'ExtendedDataGridViewComboBoxColumn1
        '
        Me.ExtendedDataGridViewComboBoxColumn1.AllowedBlank = True
        Me.ExtendedDataGridViewComboBoxColumn1.AllowedNull = True
        Me.ExtendedDataGridViewComboBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ExtendedDataGridViewComboBoxColumn1.AutoTextAlign = True
        Me.ExtendedDataGridViewComboBoxColumn1.ButtonHeight = 0
        Me.ExtendedDataGridViewComboBoxColumn1.ButtonTag = ""
        Me.ExtendedDataGridViewComboBoxColumn1.ButtonText = "..."
        Me.ExtendedDataGridViewComboBoxColumn1.ButtonToolTipText = ""
        Me.ExtendedDataGridViewComboBoxColumn1.ButtonWidth = 26
        Me.ExtendedDataGridViewComboBoxColumn1.DataPropertyName = "Layer"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewComboBoxColumn1.DefaultCellStyle = DataGridViewCellStyle12
        Me.ExtendedDataGridViewComboBoxColumn1.DeleteKeyText = ""
        Me.ExtendedDataGridViewComboBoxColumn1.DeleteKeyValue = Nothing
        Me.ExtendedDataGridViewComboBoxColumn1.DialogDefaultPath = ""
        Me.ExtendedDataGridViewComboBoxColumn1.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewComboBoxColumn1.DialogFileName = ""
        Me.ExtendedDataGridViewComboBoxColumn1.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewComboBoxColumn1.DialogTag = ""
        Me.ExtendedDataGridViewComboBoxColumn1.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewComboBoxColumn1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.ExtendedDataGridViewComboBoxColumn1.FillWeight = 146.7242!
        Me.ExtendedDataGridViewComboBoxColumn1.HeaderText = "Layer"
        Me.ExtendedDataGridViewComboBoxColumn1.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewComboBoxColumn1.InvalidChar = ""
        Me.ExtendedDataGridViewComboBoxColumn1.InvalidCharTag = ""
        Me.ExtendedDataGridViewComboBoxColumn1.MaxLength = 32767
        Me.ExtendedDataGridViewComboBoxColumn1.MaxValue = Nothing
        Me.ExtendedDataGridViewComboBoxColumn1.MinValue = Nothing
        Me.ExtendedDataGridViewComboBoxColumn1.Name = "ExtendedDataGridViewComboBoxColumn1"
        Me.ExtendedDataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExtendedDataGridViewComboBoxColumn1.RessoureTag = ""
        Me.ExtendedDataGridViewComboBoxColumn1.ShowButton = False
        Me.ExtendedDataGridViewComboBoxColumn1.ShowDialog = True
        Me.ExtendedDataGridViewComboBoxColumn1.Sorted = True
        Me.ExtendedDataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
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
        Me.ExtendedDataGridViewTextBoxColumn5.DataPropertyName = "Width"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ExtendedDataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle13
        Me.ExtendedDataGridViewTextBoxColumn5.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn5.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn5.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn5.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn5.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn5.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn5.FillWeight = 69.66718!
        Me.ExtendedDataGridViewTextBoxColumn5.HeaderText = "Breite"
        Me.ExtendedDataGridViewTextBoxColumn5.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Float
        Me.ExtendedDataGridViewTextBoxColumn5.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn5.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn5.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn5.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn5.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn5.Name = "ExtendedDataGridViewTextBoxColumn5"
        Me.ExtendedDataGridViewTextBoxColumn5.RessoureTag = ""
        Me.ExtendedDataGridViewTextBoxColumn5.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn5.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn5.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.CaseInSensitiv
        Me.ExtendedDataGridViewTextBoxColumn5.Width = 67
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
        Me.ExtendedDataGridViewTextBoxColumn6.DataPropertyName = "Height"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ExtendedDataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle14
        Me.ExtendedDataGridViewTextBoxColumn6.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn6.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn6.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn6.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn6.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn6.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn6.FillWeight = 72.66875!
        Me.ExtendedDataGridViewTextBoxColumn6.HeaderText = "Höhe"
        Me.ExtendedDataGridViewTextBoxColumn6.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Float
        Me.ExtendedDataGridViewTextBoxColumn6.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn6.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn6.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn6.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn6.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn6.Name = "ExtendedDataGridViewTextBoxColumn6"
        Me.ExtendedDataGridViewTextBoxColumn6.RessoureTag = ""
        Me.ExtendedDataGridViewTextBoxColumn6.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn6.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn6.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.CaseInSensitiv
        Me.ExtendedDataGridViewTextBoxColumn6.Width = 69
        '
        'ExtendedDataGridViewComboBoxColumn2
        '
        Me.ExtendedDataGridViewComboBoxColumn2.AllowedBlank = True
        Me.ExtendedDataGridViewComboBoxColumn2.AllowedNull = True
        Me.ExtendedDataGridViewComboBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ExtendedDataGridViewComboBoxColumn2.AutoTextAlign = True
        Me.ExtendedDataGridViewComboBoxColumn2.ButtonHeight = 0
        Me.ExtendedDataGridViewComboBoxColumn2.ButtonTag = ""
        Me.ExtendedDataGridViewComboBoxColumn2.ButtonText = "..."
        Me.ExtendedDataGridViewComboBoxColumn2.ButtonToolTipText = ""
        Me.ExtendedDataGridViewComboBoxColumn2.ButtonWidth = 26
        Me.ExtendedDataGridViewComboBoxColumn2.DataPropertyName = "Style"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewComboBoxColumn2.DefaultCellStyle = DataGridViewCellStyle15
        Me.ExtendedDataGridViewComboBoxColumn2.DeleteKeyText = ""
        Me.ExtendedDataGridViewComboBoxColumn2.DeleteKeyValue = Nothing
        Me.ExtendedDataGridViewComboBoxColumn2.DialogDefaultPath = ""
        Me.ExtendedDataGridViewComboBoxColumn2.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewComboBoxColumn2.DialogFileName = ""
        Me.ExtendedDataGridViewComboBoxColumn2.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewComboBoxColumn2.DialogTag = ""
        Me.ExtendedDataGridViewComboBoxColumn2.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewComboBoxColumn2.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.ExtendedDataGridViewComboBoxColumn2.FillWeight = 145.2284!
        Me.ExtendedDataGridViewComboBoxColumn2.HeaderText = "Stil"
        Me.ExtendedDataGridViewComboBoxColumn2.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewComboBoxColumn2.InvalidChar = ""
        Me.ExtendedDataGridViewComboBoxColumn2.InvalidCharTag = ""
        Me.ExtendedDataGridViewComboBoxColumn2.MaxLength = 32767
        Me.ExtendedDataGridViewComboBoxColumn2.MaxValue = Nothing
        Me.ExtendedDataGridViewComboBoxColumn2.MinValue = Nothing
        Me.ExtendedDataGridViewComboBoxColumn2.Name = "ExtendedDataGridViewComboBoxColumn2"
        Me.ExtendedDataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExtendedDataGridViewComboBoxColumn2.RessoureTag = ""
        Me.ExtendedDataGridViewComboBoxColumn2.ShowButton = False
        Me.ExtendedDataGridViewComboBoxColumn2.ShowDialog = True
        Me.ExtendedDataGridViewComboBoxColumn2.Sorted = True
        Me.ExtendedDataGridViewComboBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'frmLegendenOptionen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 618)
        Me.Controls.Add(Me.txtLegSection)
        Me.Controls.Add(Me.txtDesignation)
        Me.Controls.Add(Me.cmdAddOption)
        Me.Controls.Add(Me.cmdDelOption)
        Me.Controls.Add(Me.cmdRenameOption)
        Me.Controls.Add(Me.cmdRenameLayout)
        Me.Controls.Add(Me.cmdAddLayout)
        Me.Controls.Add(Me.cmdDelLayout)
        Me.Controls.Add(Me.lblLegLayout)
        Me.Controls.Add(Me.cboLegSection)
        Me.Controls.Add(Me.cboDesignation)
        Me.Controls.Add(Me.splOptions)
        Me.Controls.Add(Me.lblDesignation)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1250, 1325)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 325)
        Me.Name = "frmLegendenOptionen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "2550"
        Me.Text = "Legenden-Optionen"
        Me.cmsOptions.ResumeLayout(False)
        Me.cmsLegTypes.ResumeLayout(False)
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splOptions.Panel1.ResumeLayout(False)
        Me.splOptions.Panel2.ResumeLayout(False)
        Me.splOptions.Panel2.PerformLayout()
        CType(Me.splOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splOptions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmsOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmSetAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtendedDataGridViewTextBoxColumn1 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn2 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn3 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn4 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewComboBoxColumn1 As Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn5 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn6 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewComboBoxColumn2 As Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn
    Friend WithEvents chkMText As System.Windows.Forms.CheckBox
    Friend WithEvents cboLayer As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblLayer As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents txtWidth As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents txtHeight As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents cboStyle As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblStyle As System.Windows.Forms.Label
    Friend WithEvents cboColor As Belnotor.Applications.Controls.ExtendedColorComboBox
    Friend WithEvents cboLinetype As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblLinetype As System.Windows.Forms.Label
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents chkBorder As System.Windows.Forms.CheckBox
    Friend WithEvents cmsLegTypes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFactor As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lblFactor As System.Windows.Forms.Label
    Friend WithEvents cboFactor As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblFactorOpt As System.Windows.Forms.Label
    Friend WithEvents lblBlockTemplate As System.Windows.Forms.Label
    Friend WithEvents txtBlockTemplate As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents chkLoopProperties As System.Windows.Forms.CheckBox
    Friend WithEvents lblDesignation As System.Windows.Forms.Label
    Friend WithEvents errProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents splOptions As System.Windows.Forms.SplitContainer
    Friend WithEvents trvLegOptions As System.Windows.Forms.TreeView
    Friend WithEvents cboTemplateFile As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblTemplateFile As System.Windows.Forms.Label
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents cboPosition As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblCadLayout As System.Windows.Forms.Label
    Friend WithEvents cboCadLayout As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents chkAreaSymbol As System.Windows.Forms.CheckBox
    Friend WithEvents cboDesignation As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents cmdAddLayout As System.Windows.Forms.Button
    Public WithEvents cmdDelLayout As System.Windows.Forms.Button
    Friend WithEvents lblLegLayout As System.Windows.Forms.Label
    Friend WithEvents cboLegSection As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents cmdAddOption As System.Windows.Forms.Button
    Public WithEvents cmdDelOption As System.Windows.Forms.Button
    Public WithEvents cmdRenameOption As System.Windows.Forms.Button
    Public WithEvents cmdRenameLayout As System.Windows.Forms.Button
    Public WithEvents cmdEditTemplate As System.Windows.Forms.Button
    Friend WithEvents txtDesignation As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtLegSection As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents ctlLegTemplates As Belnotor.Applications.PMplus.ctlLegendenSpecification
    Friend WithEvents lblPosition1 As System.Windows.Forms.Label
    Friend WithEvents cboPosition1 As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblDistBottom As System.Windows.Forms.Label
    Friend WithEvents lblDistRight As System.Windows.Forms.Label
    Friend WithEvents lblDistLeft As System.Windows.Forms.Label
    Friend WithEvents lblDistTop As System.Windows.Forms.Label
    Friend WithEvents txtDistLeft As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtDistBottom As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtDistTop As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtDistRight As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lblAlignment As System.Windows.Forms.Label
    Friend WithEvents cboAlignment As Belnotor.Applications.Controls.ExtendedComboBox
End Class
