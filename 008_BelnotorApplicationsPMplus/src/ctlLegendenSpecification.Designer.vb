<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlLegendenSpecification
    Inherits System.Windows.Forms.UserControl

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
        Me.errProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmsProperties = New Belnotor.Applications.Controls.ExtendedContextMenuStripBasic()
        Me.tsmSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSelectReverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsCaptionDef = New Belnotor.Applications.Controls.ExtendedContextMenuStrip()
        Me.tsmSpecProp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSpecText = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.spcSpec = New System.Windows.Forms.SplitContainer()
        Me.lvProperties = New Belnotor.Applications.Controls.ExtendedListView()
        Me.colProperty = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblProperties = New System.Windows.Forms.Label()
        Me.lvCaptionDef = New Belnotor.Applications.Controls.ExtendedListView()
        Me.colParam = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colParamTyp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblCaptdionDef = New System.Windows.Forms.Label()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.cmdRename = New System.Windows.Forms.Button()
        Me.cmdSpecText = New System.Windows.Forms.Button()
        Me.cmdSpecProp = New System.Windows.Forms.Button()
        Me.cmdDown = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsProperties.SuspendLayout()
        Me.cmsCaptionDef.SuspendLayout()
        CType(Me.spcSpec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcSpec.Panel1.SuspendLayout()
        Me.spcSpec.Panel2.SuspendLayout()
        Me.spcSpec.SuspendLayout()
        Me.SuspendLayout()
        '
        'errProv
        '
        Me.errProv.ContainerControl = Me
        '
        'cmsProperties
        '
        Me.cmsProperties.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSelectAll, Me.tsmSelectReverse})
        Me.cmsProperties.Name = "cmsProperties"
        Me.cmsProperties.ShowImageMargin = False
        Me.cmsProperties.Size = New System.Drawing.Size(152, 48)
        '
        'tsmSelectAll
        '
        Me.tsmSelectAll.Name = "tsmSelectAll"
        Me.tsmSelectAll.Size = New System.Drawing.Size(151, 22)
        Me.tsmSelectAll.Tag = "8505"
        Me.tsmSelectAll.Text = "Alle wählen"
        '
        'tsmSelectReverse
        '
        Me.tsmSelectReverse.Name = "tsmSelectReverse"
        Me.tsmSelectReverse.Size = New System.Drawing.Size(151, 22)
        Me.tsmSelectReverse.Tag = "8506"
        Me.tsmSelectReverse.Text = "Auswahl umkehren"
        '
        'cmsCaptionDef
        '
        Me.cmsCaptionDef.AddItem = True
        Me.cmsCaptionDef.AddItemTag = ""
        Me.cmsCaptionDef.AllItemTag = ""
        Me.cmsCaptionDef.AscendingItemTag = ""
        Me.cmsCaptionDef.CheckBoxSelection = False
        Me.cmsCaptionDef.ColItemTag = ""
        Me.cmsCaptionDef.CopyItem = True
        Me.cmsCaptionDef.CopyItemTag = ""
        Me.cmsCaptionDef.DeleteItem = True
        Me.cmsCaptionDef.DeleteItemTag = ""
        Me.cmsCaptionDef.DescendingItemTag = ""
        Me.cmsCaptionDef.DetailsItemTag = ""
        Me.cmsCaptionDef.EditMenu = True
        Me.cmsCaptionDef.EnabledAddItem = True
        Me.cmsCaptionDef.EnabledCopyItem = True
        Me.cmsCaptionDef.EnabledDeleteItem = True
        Me.cmsCaptionDef.EnabledInsertItem = True
        Me.cmsCaptionDef.EnabledRenameItem = True
        Me.cmsCaptionDef.GroupItemTag = ""
        Me.cmsCaptionDef.InsertItem = True
        Me.cmsCaptionDef.InsertItemTag = ""
        Me.cmsCaptionDef.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSpecProp, Me.tsmSpecText, Me.ToolStripSeparator1, Me.tsmRename, Me.tsmDelete, Me.ToolStripSeparator2, Me.tsmUp, Me.tsmDown})
        Me.cmsCaptionDef.LargeItemTag = ""
        Me.cmsCaptionDef.ListItemTag = ""
        Me.cmsCaptionDef.Name = "cmsCaptionDef"
        Me.cmsCaptionDef.ParentListView = Nothing
        Me.cmsCaptionDef.RenameItem = True
        Me.cmsCaptionDef.RenameItemTag = ""
        Me.cmsCaptionDef.ReverseItemTag = ""
        Me.cmsCaptionDef.SelectMenu = True
        Me.cmsCaptionDef.ShowEventInfo = True
        Me.cmsCaptionDef.ShowImageMargin = False
        Me.cmsCaptionDef.Size = New System.Drawing.Size(157, 148)
        Me.cmsCaptionDef.SmallItemTag = ""
        Me.cmsCaptionDef.SortItemTag = ""
        Me.cmsCaptionDef.SortMenu = True
        Me.cmsCaptionDef.TileItemTag = ""
        Me.cmsCaptionDef.ViewItemTag = ""
        Me.cmsCaptionDef.ViewMenu = True
        Me.cmsCaptionDef.VisibleAddItem = True
        Me.cmsCaptionDef.VisibleCopyItem = True
        Me.cmsCaptionDef.VisibleDeleteItem = True
        Me.cmsCaptionDef.VisibleInsertItem = True
        Me.cmsCaptionDef.VisibleRenameItem = True
        '
        'tsmSpecProp
        '
        Me.tsmSpecProp.Name = "tsmSpecProp"
        Me.tsmSpecProp.Size = New System.Drawing.Size(156, 22)
        Me.tsmSpecProp.Text = "ToolStripMenuItem1"
        '
        'tsmSpecText
        '
        Me.tsmSpecText.Name = "tsmSpecText"
        Me.tsmSpecText.Size = New System.Drawing.Size(156, 22)
        Me.tsmSpecText.Text = "ToolStripMenuItem2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(153, 6)
        '
        'tsmRename
        '
        Me.tsmRename.Name = "tsmRename"
        Me.tsmRename.Size = New System.Drawing.Size(156, 22)
        Me.tsmRename.Text = "ToolStripMenuItem3"
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.Size = New System.Drawing.Size(156, 22)
        Me.tsmDelete.Text = "ToolStripMenuItem4"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(153, 6)
        '
        'tsmUp
        '
        Me.tsmUp.Name = "tsmUp"
        Me.tsmUp.Size = New System.Drawing.Size(156, 22)
        Me.tsmUp.Text = "ToolStripMenuItem5"
        '
        'tsmDown
        '
        Me.tsmDown.Name = "tsmDown"
        Me.tsmDown.Size = New System.Drawing.Size(156, 22)
        Me.tsmDown.Text = "ToolStripMenuItem6"
        '
        'spcSpec
        '
        Me.spcSpec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.spcSpec.Location = New System.Drawing.Point(6, 6)
        Me.spcSpec.Name = "spcSpec"
        '
        'spcSpec.Panel1
        '
        Me.spcSpec.Panel1.Controls.Add(Me.lvProperties)
        Me.spcSpec.Panel1.Controls.Add(Me.lblProperties)
        '
        'spcSpec.Panel2
        '
        Me.spcSpec.Panel2.Controls.Add(Me.lvCaptionDef)
        Me.spcSpec.Panel2.Controls.Add(Me.lblCaptdionDef)
        Me.spcSpec.Size = New System.Drawing.Size(511, 352)
        Me.spcSpec.SplitterDistance = 214
        Me.spcSpec.TabIndex = 103
        '
        'lvProperties
        '
        Me.lvProperties.AllowColumnReorder = True
        Me.lvProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvProperties.CheckBoxes = True
        Me.lvProperties.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lvProperties.ColorLight = System.Drawing.SystemColors.Window
        Me.lvProperties.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colProperty})
        Me.lvProperties.ContextMenuStrip = Me.cmsProperties
        Me.lvProperties.CorrectionLength = 0
        Me.lvProperties.CorrectionX = 0
        Me.lvProperties.CorrectionY = 0
        Me.lvProperties.FullRowSelect = True
        Me.lvProperties.HideSelection = False
        Me.lvProperties.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lvProperties.LabelEdit = True
        Me.lvProperties.Location = New System.Drawing.Point(1, 21)
        Me.lvProperties.MultiSelect = False
        Me.lvProperties.Name = "lvProperties"
        Me.lvProperties.Size = New System.Drawing.Size(211, 328)
        Me.lvProperties.SqlLines = Nothing
        Me.lvProperties.TabIndex = 18
        Me.lvProperties.UniqueItemText = False
        Me.lvProperties.UseCompatibleStateImageBehavior = False
        Me.lvProperties.View = System.Windows.Forms.View.Details
        '
        'colProperty
        '
        Me.colProperty.Tag = "2201"
        Me.colProperty.Text = "Eigenschaften"
        Me.colProperty.Width = 180
        '
        'lblProperties
        '
        Me.lblProperties.Location = New System.Drawing.Point(1, 4)
        Me.lblProperties.Name = "lblProperties"
        Me.lblProperties.Size = New System.Drawing.Size(187, 16)
        Me.lblProperties.TabIndex = 19
        Me.lblProperties.Tag = "2203"
        Me.lblProperties.Text = "Eigenschaften zur Differenzierung:"
        '
        'lvCaptionDef
        '
        Me.lvCaptionDef.AllowColumnReorder = True
        Me.lvCaptionDef.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvCaptionDef.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lvCaptionDef.ColorLight = System.Drawing.SystemColors.Window
        Me.lvCaptionDef.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colParam, Me.colParamTyp})
        Me.lvCaptionDef.ContextMenuStrip = Me.cmsCaptionDef
        Me.lvCaptionDef.CorrectionLength = 0
        Me.lvCaptionDef.CorrectionX = 0
        Me.lvCaptionDef.CorrectionY = 0
        Me.lvCaptionDef.FullRowSelect = True
        Me.lvCaptionDef.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCaptionDef.HideSelection = False
        Me.lvCaptionDef.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lvCaptionDef.LabelEdit = True
        Me.lvCaptionDef.Location = New System.Drawing.Point(1, 21)
        Me.lvCaptionDef.MultiSelect = False
        Me.lvCaptionDef.Name = "lvCaptionDef"
        Me.lvCaptionDef.Size = New System.Drawing.Size(289, 328)
        Me.lvCaptionDef.SqlLines = Nothing
        Me.lvCaptionDef.TabIndex = 18
        Me.lvCaptionDef.UniqueItemText = False
        Me.lvCaptionDef.UseCompatibleStateImageBehavior = False
        Me.lvCaptionDef.View = System.Windows.Forms.View.Details
        '
        'colParam
        '
        Me.colParam.Tag = "2202"
        Me.colParam.Text = "Parameter"
        Me.colParam.Width = 175
        '
        'colParamTyp
        '
        Me.colParamTyp.Tag = "2211"
        Me.colParamTyp.Text = "Typ"
        Me.colParamTyp.Width = 100
        '
        'lblCaptdionDef
        '
        Me.lblCaptdionDef.Location = New System.Drawing.Point(1, 4)
        Me.lblCaptdionDef.Name = "lblCaptdionDef"
        Me.lblCaptdionDef.Size = New System.Drawing.Size(270, 16)
        Me.lblCaptdionDef.TabIndex = 19
        Me.lblCaptdionDef.Tag = "2204"
        Me.lblCaptdionDef.Text = "Eigenschaften und Texte als Bezeichnungsvorgabe:"
        '
        'cmdUp
        '
        Me.cmdUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUp.Enabled = False
        Me.cmdUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUp.Location = New System.Drawing.Point(526, 153)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUp.Size = New System.Drawing.Size(81, 25)
        Me.cmdUp.TabIndex = 98
        Me.cmdUp.Tag = "2209"
        Me.cmdUp.Text = "Aufwärts"
        Me.cmdUp.UseVisualStyleBackColor = False
        '
        'cmdRename
        '
        Me.cmdRename.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRename.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRename.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRename.Enabled = False
        Me.cmdRename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRename.Location = New System.Drawing.Point(526, 90)
        Me.cmdRename.Name = "cmdRename"
        Me.cmdRename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRename.Size = New System.Drawing.Size(81, 25)
        Me.cmdRename.TabIndex = 99
        Me.cmdRename.Tag = "2208"
        Me.cmdRename.Text = "Umbenennen"
        Me.cmdRename.UseVisualStyleBackColor = False
        '
        'cmdSpecText
        '
        Me.cmdSpecText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpecText.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpecText.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpecText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpecText.Location = New System.Drawing.Point(526, 56)
        Me.cmdSpecText.Name = "cmdSpecText"
        Me.cmdSpecText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpecText.Size = New System.Drawing.Size(81, 25)
        Me.cmdSpecText.TabIndex = 100
        Me.cmdSpecText.Tag = "2206"
        Me.cmdSpecText.Text = "Textelement"
        Me.cmdSpecText.UseVisualStyleBackColor = False
        '
        'cmdSpecProp
        '
        Me.cmdSpecProp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpecProp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpecProp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpecProp.Enabled = False
        Me.cmdSpecProp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpecProp.Location = New System.Drawing.Point(526, 27)
        Me.cmdSpecProp.Name = "cmdSpecProp"
        Me.cmdSpecProp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpecProp.Size = New System.Drawing.Size(81, 25)
        Me.cmdSpecProp.TabIndex = 97
        Me.cmdSpecProp.Tag = "2205"
        Me.cmdSpecProp.Text = "Eigenschaft >"
        Me.cmdSpecProp.UseVisualStyleBackColor = False
        '
        'cmdDown
        '
        Me.cmdDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDown.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDown.Enabled = False
        Me.cmdDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDown.Location = New System.Drawing.Point(526, 182)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDown.Size = New System.Drawing.Size(81, 25)
        Me.cmdDown.TabIndex = 101
        Me.cmdDown.Tag = "2210"
        Me.cmdDown.Text = "Abwärts"
        Me.cmdDown.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(526, 119)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(81, 25)
        Me.cmdDelete.TabIndex = 102
        Me.cmdDelete.Tag = "2207"
        Me.cmdDelete.Text = "Entfernen"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'ctlLegendenSpecification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.spcSpec)
        Me.Controls.Add(Me.cmdUp)
        Me.Controls.Add(Me.cmdRename)
        Me.Controls.Add(Me.cmdSpecText)
        Me.Controls.Add(Me.cmdSpecProp)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.cmdDelete)
        Me.Name = "ctlLegendenSpecification"
        Me.Size = New System.Drawing.Size(612, 361)
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsProperties.ResumeLayout(False)
        Me.cmsCaptionDef.ResumeLayout(False)
        Me.spcSpec.Panel1.ResumeLayout(False)
        Me.spcSpec.Panel2.ResumeLayout(False)
        CType(Me.spcSpec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcSpec.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents errProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmsProperties As Controls.ExtendedContextMenuStripBasic
    Friend WithEvents tsmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSelectReverse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsCaptionDef As Controls.ExtendedContextMenuStrip
    Friend WithEvents tsmSpecProp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSpecText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spcSpec As System.Windows.Forms.SplitContainer
    Friend WithEvents lvProperties As Controls.ExtendedListView
    Friend WithEvents colProperty As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblProperties As System.Windows.Forms.Label
    Friend WithEvents lvCaptionDef As Controls.ExtendedListView
    Friend WithEvents colParam As System.Windows.Forms.ColumnHeader
    Friend WithEvents colParamTyp As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCaptdionDef As System.Windows.Forms.Label
    Public WithEvents cmdUp As System.Windows.Forms.Button
    Public WithEvents cmdRename As System.Windows.Forms.Button
    Public WithEvents cmdSpecText As System.Windows.Forms.Button
    Public WithEvents cmdSpecProp As System.Windows.Forms.Button
    Public WithEvents cmdDown As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button

End Class
