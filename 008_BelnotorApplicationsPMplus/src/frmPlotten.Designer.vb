<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlotten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlotten))
        Me.lblLayouts = New System.Windows.Forms.Label()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.grpOptionen = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.txtFind = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.chkNr = New System.Windows.Forms.CheckBox()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.txtCount = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lstLayouts = New Belnotor.Applications.Controls.ExtendedListView()
        Me.colDesignation = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colSize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAligment = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPlotter = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPlotStyle = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblLandscape = New System.Windows.Forms.Label()
        Me.lblPortrait = New System.Windows.Forms.Label()
        Me.ToolStripMenuItemOK = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparatorActive = New System.Windows.Forms.ToolStripSeparator()
        Me.m_cmdSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_cmdReverseSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuStripPlotten = New Belnotor.Applications.Controls.ExtendedContextMenuStrip()
        Me.ToolStripMenuItemProp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdProperties = New System.Windows.Forms.Button()
        Me.lblClose = New System.Windows.Forms.Label()
        Me.grpOptionen.SuspendLayout()
        Me.ctxMenuStripPlotten.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLayouts
        '
        Me.lblLayouts.AutoSize = True
        Me.lblLayouts.Location = New System.Drawing.Point(14, 9)
        Me.lblLayouts.Name = "lblLayouts"
        Me.lblLayouts.Size = New System.Drawing.Size(47, 13)
        Me.lblLayouts.TabIndex = 1
        Me.lblLayouts.Text = "Layouts:"
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(455, 316)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 151
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Enabled = False
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(281, 316)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 148
        Me.cmdOK.Tag = "5250"
        Me.cmdOK.Text = "&Plot"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdPreview
        '
        Me.cmdPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPreview.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPreview.Enabled = False
        Me.cmdPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPreview.Location = New System.Drawing.Point(125, 316)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPreview.Size = New System.Drawing.Size(107, 25)
        Me.cmdPreview.TabIndex = 148
        Me.cmdPreview.Tag = "5251"
        Me.cmdPreview.Text = "Druckvorschau"
        Me.cmdPreview.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(368, 316)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 152
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'grpOptionen
        '
        Me.grpOptionen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOptionen.Controls.Add(Me.Label1)
        Me.grpOptionen.Controls.Add(Me.cmdFind)
        Me.grpOptionen.Controls.Add(Me.txtFind)
        Me.grpOptionen.Controls.Add(Me.chkNr)
        Me.grpOptionen.Controls.Add(Me.lblCount)
        Me.grpOptionen.Controls.Add(Me.txtCount)
        Me.grpOptionen.Location = New System.Drawing.Point(12, 253)
        Me.grpOptionen.Name = "grpOptionen"
        Me.grpOptionen.Size = New System.Drawing.Size(523, 48)
        Me.grpOptionen.TabIndex = 153
        Me.grpOptionen.TabStop = False
        Me.grpOptionen.Text = "Vorgaben"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(13, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 16)
        Me.Label1.TabIndex = 204
        Me.Label1.Text = "Filter:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.Location = New System.Drawing.Point(175, 17)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(25, 25)
        Me.cmdFind.TabIndex = 203
        Me.cmdFind.Tag = "5171"
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'txtFind
        '
        Me.txtFind.AllowedBlank = True
        Me.txtFind.AllowedNull = True
        Me.txtFind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFind.AutoTextAlign = True
        Me.txtFind.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFind.ButtonDistanceLeft = 3
        Me.txtFind.ButtonDistanceTop = -3
        Me.txtFind.ButtonHeight = 26
        Me.txtFind.ButtonTag = ""
        Me.txtFind.ButtonText = "Durchsuchen ..."
        Me.txtFind.ButtonToolTipText = ""
        Me.txtFind.ButtonWidth = 100
        Me.txtFind.DefaultNumericValue = 0R
        Me.txtFind.DialogDescription = "Ordner wählen"
        Me.txtFind.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFind.DialogTag = ""
        Me.txtFind.DialogTitle = "Datei wählen"
        Me.txtFind.ErrorHandlerTag = "300"
        Me.txtFind.ErrorTag = ""
        Me.txtFind.ErrorText = "Ungültiger Wert!"
        Me.txtFind.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.text
        Me.txtFind.InvalidChar = ""
        Me.txtFind.InvalidCharTag = ""
        Me.txtFind.Location = New System.Drawing.Point(49, 19)
        Me.txtFind.MaxValue = Nothing
        Me.txtFind.MinValue = Nothing
        Me.txtFind.Name = "txtFind"
        Me.txtFind.ShowButton = False
        Me.txtFind.ShowDialog = True
        Me.txtFind.Size = New System.Drawing.Size(126, 20)
        Me.txtFind.TabIndex = 202
        Me.txtFind.TotalWidth = 229
        '
        'chkNr
        '
        Me.chkNr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNr.AutoSize = True
        Me.chkNr.Enabled = False
        Me.chkNr.Location = New System.Drawing.Point(331, 21)
        Me.chkNr.Name = "chkNr"
        Me.chkNr.Size = New System.Drawing.Size(186, 17)
        Me.chkNr.TabIndex = 2
        Me.chkNr.Text = "Nr. AUSFERTIGUNG hochzählen"
        Me.chkNr.UseVisualStyleBackColor = True
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Enabled = False
        Me.lblCount.Location = New System.Drawing.Point(197, 22)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(75, 16)
        Me.lblCount.TabIndex = 1
        Me.lblCount.Text = "Exemplare:"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCount
        '
        Me.txtCount.AllowedBlank = False
        Me.txtCount.AllowedNull = False
        Me.txtCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCount.AutoTextAlign = False
        Me.txtCount.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCount.ButtonDistanceLeft = 3
        Me.txtCount.ButtonDistanceTop = -3
        Me.txtCount.ButtonHeight = 26
        Me.txtCount.ButtonTag = ""
        Me.txtCount.ButtonText = "Durchsuchen ..."
        Me.txtCount.ButtonToolTipText = ""
        Me.txtCount.ButtonWidth = 100
        Me.txtCount.DefaultNumericValue = 0R
        Me.txtCount.DialogDescription = "Ordner wählen"
        Me.txtCount.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtCount.DialogTag = ""
        Me.txtCount.DialogTitle = "Datei wählen"
        Me.txtCount.Enabled = False
        Me.txtCount.ErrorHandlerTag = "300"
        Me.txtCount.ErrorTag = ""
        Me.txtCount.ErrorText = "Ungültiger Wert!"
        Me.txtCount.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtCount.InvalidChar = ""
        Me.txtCount.InvalidCharTag = ""
        Me.txtCount.Location = New System.Drawing.Point(278, 19)
        Me.txtCount.MaxValue = CType(257, Long)
        Me.txtCount.MinValue = CType(1, Long)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ShowButton = False
        Me.txtCount.ShowDialog = True
        Me.txtCount.Size = New System.Drawing.Size(35, 20)
        Me.txtCount.TabIndex = 0
        Me.txtCount.Text = "1"
        Me.txtCount.TotalWidth = 138
        '
        'lstLayouts
        '
        Me.lstLayouts.AllowColumnReorder = True
        Me.lstLayouts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstLayouts.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstLayouts.ColorLight = System.Drawing.SystemColors.Window
        Me.lstLayouts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDesignation, Me.colSize, Me.colAligment, Me.colPlotter, Me.colPlotStyle})
        Me.lstLayouts.CorrectionLength = 0
        Me.lstLayouts.CorrectionX = 0
        Me.lstLayouts.CorrectionY = 0
        Me.lstLayouts.FullRowSelect = True
        Me.lstLayouts.HideSelection = False
        Me.lstLayouts.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lstLayouts.LabelEdit = True
        Me.lstLayouts.Location = New System.Drawing.Point(12, 25)
        Me.lstLayouts.Name = "lstLayouts"
        Me.lstLayouts.Size = New System.Drawing.Size(523, 220)
        Me.lstLayouts.SqlLines = Nothing
        Me.lstLayouts.TabIndex = 160
        Me.lstLayouts.UniqueItemText = False
        Me.lstLayouts.UseCompatibleStateImageBehavior = False
        Me.lstLayouts.View = System.Windows.Forms.View.Details
        '
        'colDesignation
        '
        Me.colDesignation.Tag = "8520"
        Me.colDesignation.Width = 100
        '
        'colSize
        '
        Me.colSize.Tag = "8521"
        Me.colSize.Width = 75
        '
        'colAligment
        '
        Me.colAligment.Tag = "8522"
        Me.colAligment.Width = 75
        '
        'colPlotter
        '
        Me.colPlotter.Tag = "8523"
        Me.colPlotter.Width = 75
        '
        'colPlotStyle
        '
        Me.colPlotStyle.Tag = "8524"
        Me.colPlotStyle.Width = 75
        '
        'lblLandscape
        '
        Me.lblLandscape.AutoSize = True
        Me.lblLandscape.ForeColor = System.Drawing.Color.Maroon
        Me.lblLandscape.Location = New System.Drawing.Point(340, 304)
        Me.lblLandscape.Name = "lblLandscape"
        Me.lblLandscape.Size = New System.Drawing.Size(39, 13)
        Me.lblLandscape.TabIndex = 162
        Me.lblLandscape.Tag = "8510"
        Me.lblLandscape.Text = "Label1"
        Me.lblLandscape.Visible = False
        '
        'lblPortrait
        '
        Me.lblPortrait.AutoSize = True
        Me.lblPortrait.ForeColor = System.Drawing.Color.Maroon
        Me.lblPortrait.Location = New System.Drawing.Point(295, 304)
        Me.lblPortrait.Name = "lblPortrait"
        Me.lblPortrait.Size = New System.Drawing.Size(39, 13)
        Me.lblPortrait.TabIndex = 161
        Me.lblPortrait.Tag = "8511"
        Me.lblPortrait.Text = "Label1"
        Me.lblPortrait.Visible = False
        '
        'ToolStripMenuItemOK
        '
        Me.ToolStripMenuItemOK.Name = "ToolStripMenuItemOK"
        Me.ToolStripMenuItemOK.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItemOK.Tag = "5250"
        Me.ToolStripMenuItemOK.Text = "Plot"
        '
        'ToolStripMenuItemPreview
        '
        Me.ToolStripMenuItemPreview.Name = "ToolStripMenuItemPreview"
        Me.ToolStripMenuItemPreview.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItemPreview.Tag = "5251"
        Me.ToolStripMenuItemPreview.Text = "Druckvorschau"
        '
        'ToolStripSeparatorActive
        '
        Me.ToolStripSeparatorActive.Name = "ToolStripSeparatorActive"
        Me.ToolStripSeparatorActive.Size = New System.Drawing.Size(148, 6)
        '
        'm_cmdSelectAll
        '
        Me.m_cmdSelectAll.Name = "m_cmdSelectAll"
        Me.m_cmdSelectAll.Size = New System.Drawing.Size(151, 22)
        Me.m_cmdSelectAll.Tag = "8505"
        Me.m_cmdSelectAll.Text = "Alle auswählen"
        '
        'm_cmdReverseSelection
        '
        Me.m_cmdReverseSelection.Name = "m_cmdReverseSelection"
        Me.m_cmdReverseSelection.Size = New System.Drawing.Size(151, 22)
        Me.m_cmdReverseSelection.Tag = "8506"
        Me.m_cmdReverseSelection.Text = "Auswahl umkehren"
        '
        'ctxMenuStripPlotten
        '
        Me.ctxMenuStripPlotten.AddItem = True
        Me.ctxMenuStripPlotten.AddItemTag = ""
        Me.ctxMenuStripPlotten.AllItemTag = ""
        Me.ctxMenuStripPlotten.AscendingItemTag = ""
        Me.ctxMenuStripPlotten.CheckBoxSelection = False
        Me.ctxMenuStripPlotten.ColItemTag = ""
        Me.ctxMenuStripPlotten.CopyItem = True
        Me.ctxMenuStripPlotten.CopyItemTag = ""
        Me.ctxMenuStripPlotten.DeleteItem = True
        Me.ctxMenuStripPlotten.DeleteItemTag = ""
        Me.ctxMenuStripPlotten.DescendingItemTag = ""
        Me.ctxMenuStripPlotten.DetailsItemTag = ""
        Me.ctxMenuStripPlotten.EditMenu = True
        Me.ctxMenuStripPlotten.EnabledAddItem = True
        Me.ctxMenuStripPlotten.EnabledCopyItem = True
        Me.ctxMenuStripPlotten.EnabledDeleteItem = True
        Me.ctxMenuStripPlotten.EnabledInsertItem = True
        Me.ctxMenuStripPlotten.EnabledRenameItem = True
        Me.ctxMenuStripPlotten.GroupItemTag = ""
        Me.ctxMenuStripPlotten.InsertItem = True
        Me.ctxMenuStripPlotten.InsertItemTag = ""
        Me.ctxMenuStripPlotten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemOK, Me.ToolStripMenuItemPreview, Me.ToolStripMenuItemProp, Me.ToolStripSeparatorActive, Me.m_cmdSelectAll, Me.m_cmdReverseSelection})
        Me.ctxMenuStripPlotten.LargeItemTag = ""
        Me.ctxMenuStripPlotten.ListItemTag = ""
        Me.ctxMenuStripPlotten.Name = "ctxMenuStripKonfig"
        Me.ctxMenuStripPlotten.ParentListView = Nothing
        Me.ctxMenuStripPlotten.RenameItem = True
        Me.ctxMenuStripPlotten.RenameItemTag = ""
        Me.ctxMenuStripPlotten.ReverseItemTag = ""
        Me.ctxMenuStripPlotten.SelectMenu = True
        Me.ctxMenuStripPlotten.ShowEventInfo = True
        Me.ctxMenuStripPlotten.ShowImageMargin = False
        Me.ctxMenuStripPlotten.Size = New System.Drawing.Size(152, 120)
        Me.ctxMenuStripPlotten.SmallItemTag = ""
        Me.ctxMenuStripPlotten.SortItemTag = ""
        Me.ctxMenuStripPlotten.SortMenu = True
        Me.ctxMenuStripPlotten.TileItemTag = ""
        Me.ctxMenuStripPlotten.ViewItemTag = ""
        Me.ctxMenuStripPlotten.ViewMenu = True
        Me.ctxMenuStripPlotten.VisibleAddItem = False
        Me.ctxMenuStripPlotten.VisibleCopyItem = False
        Me.ctxMenuStripPlotten.VisibleDeleteItem = False
        Me.ctxMenuStripPlotten.VisibleInsertItem = False
        Me.ctxMenuStripPlotten.VisibleRenameItem = False
        '
        'ToolStripMenuItemProp
        '
        Me.ToolStripMenuItemProp.Name = "ToolStripMenuItemProp"
        Me.ToolStripMenuItemProp.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItemProp.Tag = "1480"
        Me.ToolStripMenuItemProp.Text = "Seiteneinrichtung"
        '
        'cmdProperties
        '
        Me.cmdProperties.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdProperties.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProperties.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProperties.Enabled = False
        Me.cmdProperties.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProperties.Location = New System.Drawing.Point(12, 316)
        Me.cmdProperties.Name = "cmdProperties"
        Me.cmdProperties.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProperties.Size = New System.Drawing.Size(107, 25)
        Me.cmdProperties.TabIndex = 163
        Me.cmdProperties.Tag = "1480"
        Me.cmdProperties.Text = "Seiteneinrichtung"
        Me.cmdProperties.UseVisualStyleBackColor = False
        '
        'lblClose
        '
        Me.lblClose.AutoSize = True
        Me.lblClose.ForeColor = System.Drawing.Color.Maroon
        Me.lblClose.Location = New System.Drawing.Point(250, 304)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(54, 13)
        Me.lblClose.TabIndex = 161
        Me.lblClose.Tag = "6415"
        Me.lblClose.Text = "Schließen"
        Me.lblClose.Visible = False
        '
        'frmPlotten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 348)
        Me.Controls.Add(Me.cmdProperties)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.lblLandscape)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.lblPortrait)
        Me.Controls.Add(Me.lstLayouts)
        Me.Controls.Add(Me.grpOptionen)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblLayouts)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 360)
        Me.Name = "frmPlotten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Plotten"
        Me.grpOptionen.ResumeLayout(False)
        Me.grpOptionen.PerformLayout()
        Me.ctxMenuStripPlotten.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLayouts As System.Windows.Forms.Label
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdPreview As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Friend WithEvents grpOptionen As System.Windows.Forms.GroupBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents txtCount As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents chkNr As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents txtFind As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lstLayouts As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents colDesignation As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAligment As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPlotter As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPlotStyle As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblLandscape As System.Windows.Forms.Label
    Friend WithEvents lblPortrait As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItemOK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorActive As System.Windows.Forms.ToolStripSeparator
    Private WithEvents m_cmdSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents m_cmdReverseSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMenuStripPlotten As Belnotor.Applications.Controls.ExtendedContextMenuStrip
    Public WithEvents cmdProperties As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItemProp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblClose As System.Windows.Forms.Label
End Class
