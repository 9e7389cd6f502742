<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLayoutSelection
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLayoutSelection))
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.cmsLayouts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.m_cmdSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_cmdReverseSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblPortrait = New System.Windows.Forms.Label()
        Me.lblLandscape = New System.Windows.Forms.Label()
        Me.lvLayouts = New Belnotor.Applications.Controls.ExtendedListView()
        Me.colDesignation = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colSize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAligment = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPlotter = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPlotStyle = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdFilter = New Belnotor.Applications.Controls.ExtendedFilterButton()
        Me.cmsLayouts.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(273, 204)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 157
        Me.cmdAbbruch.Tag = "8502"
        Me.cmdAbbruch.Text = "Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(359, 204)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 156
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
        Me.cmdOK.Location = New System.Drawing.Point(187, 204)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 155
        Me.cmdOK.Tag = "8501"
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmsLayouts
        '
        Me.cmsLayouts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_cmdSelectAll, Me.m_cmdReverseSelection})
        Me.cmsLayouts.Name = "cmsLayouts"
        Me.cmsLayouts.ShowImageMargin = False
        Me.cmsLayouts.Size = New System.Drawing.Size(152, 48)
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
        'lblPortrait
        '
        Me.lblPortrait.AutoSize = True
        Me.lblPortrait.ForeColor = System.Drawing.Color.Maroon
        Me.lblPortrait.Location = New System.Drawing.Point(18, 205)
        Me.lblPortrait.Name = "lblPortrait"
        Me.lblPortrait.Size = New System.Drawing.Size(39, 13)
        Me.lblPortrait.TabIndex = 160
        Me.lblPortrait.Tag = "8511"
        Me.lblPortrait.Text = "Label1"
        Me.lblPortrait.Visible = False
        '
        'lblLandscape
        '
        Me.lblLandscape.AutoSize = True
        Me.lblLandscape.ForeColor = System.Drawing.Color.Maroon
        Me.lblLandscape.Location = New System.Drawing.Point(63, 205)
        Me.lblLandscape.Name = "lblLandscape"
        Me.lblLandscape.Size = New System.Drawing.Size(39, 13)
        Me.lblLandscape.TabIndex = 160
        Me.lblLandscape.Tag = "8510"
        Me.lblLandscape.Text = "Label1"
        Me.lblLandscape.Visible = False
        '
        'lvLayouts
        '
        Me.lvLayouts.AllowColumnReorder = True
        Me.lvLayouts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvLayouts.CheckBoxes = True
        Me.lvLayouts.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lvLayouts.ColorLight = System.Drawing.SystemColors.Window
        Me.lvLayouts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDesignation, Me.colSize, Me.colAligment, Me.colPlotter, Me.colPlotStyle})
        Me.lvLayouts.CorrectionLength = 0
        Me.lvLayouts.CorrectionX = 0
        Me.lvLayouts.CorrectionY = 0
        Me.lvLayouts.FullRowSelect = True
        Me.lvLayouts.HideSelection = False
        Me.lvLayouts.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lvLayouts.LabelEdit = True
        Me.lvLayouts.Location = New System.Drawing.Point(0, 0)
        Me.lvLayouts.Name = "lvLayouts"
        Me.lvLayouts.Size = New System.Drawing.Size(449, 195)
        Me.lvLayouts.SqlLines = Nothing
        Me.lvLayouts.TabIndex = 159
        Me.lvLayouts.UniqueItemText = False
        Me.lvLayouts.UseCompatibleStateImageBehavior = False
        Me.lvLayouts.View = System.Windows.Forms.View.Details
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
        'cmdFilter
        '
        Me.cmdFilter.AligmentStateText = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFilter.ButtonDistance = -1
        Me.cmdFilter.EnabledStateButton = False
        Me.cmdFilter.FilterState = False
        Me.cmdFilter.ImageChecked = CType(resources.GetObject("cmdFilter.ImageChecked"), System.Drawing.Image)
        Me.cmdFilter.ImageUnChecked = CType(resources.GetObject("cmdFilter.ImageUnChecked"), System.Drawing.Image)
        Me.cmdFilter.Location = New System.Drawing.Point(6, 204)
        Me.cmdFilter.Name = "cmdFilter"
        Me.cmdFilter.PercentFilterButton = 50
        Me.cmdFilter.Size = New System.Drawing.Size(146, 25)
        Me.cmdFilter.TabIndex = 161
        Me.cmdFilter.TagChecked = "2050"
        Me.cmdFilter.TagFilterButton = "2052"
        Me.cmdFilter.TagUnChecked = "2051"
        Me.cmdFilter.TextFilterButton = "Filter"
        Me.cmdFilter.TextStateButton = "Ein/Aus"
        '
        'frmLayoutSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 237)
        Me.Controls.Add(Me.cmdFilter)
        Me.Controls.Add(Me.lblLandscape)
        Me.Controls.Add(Me.lblPortrait)
        Me.Controls.Add(Me.lvLayouts)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(440, 275)
        Me.Name = "frmLayoutSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8500"
        Me.Text = "LayoutSelection"
        Me.cmsLayouts.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvLayouts As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents colDesignation As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAligment As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPlotter As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPlotStyle As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblPortrait As System.Windows.Forms.Label
    Friend WithEvents lblLandscape As System.Windows.Forms.Label
    Private WithEvents cmsLayouts As System.Windows.Forms.ContextMenuStrip
    Private WithEvents m_cmdSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents m_cmdReverseSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdFilter As Belnotor.Applications.Controls.ExtendedFilterButton
#End Region
End Class
