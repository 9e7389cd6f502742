Imports Belnotor.Applications.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLayoutDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLayoutDetails))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblLayout = New System.Windows.Forms.Label()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.lblNameOV = New System.Windows.Forms.Label()
        Me.lblNamePV = New System.Windows.Forms.Label()
        Me.lblYes = New System.Windows.Forms.Label()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.tabDetails = New System.Windows.Forms.TabControl()
        Me.Viewports = New System.Windows.Forms.TabPage()
        Me.lstViewports = New Belnotor.Applications.Controls.ExtendedListView()
        Me.Bezeichnung = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Typ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Massstab = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AreaModel = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AreaLayout = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Winkel = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmsLayouts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdMoveC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAngleC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAreaC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdUpdateC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdMapLimitsC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdLimitsC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tglBorderC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdActiveC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDeleteC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssMultiple = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdMultipleC = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgFenster = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListActive = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.cmdMultiple = New System.Windows.Forms.Button()
        Me.cmdActive = New System.Windows.Forms.Button()
        Me.tglBorder = New Belnotor.Applications.Controls.ExtendedToggleButton()
        Me.cmdArea = New System.Windows.Forms.Button()
        Me.cmdAngle = New System.Windows.Forms.Button()
        Me.cmdLimits = New System.Windows.Forms.Button()
        Me.cmdMapLimits = New System.Windows.Forms.Button()
        Me.cmdMove = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.Attributes = New System.Windows.Forms.TabPage()
        Me.cmdMapNames = New System.Windows.Forms.Button()
        Me.cmdDbConnection = New System.Windows.Forms.Button()
        Me.cmdLastValues = New System.Windows.Forms.Button()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.dgvAttrib = New Belnotor.Applications.Controls.ExtendedDataGridView()
        Me.attribute = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.field = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.value = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.txtAngle = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblAFenster = New System.Windows.Forms.Label()
        Me.cmdPlot = New System.Windows.Forms.Button()
        Me.txtActivPV = New System.Windows.Forms.TextBox()
        Me.lblActiveVP = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblMove = New System.Windows.Forms.Label()
        Me.lblRotate = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lblFirstPrompt = New System.Windows.Forms.Label()
        Me.lblSecondPrompt = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.tglSpace = New Belnotor.Applications.Controls.ExtendedToggleButton()
        Me.cboMStab = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboLayout = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.tabDetails.SuspendLayout()
        Me.Viewports.SuspendLayout()
        Me.cmsLayouts.SuspendLayout()
        Me.Attributes.SuspendLayout()
        CType(Me.dgvAttrib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLayout
        '
        Me.lblLayout.BackColor = System.Drawing.SystemColors.Control
        Me.lblLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLayout.Location = New System.Drawing.Point(16, 15)
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLayout.Size = New System.Drawing.Size(52, 18)
        Me.lblLayout.TabIndex = 143
        Me.lblLayout.Text = "Layout:"
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(504, 379)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 147
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpeichern.Location = New System.Drawing.Point(330, 379)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpeichern.Size = New System.Drawing.Size(81, 25)
        Me.cmdSpeichern.TabIndex = 145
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
        Me.cmdOK.Location = New System.Drawing.Point(243, 379)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 144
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
        Me.cmdAbbruch.Location = New System.Drawing.Point(417, 379)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 146
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'lblNameOV
        '
        Me.lblNameOV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNameOV.AutoSize = True
        Me.lblNameOV.ForeColor = System.Drawing.Color.Red
        Me.lblNameOV.Location = New System.Drawing.Point(201, 354)
        Me.lblNameOV.Name = "lblNameOV"
        Me.lblNameOV.Size = New System.Drawing.Size(89, 13)
        Me.lblNameOV.TabIndex = 180
        Me.lblNameOV.Tag = "4101"
        Me.lblNameOV.Text = "Übersichtsfenster"
        Me.lblNameOV.Visible = False
        '
        'lblNamePV
        '
        Me.lblNamePV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNamePV.AutoSize = True
        Me.lblNamePV.ForeColor = System.Drawing.Color.Red
        Me.lblNamePV.Location = New System.Drawing.Point(135, 354)
        Me.lblNamePV.Name = "lblNamePV"
        Me.lblNamePV.Size = New System.Drawing.Size(60, 13)
        Me.lblNamePV.TabIndex = 179
        Me.lblNamePV.Tag = "4100"
        Me.lblNamePV.Text = "Planfenster"
        Me.lblNamePV.Visible = False
        '
        'lblYes
        '
        Me.lblYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblYes.AutoSize = True
        Me.lblYes.ForeColor = System.Drawing.Color.Red
        Me.lblYes.Location = New System.Drawing.Point(136, 341)
        Me.lblYes.Name = "lblYes"
        Me.lblYes.Size = New System.Drawing.Size(10, 13)
        Me.lblYes.TabIndex = 179
        Me.lblYes.Tag = "100"
        Me.lblYes.Text = "-"
        Me.lblYes.Visible = False
        '
        'lblNo
        '
        Me.lblNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNo.AutoSize = True
        Me.lblNo.ForeColor = System.Drawing.Color.Red
        Me.lblNo.Location = New System.Drawing.Point(201, 341)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(10, 13)
        Me.lblNo.TabIndex = 180
        Me.lblNo.Tag = "101"
        Me.lblNo.Text = "-"
        Me.lblNo.Visible = False
        '
        'tabDetails
        '
        Me.tabDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabDetails.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabDetails.Controls.Add(Me.Viewports)
        Me.tabDetails.Controls.Add(Me.Attributes)
        Me.tabDetails.Location = New System.Drawing.Point(13, 41)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(578, 306)
        Me.tabDetails.TabIndex = 182
        '
        'Viewports
        '
        Me.Viewports.Controls.Add(Me.lstViewports)
        Me.Viewports.Controls.Add(Me.cmdUpdate)
        Me.Viewports.Controls.Add(Me.cmdMultiple)
        Me.Viewports.Controls.Add(Me.cmdActive)
        Me.Viewports.Controls.Add(Me.tglBorder)
        Me.Viewports.Controls.Add(Me.cmdArea)
        Me.Viewports.Controls.Add(Me.cmdAngle)
        Me.Viewports.Controls.Add(Me.cmdLimits)
        Me.Viewports.Controls.Add(Me.cmdMapLimits)
        Me.Viewports.Controls.Add(Me.cmdMove)
        Me.Viewports.Controls.Add(Me.cmdDelete)
        Me.Viewports.Location = New System.Drawing.Point(4, 25)
        Me.Viewports.Name = "Viewports"
        Me.Viewports.Size = New System.Drawing.Size(570, 277)
        Me.Viewports.TabIndex = 2
        Me.Viewports.Tag = "2600"
        Me.Viewports.Text = "TabPage1"
        Me.Viewports.UseVisualStyleBackColor = True
        '
        'lstViewports
        '
        Me.lstViewports.AllowColumnReorder = True
        Me.lstViewports.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstViewports.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstViewports.ColorLight = System.Drawing.SystemColors.Window
        Me.lstViewports.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Bezeichnung, Me.Typ, Me.Massstab, Me.AreaModel, Me.AreaLayout, Me.Winkel})
        Me.lstViewports.ContextMenuStrip = Me.cmsLayouts
        Me.lstViewports.CorrectionLength = -4
        Me.lstViewports.CorrectionX = 21
        Me.lstViewports.CorrectionY = 68
        Me.lstViewports.FullRowSelect = True
        Me.lstViewports.HideSelection = False
        Me.lstViewports.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lstViewports.LabelEdit = True
        Me.lstViewports.Location = New System.Drawing.Point(0, 3)
        Me.lstViewports.MultiSelect = False
        Me.lstViewports.Name = "lstViewports"
        Me.lstViewports.ShowItemToolTips = True
        Me.lstViewports.Size = New System.Drawing.Size(479, 308)
        Me.lstViewports.SmallImageList = Me.imgFenster
        Me.lstViewports.StateImageList = Me.ImageListActive
        Me.lstViewports.TabIndex = 205
        Me.lstViewports.UniqueItemText = False
        Me.lstViewports.UseCompatibleStateImageBehavior = False
        Me.lstViewports.View = System.Windows.Forms.View.Details
        '
        'Bezeichnung
        '
        Me.Bezeichnung.Tag = "4190"
        Me.Bezeichnung.Text = "Bezeichnung"
        Me.Bezeichnung.Width = 128
        '
        'Typ
        '
        Me.Typ.Tag = "4195"
        Me.Typ.Text = "Typ"
        Me.Typ.Width = 0
        '
        'Massstab
        '
        Me.Massstab.Tag = "4191"
        Me.Massstab.Text = "Maßstab"
        '
        'AreaModel
        '
        Me.AreaModel.Tag = "4192"
        Me.AreaModel.Text = "Plangröße"
        Me.AreaModel.Width = 100
        '
        'AreaLayout
        '
        Me.AreaLayout.Tag = "4193"
        Me.AreaLayout.Text = "Fenstergröße "
        Me.AreaLayout.Width = 100
        '
        'Winkel
        '
        Me.Winkel.Tag = "4194"
        Me.Winkel.Text = "Winkel"
        '
        'cmsLayouts
        '
        Me.cmsLayouts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdMoveC, Me.cmdAngleC, Me.cmdAreaC, Me.cmdUpdateC, Me.ToolStripSeparator1, Me.cmdMapLimitsC, Me.cmdLimitsC, Me.ToolStripSeparator2, Me.tglBorderC, Me.ToolStripSeparator3, Me.cmdActiveC, Me.cmdDeleteC, Me.tssMultiple, Me.cmdMultipleC})
        Me.cmsLayouts.Name = "cmsLayouts"
        Me.cmsLayouts.ShowImageMargin = False
        Me.cmsLayouts.Size = New System.Drawing.Size(118, 248)
        '
        'cmdMoveC
        '
        Me.cmdMoveC.Name = "cmdMoveC"
        Me.cmdMoveC.Size = New System.Drawing.Size(117, 22)
        Me.cmdMoveC.Tag = "4111"
        Me.cmdMoveC.Text = "Ausschnitt"
        '
        'cmdAngleC
        '
        Me.cmdAngleC.Name = "cmdAngleC"
        Me.cmdAngleC.Size = New System.Drawing.Size(117, 22)
        Me.cmdAngleC.Tag = "4112"
        Me.cmdAngleC.Text = "Winkel"
        '
        'cmdAreaC
        '
        Me.cmdAreaC.Name = "cmdAreaC"
        Me.cmdAreaC.Size = New System.Drawing.Size(117, 22)
        Me.cmdAreaC.Tag = "4115"
        Me.cmdAreaC.Text = "Bereich"
        '
        'cmdUpdateC
        '
        Me.cmdUpdateC.Name = "cmdUpdateC"
        Me.cmdUpdateC.Size = New System.Drawing.Size(117, 22)
        Me.cmdUpdateC.Tag = "4122"
        Me.cmdUpdateC.Text = "Aktualisieren"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(114, 6)
        '
        'cmdMapLimitsC
        '
        Me.cmdMapLimitsC.Name = "cmdMapLimitsC"
        Me.cmdMapLimitsC.Size = New System.Drawing.Size(117, 22)
        Me.cmdMapLimitsC.Tag = "4113"
        Me.cmdMapLimitsC.Text = "Plangrenzen"
        '
        'cmdLimitsC
        '
        Me.cmdLimitsC.Name = "cmdLimitsC"
        Me.cmdLimitsC.Size = New System.Drawing.Size(117, 22)
        Me.cmdLimitsC.Tag = "4114"
        Me.cmdLimitsC.Text = "Grenzen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(114, 6)
        '
        'tglBorderC
        '
        Me.tglBorderC.Name = "tglBorderC"
        Me.tglBorderC.Size = New System.Drawing.Size(117, 22)
        Me.tglBorderC.Text = "Umrandung"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(114, 6)
        '
        'cmdActiveC
        '
        Me.cmdActiveC.Name = "cmdActiveC"
        Me.cmdActiveC.Size = New System.Drawing.Size(117, 22)
        Me.cmdActiveC.Tag = "4118"
        Me.cmdActiveC.Text = "Aktuell"
        '
        'cmdDeleteC
        '
        Me.cmdDeleteC.Name = "cmdDeleteC"
        Me.cmdDeleteC.Size = New System.Drawing.Size(117, 22)
        Me.cmdDeleteC.Tag = "4117"
        Me.cmdDeleteC.Text = "Löschen"
        '
        'tssMultiple
        '
        Me.tssMultiple.Name = "tssMultiple"
        Me.tssMultiple.Size = New System.Drawing.Size(114, 6)
        '
        'cmdMultipleC
        '
        Me.cmdMultipleC.Name = "cmdMultipleC"
        Me.cmdMultipleC.Size = New System.Drawing.Size(117, 22)
        Me.cmdMultipleC.Tag = "4137"
        Me.cmdMultipleC.Text = "Mehrfach"
        '
        'imgFenster
        '
        Me.imgFenster.ImageStream = CType(resources.GetObject("imgFenster.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgFenster.TransparentColor = System.Drawing.Color.Transparent
        Me.imgFenster.Images.SetKeyName(0, "P0")
        Me.imgFenster.Images.SetKeyName(1, "P1")
        Me.imgFenster.Images.SetKeyName(2, "O0")
        Me.imgFenster.Images.SetKeyName(3, "O1")
        '
        'ImageListActive
        '
        Me.ImageListActive.ImageStream = CType(resources.GetObject("ImageListActive.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListActive.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListActive.Images.SetKeyName(0, "_NotActiveLayout.ico")
        Me.ImageListActive.Images.SetKeyName(1, "_IsActiveLayout.ico")
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdate.Location = New System.Drawing.Point(486, 87)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdate.Size = New System.Drawing.Size(81, 25)
        Me.cmdUpdate.TabIndex = 204
        Me.cmdUpdate.Tag = "4122"
        Me.cmdUpdate.Text = "Aktualisieren"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'cmdMultiple
        '
        Me.cmdMultiple.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMultiple.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMultiple.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMultiple.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMultiple.Location = New System.Drawing.Point(486, 253)
        Me.cmdMultiple.Name = "cmdMultiple"
        Me.cmdMultiple.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMultiple.Size = New System.Drawing.Size(81, 25)
        Me.cmdMultiple.TabIndex = 203
        Me.cmdMultiple.Tag = "4137"
        Me.cmdMultiple.Text = "Mehrfach"
        Me.cmdMultiple.UseVisualStyleBackColor = False
        '
        'cmdActive
        '
        Me.cmdActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdActive.BackColor = System.Drawing.SystemColors.Control
        Me.cmdActive.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdActive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdActive.Location = New System.Drawing.Point(486, 219)
        Me.cmdActive.Name = "cmdActive"
        Me.cmdActive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdActive.Size = New System.Drawing.Size(81, 25)
        Me.cmdActive.TabIndex = 203
        Me.cmdActive.Tag = "4118"
        Me.cmdActive.Text = "Aktuell"
        Me.cmdActive.UseVisualStyleBackColor = False
        '
        'tglBorder
        '
        Me.tglBorder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tglBorder.AutoToggle = True
        Me.tglBorder.Location = New System.Drawing.Point(486, 185)
        Me.tglBorder.Name = "tglBorder"
        Me.tglBorder.Size = New System.Drawing.Size(81, 25)
        Me.tglBorder.TabIndex = 202
        Me.tglBorder.Tag = "0"
        Me.tglBorder.Text = "Toggle"
        Me.tglBorder.ToggleStrings = CType(resources.GetObject("tglBorder.ToggleStrings"), System.Collections.Generic.Dictionary(Of Integer, String()))
        Me.tglBorder.ToggleValue = 0
        Me.tglBorder.UseVisualStyleBackColor = True
        '
        'cmdArea
        '
        Me.cmdArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdArea.BackColor = System.Drawing.SystemColors.Control
        Me.cmdArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdArea.Location = New System.Drawing.Point(486, 59)
        Me.cmdArea.Name = "cmdArea"
        Me.cmdArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdArea.Size = New System.Drawing.Size(81, 25)
        Me.cmdArea.TabIndex = 201
        Me.cmdArea.Tag = "4115"
        Me.cmdArea.Text = "Bereich"
        Me.cmdArea.UseVisualStyleBackColor = False
        '
        'cmdAngle
        '
        Me.cmdAngle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAngle.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAngle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAngle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAngle.Location = New System.Drawing.Point(486, 31)
        Me.cmdAngle.Name = "cmdAngle"
        Me.cmdAngle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAngle.Size = New System.Drawing.Size(81, 25)
        Me.cmdAngle.TabIndex = 197
        Me.cmdAngle.Tag = "4112"
        Me.cmdAngle.Text = "Winkel"
        Me.cmdAngle.UseVisualStyleBackColor = False
        '
        'cmdLimits
        '
        Me.cmdLimits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLimits.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLimits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLimits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLimits.Location = New System.Drawing.Point(486, 151)
        Me.cmdLimits.Name = "cmdLimits"
        Me.cmdLimits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLimits.Size = New System.Drawing.Size(81, 25)
        Me.cmdLimits.TabIndex = 198
        Me.cmdLimits.Tag = "4114"
        Me.cmdLimits.Text = "Grenzen"
        Me.cmdLimits.UseVisualStyleBackColor = False
        '
        'cmdMapLimits
        '
        Me.cmdMapLimits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMapLimits.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMapLimits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMapLimits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMapLimits.Location = New System.Drawing.Point(486, 123)
        Me.cmdMapLimits.Name = "cmdMapLimits"
        Me.cmdMapLimits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMapLimits.Size = New System.Drawing.Size(81, 25)
        Me.cmdMapLimits.TabIndex = 199
        Me.cmdMapLimits.Tag = "4113"
        Me.cmdMapLimits.Text = "Plangrenzen"
        Me.cmdMapLimits.UseVisualStyleBackColor = False
        '
        'cmdMove
        '
        Me.cmdMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMove.Location = New System.Drawing.Point(486, 3)
        Me.cmdMove.Name = "cmdMove"
        Me.cmdMove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMove.Size = New System.Drawing.Size(81, 25)
        Me.cmdMove.TabIndex = 200
        Me.cmdMove.Tag = "4111"
        Me.cmdMove.Text = "Ausschni"
        Me.cmdMove.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(45, 185)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(23, 25)
        Me.cmdDelete.TabIndex = 186
        Me.cmdDelete.Tag = "4117"
        Me.cmdDelete.Text = "Löschen"
        Me.cmdDelete.UseVisualStyleBackColor = False
        Me.cmdDelete.Visible = False
        '
        'Attributes
        '
        Me.Attributes.Controls.Add(Me.cmdMapNames)
        Me.Attributes.Controls.Add(Me.cmdDbConnection)
        Me.Attributes.Controls.Add(Me.cmdLastValues)
        Me.Attributes.Controls.Add(Me.cmdSelect)
        Me.Attributes.Controls.Add(Me.dgvAttrib)
        Me.Attributes.Location = New System.Drawing.Point(4, 25)
        Me.Attributes.Name = "Attributes"
        Me.Attributes.Padding = New System.Windows.Forms.Padding(3)
        Me.Attributes.Size = New System.Drawing.Size(570, 277)
        Me.Attributes.TabIndex = 1
        Me.Attributes.Tag = "2601"
        Me.Attributes.Text = "TabPage2"
        Me.Attributes.UseVisualStyleBackColor = True
        '
        'cmdMapNames
        '
        Me.cmdMapNames.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMapNames.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMapNames.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMapNames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMapNames.Location = New System.Drawing.Point(486, 96)
        Me.cmdMapNames.Name = "cmdMapNames"
        Me.cmdMapNames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMapNames.Size = New System.Drawing.Size(81, 25)
        Me.cmdMapNames.TabIndex = 201
        Me.cmdMapNames.Tag = "4125"
        Me.cmdMapNames.Text = "Kartenbez."
        Me.cmdMapNames.UseVisualStyleBackColor = False
        Me.cmdMapNames.Visible = False
        '
        'cmdDbConnection
        '
        Me.cmdDbConnection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDbConnection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDbConnection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDbConnection.Enabled = False
        Me.cmdDbConnection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDbConnection.Location = New System.Drawing.Point(486, 65)
        Me.cmdDbConnection.Name = "cmdDbConnection"
        Me.cmdDbConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDbConnection.Size = New System.Drawing.Size(81, 25)
        Me.cmdDbConnection.TabIndex = 201
        Me.cmdDbConnection.Tag = "4124"
        Me.cmdDbConnection.Text = "DB-Abfrage"
        Me.cmdDbConnection.UseVisualStyleBackColor = False
        '
        'cmdLastValues
        '
        Me.cmdLastValues.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLastValues.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLastValues.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLastValues.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLastValues.Location = New System.Drawing.Point(486, 34)
        Me.cmdLastValues.Name = "cmdLastValues"
        Me.cmdLastValues.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLastValues.Size = New System.Drawing.Size(81, 25)
        Me.cmdLastValues.TabIndex = 201
        Me.cmdLastValues.Tag = "4127"
        Me.cmdLastValues.Text = "Letzte Werte"
        Me.cmdLastValues.UseVisualStyleBackColor = False
        '
        'cmdSelect
        '
        Me.cmdSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelect.Location = New System.Drawing.Point(486, 3)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelect.Size = New System.Drawing.Size(81, 25)
        Me.cmdSelect.TabIndex = 201
        Me.cmdSelect.Tag = "4123"
        Me.cmdSelect.Text = "Text wählen"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'dgvAttrib
        '
        Me.dgvAttrib.AllowUserToAddRows = False
        Me.dgvAttrib.AllowUserToDeleteRows = False
        Me.dgvAttrib.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAttrib.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvAttrib.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvAttrib.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvAttrib.ButtonHeightStrain = -2
        Me.dgvAttrib.ButtonMovementX = -1
        Me.dgvAttrib.ButtonMovementY = -1
        Me.dgvAttrib.CellButtonTag = ""
        Me.dgvAttrib.CellButtonText = "..."
        Me.dgvAttrib.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvAttrib.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvAttrib.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttrib.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.attribute, Me.field, Me.value})
        Me.dgvAttrib.DeleteRowByKey = False
        Me.dgvAttrib.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvAttrib.ErrorLabel = Nothing
        Me.dgvAttrib.ErrorLabelMovementX = 0
        Me.dgvAttrib.ErrorLabelMovementY = 2
        Me.dgvAttrib.ErrorType = False
        Me.dgvAttrib.FilterColumn = 0
        Me.dgvAttrib.FilterPictureBox = Nothing
        Me.dgvAttrib.FilterPictureMovementX = -2
        Me.dgvAttrib.FilterPictureMovementY = 1
        Me.dgvAttrib.ForeColorReadOnly = System.Drawing.SystemColors.ControlText
        Me.dgvAttrib.Location = New System.Drawing.Point(0, 3)
        Me.dgvAttrib.Name = "dgvAttrib"
        Me.dgvAttrib.RowTemplate.Height = 20
        Me.dgvAttrib.Size = New System.Drawing.Size(479, 308)
        Me.dgvAttrib.TabIndex = 185
        '
        'attribute
        '
        Me.attribute.AllowedBlank = True
        Me.attribute.AllowedNull = True
        Me.attribute.AutoTextAlign = True
        Me.attribute.ButtonHeight = 0
        Me.attribute.ButtonTag = ""
        Me.attribute.ButtonText = "..."
        Me.attribute.ButtonToolTipText = ""
        Me.attribute.ButtonWidth = 26
        Me.attribute.DataPropertyName = "attribute"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.attribute.DefaultCellStyle = DataGridViewCellStyle1
        Me.attribute.DialogDescription = "Ordner wählen"
        Me.attribute.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.attribute.DialogTag = ""
        Me.attribute.DialogTitle = "Datei wählen"
        Me.attribute.HeaderText = "Attribut"
        Me.attribute.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.attribute.InvalidChar = ""
        Me.attribute.InvalidCharTag = ""
        Me.attribute.MaxLength = 32767
        Me.attribute.MaxValue = Nothing
        Me.attribute.MinimumWidth = 2
        Me.attribute.MinValue = Nothing
        Me.attribute.Name = "attribute"
        Me.attribute.ReadOnly = True
        Me.attribute.RessoureTag = "3302"
        Me.attribute.ShowButton = False
        Me.attribute.ShowDialog = True
        Me.attribute.Visible = False
        Me.attribute.Width = 2
        '
        'field
        '
        Me.field.AllowedBlank = True
        Me.field.AllowedNull = True
        Me.field.AutoTextAlign = True
        Me.field.ButtonHeight = 0
        Me.field.ButtonTag = ""
        Me.field.ButtonText = "..."
        Me.field.ButtonToolTipText = ""
        Me.field.ButtonWidth = 32
        Me.field.DataPropertyName = "field"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.field.DefaultCellStyle = DataGridViewCellStyle3
        Me.field.DialogDescription = "Ordner wählen"
        Me.field.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.field.DialogTag = ""
        Me.field.DialogTitle = "Datei wählen"
        Me.field.HeaderText = "Bezeichnung"
        Me.field.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.field.InvalidChar = ""
        Me.field.InvalidCharTag = ""
        Me.field.MaxLength = 32767
        Me.field.MaxValue = Nothing
        Me.field.MinValue = Nothing
        Me.field.Name = "field"
        Me.field.ReadOnly = True
        Me.field.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.field.RessoureTag = "3300"
        Me.field.ShowButton = False
        Me.field.ShowDialog = True
        Me.field.Width = 150
        '
        'value
        '
        Me.value.AllowedBlank = True
        Me.value.AllowedNull = True
        Me.value.AutoTextAlign = True
        Me.value.ButtonHeight = 0
        Me.value.ButtonTag = ""
        Me.value.ButtonText = "..."
        Me.value.ButtonToolTipText = ""
        Me.value.ButtonWidth = 32
        Me.value.DataPropertyName = "value"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.value.DefaultCellStyle = DataGridViewCellStyle4
        Me.value.DialogDescription = "Ordner wählen"
        Me.value.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.value.DialogTag = ""
        Me.value.DialogTitle = "Datei wählen"
        Me.value.HeaderText = "Wert"
        Me.value.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.value.InvalidChar = ""
        Me.value.InvalidCharTag = ""
        Me.value.MaxLength = 32767
        Me.value.MaxValue = Nothing
        Me.value.MinValue = Nothing
        Me.value.Name = "value"
        Me.value.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.value.RessoureTag = "3301"
        Me.value.ShowButton = False
        Me.value.ShowDialog = True
        Me.value.Width = 275
        '
        'txtAngle
        '
        Me.txtAngle.AllowedBlank = True
        Me.txtAngle.AllowedNull = True
        Me.txtAngle.AutoTextAlign = False
        Me.txtAngle.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAngle.ButtonDistanceLeft = 3
        Me.txtAngle.ButtonDistanceTop = -3
        Me.txtAngle.ButtonHeight = 26
        Me.txtAngle.ButtonTag = ""
        Me.txtAngle.ButtonText = "Durchsuchen ..."
        Me.txtAngle.ButtonToolTipText = ""
        Me.txtAngle.ButtonWidth = 100
        Me.txtAngle.DefaultNumericValue = 0.0R
        Me.txtAngle.DialogDescription = "Ordner wählen"
        Me.txtAngle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtAngle.DialogTag = ""
        Me.txtAngle.DialogTitle = "Datei wählen"
        Me.txtAngle.ErrorTag = ""
        Me.txtAngle.ErrorText = "Ungültiger Wert!"
        Me.txtAngle.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtAngle.InvalidChar = ""
        Me.txtAngle.InvalidCharTag = ""
        Me.txtAngle.Location = New System.Drawing.Point(246, 316)
        Me.txtAngle.MaxValue = Nothing
        Me.txtAngle.MinValue = Nothing
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.ShowButton = False
        Me.txtAngle.ShowDialog = True
        Me.txtAngle.Size = New System.Drawing.Size(55, 20)
        Me.txtAngle.TabIndex = 206
        Me.txtAngle.Tag = ""
        Me.txtAngle.TotalWidth = 158
        Me.txtAngle.Visible = False
        '
        'lblAFenster
        '
        Me.lblAFenster.AutoSize = True
        Me.lblAFenster.Location = New System.Drawing.Point(318, -4)
        Me.lblAFenster.Name = "lblAFenster"
        Me.lblAFenster.Size = New System.Drawing.Size(82, 13)
        Me.lblAFenster.TabIndex = 185
        Me.lblAFenster.Tag = "2602"
        Me.lblAFenster.Text = "Ansichtsfenster:"
        Me.lblAFenster.Visible = False
        '
        'cmdPlot
        '
        Me.cmdPlot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPlot.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot.Location = New System.Drawing.Point(131, 379)
        Me.cmdPlot.Name = "cmdPlot"
        Me.cmdPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot.Size = New System.Drawing.Size(81, 25)
        Me.cmdPlot.TabIndex = 187
        Me.cmdPlot.Tag = "4110"
        Me.cmdPlot.Text = "Plotten ..."
        Me.cmdPlot.UseVisualStyleBackColor = False
        '
        'txtActivPV
        '
        Me.txtActivPV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtActivPV.BackColor = System.Drawing.SystemColors.Control
        Me.txtActivPV.Location = New System.Drawing.Point(17, 349)
        Me.txtActivPV.Name = "txtActivPV"
        Me.txtActivPV.ReadOnly = True
        Me.txtActivPV.Size = New System.Drawing.Size(479, 20)
        Me.txtActivPV.TabIndex = 190
        Me.txtActivPV.Tag = "4129"
        '
        'lblActiveVP
        '
        Me.lblActiveVP.AutoSize = True
        Me.lblActiveVP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblActiveVP.Location = New System.Drawing.Point(524, 314)
        Me.lblActiveVP.Name = "lblActiveVP"
        Me.lblActiveVP.Size = New System.Drawing.Size(42, 13)
        Me.lblActiveVP.TabIndex = 192
        Me.lblActiveVP.Tag = "4119"
        Me.lblActiveVP.Text = "Aktuell:"
        Me.lblActiveVP.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(501, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(51, 22)
        Me.Button1.TabIndex = 193
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblMove
        '
        Me.lblMove.AutoSize = True
        Me.lblMove.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMove.Location = New System.Drawing.Point(465, 323)
        Me.lblMove.Name = "lblMove"
        Me.lblMove.Size = New System.Drawing.Size(145, 13)
        Me.lblMove.TabIndex = 192
        Me.lblMove.Tag = "4140"
        Me.lblMove.Text = "Neuen Mittelpunkt angeben: "
        Me.lblMove.Visible = False
        '
        'lblRotate
        '
        Me.lblRotate.AutoSize = True
        Me.lblRotate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRotate.Location = New System.Drawing.Point(465, 314)
        Me.lblRotate.Name = "lblRotate"
        Me.lblRotate.Size = New System.Drawing.Size(111, 13)
        Me.lblRotate.TabIndex = 192
        Me.lblRotate.Tag = "4141"
        Me.lblRotate.Text = "Drehwinkel angeben: "
        Me.lblRotate.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(525, 35)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(51, 22)
        Me.Button4.TabIndex = 193
        Me.Button4.Text = "Button1"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'lblFirstPrompt
        '
        Me.lblFirstPrompt.AutoSize = True
        Me.lblFirstPrompt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFirstPrompt.Location = New System.Drawing.Point(12, 327)
        Me.lblFirstPrompt.Name = "lblFirstPrompt"
        Me.lblFirstPrompt.Size = New System.Drawing.Size(137, 13)
        Me.lblFirstPrompt.TabIndex = 197
        Me.lblFirstPrompt.Tag = "4142"
        Me.lblFirstPrompt.Text = "Ersten Eckpunkt angeben: "
        Me.lblFirstPrompt.Visible = False
        '
        'lblSecondPrompt
        '
        Me.lblSecondPrompt.AutoSize = True
        Me.lblSecondPrompt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSecondPrompt.Location = New System.Drawing.Point(61, 327)
        Me.lblSecondPrompt.Name = "lblSecondPrompt"
        Me.lblSecondPrompt.Size = New System.Drawing.Size(144, 13)
        Me.lblSecondPrompt.TabIndex = 197
        Me.lblSecondPrompt.Tag = "4143"
        Me.lblSecondPrompt.Text = "Anderen Eckpunkt angeben:"
        Me.lblSecondPrompt.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(504, 35)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(51, 22)
        Me.Button2.TabIndex = 193
        Me.Button2.Text = "Button1"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(527, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(49, 28)
        Me.Button3.TabIndex = 195
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'tglSpace
        '
        Me.tglSpace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tglSpace.AutoToggle = True
        Me.tglSpace.Location = New System.Drawing.Point(12, 379)
        Me.tglSpace.Name = "tglSpace"
        Me.tglSpace.Size = New System.Drawing.Size(113, 25)
        Me.tglSpace.TabIndex = 188
        Me.tglSpace.Tag = "0"
        Me.tglSpace.Text = "..."
        Me.tglSpace.ToggleStrings = CType(resources.GetObject("tglSpace.ToggleStrings"), System.Collections.Generic.Dictionary(Of Integer, String()))
        Me.tglSpace.ToggleValue = 0
        Me.tglSpace.UseVisualStyleBackColor = True
        '
        'cboMStab
        '
        Me.cboMStab.AllowedBlank = True
        Me.cboMStab.AllowedNull = True
        Me.cboMStab.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboMStab.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboMStab.ButtonDistanceLeft = 3
        Me.cboMStab.ButtonDistanceTop = -3
        Me.cboMStab.ButtonHeight = 26
        Me.cboMStab.ButtonTag = ""
        Me.cboMStab.ButtonText = "Durchsuchen ..."
        Me.cboMStab.ButtonToolTipText = ""
        Me.cboMStab.ButtonWidth = 100
        Me.cboMStab.DeleteKeyText = ""
        Me.cboMStab.DeleteKeyValue = Nothing
        Me.cboMStab.DeleteTextValue = False
        Me.cboMStab.DialogDescription = "Ordner wählen"
        Me.cboMStab.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboMStab.DialogTag = ""
        Me.cboMStab.DialogTitle = "Datei wählen"
        Me.cboMStab.FormattingEnabled = True
        Me.cboMStab.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Integer
        Me.cboMStab.InvalidChar = ""
        Me.cboMStab.InvalidCharTag = ""
        Me.cboMStab.Location = New System.Drawing.Point(331, 351)
        Me.cboMStab.MaxValue = Nothing
        Me.cboMStab.MinValue = Nothing
        Me.cboMStab.Name = "cboMStab"
        Me.cboMStab.ShowButton = False
        Me.cboMStab.ShowDialog = True
        Me.cboMStab.Size = New System.Drawing.Size(69, 21)
        Me.cboMStab.TabIndex = 181
        Me.cboMStab.TotalWidth = 172
        Me.cboMStab.Visible = False
        '
        'cboLayout
        '
        Me.cboLayout.AllowedBlank = True
        Me.cboLayout.AllowedNull = True
        Me.cboLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLayout.BackColor = System.Drawing.SystemColors.Window
        Me.cboLayout.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLayout.ButtonDistanceLeft = 3
        Me.cboLayout.ButtonDistanceTop = -3
        Me.cboLayout.ButtonHeight = 26
        Me.cboLayout.ButtonTag = ""
        Me.cboLayout.ButtonText = "Durchsuchen ..."
        Me.cboLayout.ButtonToolTipText = ""
        Me.cboLayout.ButtonWidth = 100
        Me.cboLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLayout.DeleteKeyText = ""
        Me.cboLayout.DeleteKeyValue = Nothing
        Me.cboLayout.DeleteTextValue = False
        Me.cboLayout.DialogDescription = "Ordner wählen"
        Me.cboLayout.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLayout.DialogTag = ""
        Me.cboLayout.DialogTitle = "Datei wählen"
        Me.cboLayout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLayout.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboLayout.InvalidChar = ""
        Me.cboLayout.InvalidCharTag = "7001"
        Me.cboLayout.Location = New System.Drawing.Point(64, 12)
        Me.cboLayout.MaxValue = Nothing
        Me.cboLayout.MinValue = Nothing
        Me.cboLayout.Name = "cboLayout"
        Me.cboLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLayout.ShowButton = False
        Me.cboLayout.ShowDialog = True
        Me.cboLayout.Size = New System.Drawing.Size(432, 21)
        Me.cboLayout.Sorted = True
        Me.cboLayout.TabIndex = 142
        Me.cboLayout.Tag = "4083"
        Me.cboLayout.TotalWidth = 535
        '
        'frmLayoutDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 412)
        Me.Controls.Add(Me.txtAngle)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.lblSecondPrompt)
        Me.Controls.Add(Me.lblFirstPrompt)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtActivPV)
        Me.Controls.Add(Me.cmdPlot)
        Me.Controls.Add(Me.tglSpace)
        Me.Controls.Add(Me.cboMStab)
        Me.Controls.Add(Me.tabDetails)
        Me.Controls.Add(Me.lblAFenster)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.lblYes)
        Me.Controls.Add(Me.lblNameOV)
        Me.Controls.Add(Me.lblNamePV)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.lblLayout)
        Me.Controls.Add(Me.cboLayout)
        Me.Controls.Add(Me.lblRotate)
        Me.Controls.Add(Me.lblMove)
        Me.Controls.Add(Me.lblActiveVP)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(610, 450)
        Me.Name = "frmLayoutDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Layout-Details"
        Me.tabDetails.ResumeLayout(False)
        Me.Viewports.ResumeLayout(False)
        Me.cmsLayouts.ResumeLayout(False)
        Me.Attributes.ResumeLayout(False)
        CType(Me.dgvAttrib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblLayout As Label
    Public WithEvents cboLayout As ExtendedComboBox
    Public WithEvents cmdHilfe As Button
    Public WithEvents cmdSpeichern As Button
    Public WithEvents cmdOK As Button
    Public WithEvents cmdAbbruch As Button
    Friend WithEvents lblNameOV As Label
    Friend WithEvents lblNamePV As Label
    Friend WithEvents lblYes As Label
    Friend WithEvents lblNo As Label
    Friend WithEvents cboMStab As ExtendedComboBox
    Friend WithEvents tabDetails As TabControl
    Friend WithEvents Attributes As TabPage
    Friend WithEvents lblAFenster As Label
    Friend WithEvents imgFenster As ImageList
    Public WithEvents cmdPlot As Button
    Friend WithEvents tglSpace As ExtendedToggleButton
    Friend WithEvents txtActivPV As TextBox
    Friend WithEvents lblActiveVP As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents lblMove As Label
    Friend WithEvents lblRotate As Label
    Friend WithEvents cmsLayouts As ContextMenuStrip
    Friend WithEvents cmdMoveC As ToolStripMenuItem
    Friend WithEvents cmdAngleC As ToolStripMenuItem
    Friend WithEvents cmdAreaC As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents cmdMapLimitsC As ToolStripMenuItem
    Friend WithEvents cmdLimitsC As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tglBorderC As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents cmdActiveC As ToolStripMenuItem
    Friend WithEvents cmdDeleteC As ToolStripMenuItem
    Friend WithEvents Button4 As Button
    Public WithEvents cmdDelete As Button
    Friend WithEvents cmdUpdateC As ToolStripMenuItem
    Friend WithEvents lblFirstPrompt As Label
    Friend WithEvents lblSecondPrompt As Label
    Friend WithEvents Viewports As TabPage
    Public WithEvents cmdUpdate As Button
    Public WithEvents cmdActive As Button
    Friend WithEvents tglBorder As ExtendedToggleButton
    Public WithEvents cmdArea As Button
    Public WithEvents cmdAngle As Button
    Public WithEvents cmdLimits As Button
    Public WithEvents cmdMapLimits As Button
    Public WithEvents cmdMove As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents lstViewports As ExtendedListView
    Friend WithEvents Bezeichnung As ColumnHeader
    Friend WithEvents Typ As ColumnHeader
    Friend WithEvents Massstab As ColumnHeader
    Friend WithEvents AreaModel As ColumnHeader
    Friend WithEvents AreaLayout As ColumnHeader
    Friend WithEvents Winkel As ColumnHeader
    Friend WithEvents dgvAttrib As ExtendedDataGridView
    Friend WithEvents attribute As ExtendedDataGridViewTextBoxColumn
    Friend WithEvents field As ExtendedDataGridViewTextBoxColumn
    Friend WithEvents value As ExtendedDataGridViewTextBoxColumn
    Public WithEvents cmdSelect As Button
    Friend WithEvents ImageListActive As ImageList
    Public WithEvents cmdDbConnection As Button
    Public WithEvents cmdMapNames As Button
    Public WithEvents cmdMultiple As Button
    Friend WithEvents tssMultiple As ToolStripSeparator
    Friend WithEvents cmdMultipleC As ToolStripMenuItem
    Public WithEvents cmdLastValues As Button
    Friend WithEvents txtAngle As ExtendedTextBox
End Class
