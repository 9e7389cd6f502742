<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizToolsLayoutSelectionPage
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

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizToolsLayoutSelectionPage))
        Me.cmdLayoutUpdate = New System.Windows.Forms.Button()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.lvLayouts = New Belnotor.Applications.Controls.ExtendedListView()
        Me.colDesignation = New System.Windows.Forms.ColumnHeader()
        Me.colSize = New System.Windows.Forms.ColumnHeader()
        Me.colAligment = New System.Windows.Forms.ColumnHeader()
        Me.colPlotter = New System.Windows.Forms.ColumnHeader()
        Me.colPlotStyle = New System.Windows.Forms.ColumnHeader()
        Me.cmdAll = New System.Windows.Forms.Button()
        Me.cmdReturn = New System.Windows.Forms.Button()
        Me.cmdFilter = New Belnotor.Applications.Controls.ExtendedFilterButton()
        Me.cmsLayouts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.m_cmdSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_cmdReverseSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblLandscape = New System.Windows.Forms.Label()
        Me.lblPortrait = New System.Windows.Forms.Label()
        Me.cmsLayouts.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdLayoutUpdate
        '
        Me.cmdLayoutUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLayoutUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLayoutUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLayoutUpdate.Enabled = False
        Me.cmdLayoutUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLayoutUpdate.Location = New System.Drawing.Point(10, 358)
        Me.cmdLayoutUpdate.Name = "cmdLayoutUpdate"
        Me.cmdLayoutUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLayoutUpdate.Size = New System.Drawing.Size(113, 25)
        Me.cmdLayoutUpdate.TabIndex = 144
        Me.cmdLayoutUpdate.Tag = "4080"
        Me.cmdLayoutUpdate.Text = "Protokoll"
        Me.cmdLayoutUpdate.UseVisualStyleBackColor = False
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
        Me.WizardControl.DescriptionTag = "4082"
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
        Me.WizardControl.HelpDocItem = Global.Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wiztoolslayoutselection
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
        Me.WizardControl.TitleTag = "4081"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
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
        Me.lvLayouts.Location = New System.Drawing.Point(234, 77)
        Me.lvLayouts.Name = "lvLayouts"
        Me.lvLayouts.Size = New System.Drawing.Size(313, 233)
        Me.lvLayouts.SqlLines = Nothing
        Me.lvLayouts.TabIndex = 160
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
        'cmdAll
        '
        Me.cmdAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAll.Location = New System.Drawing.Point(234, 316)
        Me.cmdAll.Name = "cmdAll"
        Me.cmdAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAll.Size = New System.Drawing.Size(87, 25)
        Me.cmdAll.TabIndex = 161
        Me.cmdAll.Tag = ""
        Me.cmdAll.Text = "Alle wählen"
        Me.cmdAll.UseVisualStyleBackColor = False
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Location = New System.Drawing.Point(324, 316)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.Size = New System.Drawing.Size(87, 25)
        Me.cmdReturn.TabIndex = 161
        Me.cmdReturn.Tag = ""
        Me.cmdReturn.Text = "Umkehren"
        Me.cmdReturn.UseVisualStyleBackColor = False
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
        Me.cmdFilter.Location = New System.Drawing.Point(417, 316)
        Me.cmdFilter.Name = "cmdFilter"
        Me.cmdFilter.PercentFilterButton = 47
        Me.cmdFilter.Size = New System.Drawing.Size(130, 25)
        Me.cmdFilter.TabIndex = 163
        Me.cmdFilter.TagChecked = "2050"
        Me.cmdFilter.TagFilterButton = "2052"
        Me.cmdFilter.TagUnChecked = "2051"
        Me.cmdFilter.TextFilterButton = "Filter"
        Me.cmdFilter.TextStateButton = "Ein/Aus"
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
        'lblLandscape
        '
        Me.lblLandscape.AutoSize = True
        Me.lblLandscape.ForeColor = System.Drawing.Color.Maroon
        Me.lblLandscape.Location = New System.Drawing.Point(98, 328)
        Me.lblLandscape.Name = "lblLandscape"
        Me.lblLandscape.Size = New System.Drawing.Size(39, 13)
        Me.lblLandscape.TabIndex = 165
        Me.lblLandscape.Tag = "8510"
        Me.lblLandscape.Text = "Label1"
        Me.lblLandscape.Visible = False
        '
        'lblPortrait
        '
        Me.lblPortrait.AutoSize = True
        Me.lblPortrait.ForeColor = System.Drawing.Color.Maroon
        Me.lblPortrait.Location = New System.Drawing.Point(143, 328)
        Me.lblPortrait.Name = "lblPortrait"
        Me.lblPortrait.Size = New System.Drawing.Size(39, 13)
        Me.lblPortrait.TabIndex = 166
        Me.lblPortrait.Tag = "8511"
        Me.lblPortrait.Text = "Label1"
        Me.lblPortrait.Visible = False
        '
        'frmWizToolsLayoutSelectionPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.lblPortrait)
        Me.Controls.Add(Me.lblLandscape)
        Me.Controls.Add(Me.cmdFilter)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.cmdAll)
        Me.Controls.Add(Me.lvLayouts)
        Me.Controls.Add(Me.cmdLayoutUpdate)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizToolsLayoutSelectionPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4070"
        Me.Text = "Assistent - Layout erstellen"
        Me.cmsLayouts.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WizardControl As Wizard.WizardpageControl
    Public WithEvents cmdLayoutUpdate As Button
    Friend WithEvents lvLayouts As Controls.ExtendedListView
    Friend WithEvents colDesignation As ColumnHeader
    Friend WithEvents colSize As ColumnHeader
    Friend WithEvents colAligment As ColumnHeader
    Friend WithEvents colPlotter As ColumnHeader
    Friend WithEvents colPlotStyle As ColumnHeader
    Public WithEvents cmdAll As Button
    Public WithEvents cmdReturn As Button
    Friend WithEvents cmdFilter As Controls.ExtendedFilterButton
    Private WithEvents cmsLayouts As ContextMenuStrip
    Private WithEvents m_cmdSelectAll As ToolStripMenuItem
    Private WithEvents m_cmdReverseSelection As ToolStripMenuItem
    Friend WithEvents lblLandscape As Windows.Forms.Label
    Friend WithEvents lblPortrait As Windows.Forms.Label
End Class
