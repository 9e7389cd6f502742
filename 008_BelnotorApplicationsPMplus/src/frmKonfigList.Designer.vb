<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKonfigList
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public comFileboxOpen As System.Windows.Forms.OpenFileDialog
	Public comFileboxSave As System.Windows.Forms.SaveFileDialog
	Public comFileboxFont As System.Windows.Forms.FontDialog
	Public comFileboxColor As System.Windows.Forms.ColorDialog
	Public comFileboxPrint As System.Windows.Forms.PrintDialog
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents cmdHilfe As System.Windows.Forms.Button
	Public WithEvents cmdLaden As System.Windows.Forms.Button
	Public WithEvents imgLst1 As System.Windows.Forms.ImageList
	Public WithEvents cmdUmben As System.Windows.Forms.Button
	Public WithEvents cmdNeu As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdLoeschen As System.Windows.Forms.Button
	Public WithEvents imgLst2 As System.Windows.Forms.ImageList
	Public WithEvents lblAktuell As System.Windows.Forms.Label
	Public WithEvents lblKonfigs As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKonfigList))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.comFileboxOpen = New System.Windows.Forms.OpenFileDialog()
		Me.comFileboxSave = New System.Windows.Forms.SaveFileDialog()
		Me.comFileboxFont = New System.Windows.Forms.FontDialog()
		Me.comFileboxColor = New System.Windows.Forms.ColorDialog()
		Me.comFileboxPrint = New System.Windows.Forms.PrintDialog()
		Me.cmdImport = New System.Windows.Forms.Button()
		Me.cmdHilfe = New System.Windows.Forms.Button()
		Me.cmdLaden = New System.Windows.Forms.Button()
		Me.imgLst1 = New System.Windows.Forms.ImageList(Me.components)
		Me.imgLst2 = New System.Windows.Forms.ImageList(Me.components)
		Me.cmdUmben = New System.Windows.Forms.Button()
		Me.cmdNeu = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdLoeschen = New System.Windows.Forms.Button()
		Me.lblAktuell = New System.Windows.Forms.Label()
		Me.lblKonfigs = New System.Windows.Forms.Label()
		Me.lblKonfig = New System.Windows.Forms.Label()
		Me.lstKonfigView = New Belnotor.Applications.Controls.ExtendedListView()
		Me.Bezeichnung = New System.Windows.Forms.ColumnHeader()
		Me.Beschreibung = New System.Windows.Forms.ColumnHeader()
		Me.Erstellung = New System.Windows.Forms.ColumnHeader()
		Me.Aktualisierung = New System.Windows.Forms.ColumnHeader()
		Me.ctxMenuStripKonfig = New Belnotor.Applications.Controls.ExtendedContextMenuStrip()
		Me.ToolStripMenuItemActiv = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItemImport = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparatorActive = New System.Windows.Forms.ToolStripSeparator()
		Me.cmdExport = New System.Windows.Forms.Button()
		Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
		Me.ctxMenuStripKonfig.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdImport
		'
		Me.cmdImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImport.Location = New System.Drawing.Point(387, 191)
		Me.cmdImport.Name = "cmdImport"
		Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdImport.Size = New System.Drawing.Size(86, 25)
		Me.cmdImport.TabIndex = 6
		Me.cmdImport.Tag = "1164"
		Me.cmdImport.Text = "&Im- und Export"
		Me.cmdImport.UseVisualStyleBackColor = False
		'
		'cmdHilfe
		'
		Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHilfe.Location = New System.Drawing.Point(387, 237)
		Me.cmdHilfe.Name = "cmdHilfe"
		Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHilfe.Size = New System.Drawing.Size(86, 25)
		Me.cmdHilfe.TabIndex = 7
		Me.cmdHilfe.Tag = "403"
		Me.cmdHilfe.Text = "&Hilfe"
		Me.cmdHilfe.UseVisualStyleBackColor = False
		'
		'cmdLaden
		'
		Me.cmdLaden.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdLaden.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLaden.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLaden.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLaden.Location = New System.Drawing.Point(387, 28)
		Me.cmdLaden.Name = "cmdLaden"
		Me.cmdLaden.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLaden.Size = New System.Drawing.Size(86, 25)
		Me.cmdLaden.TabIndex = 1
		Me.cmdLaden.Tag = "1160"
		Me.cmdLaden.Text = "La&den"
		Me.cmdLaden.UseVisualStyleBackColor = False
		'
		'imgLst1
		'
		Me.imgLst1.ImageStream = CType(resources.GetObject("imgLst1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imgLst1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.imgLst1.Images.SetKeyName(0, "_PM_Konfig_32.png")
		Me.imgLst1.Images.SetKeyName(1, "_PM_Konfig_A_32.png")
		'
		'imgLst2
		'
		Me.imgLst2.ImageStream = CType(resources.GetObject("imgLst2.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imgLst2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.imgLst2.Images.SetKeyName(0, "_PM_Konfig_16.png")
		Me.imgLst2.Images.SetKeyName(1, "_PM_Konfig_A_16.png")
		'
		'cmdUmben
		'
		Me.cmdUmben.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdUmben.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUmben.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUmben.Enabled = False
		Me.cmdUmben.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUmben.Location = New System.Drawing.Point(387, 145)
		Me.cmdUmben.Name = "cmdUmben"
		Me.cmdUmben.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUmben.Size = New System.Drawing.Size(86, 25)
		Me.cmdUmben.TabIndex = 4
		Me.cmdUmben.Tag = "8205"
		Me.cmdUmben.Text = "&Eigenschaften"
		Me.cmdUmben.UseVisualStyleBackColor = False
		'
		'cmdNeu
		'
		Me.cmdNeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdNeu.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNeu.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNeu.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNeu.Location = New System.Drawing.Point(387, 91)
		Me.cmdNeu.Name = "cmdNeu"
		Me.cmdNeu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNeu.Size = New System.Drawing.Size(86, 25)
		Me.cmdNeu.TabIndex = 3
		Me.cmdNeu.Tag = "1161"
		Me.cmdNeu.Text = "&Hinzufügen"
		Me.cmdNeu.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(387, 55)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(86, 25)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Tag = "405"
		Me.cmdCancel.Text = "&Schließen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdLoeschen
		'
		Me.cmdLoeschen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdLoeschen.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLoeschen.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLoeschen.Enabled = False
		Me.cmdLoeschen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLoeschen.Location = New System.Drawing.Point(387, 118)
		Me.cmdLoeschen.Name = "cmdLoeschen"
		Me.cmdLoeschen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLoeschen.Size = New System.Drawing.Size(86, 25)
		Me.cmdLoeschen.TabIndex = 5
		Me.cmdLoeschen.Tag = "1163"
		Me.cmdLoeschen.Text = "&Löschen"
		Me.cmdLoeschen.UseVisualStyleBackColor = False
		'
		'lblAktuell
		'
		Me.lblAktuell.BackColor = System.Drawing.SystemColors.Control
		Me.lblAktuell.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAktuell.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAktuell.Location = New System.Drawing.Point(8, 288)
		Me.lblAktuell.Name = "lblAktuell"
		Me.lblAktuell.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAktuell.Size = New System.Drawing.Size(465, 17)
		Me.lblAktuell.TabIndex = 9
		'
		'lblKonfigs
		'
		Me.lblKonfigs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblKonfigs.BackColor = System.Drawing.SystemColors.Control
		Me.lblKonfigs.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKonfigs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKonfigs.Location = New System.Drawing.Point(8, 9)
		Me.lblKonfigs.Name = "lblKonfigs"
		Me.lblKonfigs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKonfigs.Size = New System.Drawing.Size(88, 17)
		Me.lblKonfigs.TabIndex = 8
		Me.lblKonfigs.Text = "Konfigurationen:"
		'
		'lblKonfig
		'
		Me.lblKonfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblKonfig.BackColor = System.Drawing.SystemColors.Control
		Me.lblKonfig.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKonfig.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKonfig.Location = New System.Drawing.Point(8, 267)
		Me.lblKonfig.Name = "lblKonfig"
		Me.lblKonfig.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKonfig.Size = New System.Drawing.Size(465, 17)
		Me.lblKonfig.TabIndex = 10
		Me.lblKonfig.Text = "Konfigurationen:"
		'
		'lstKonfigView
		'
		Me.lstKonfigView.AllowColumnReorder = True
		Me.lstKonfigView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lstKonfigView.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
		Me.lstKonfigView.ColorLight = System.Drawing.SystemColors.Window
		Me.lstKonfigView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Bezeichnung, Me.Beschreibung, Me.Erstellung, Me.Aktualisierung})
		Me.lstKonfigView.ContextMenuStrip = Me.ctxMenuStripKonfig
		Me.lstKonfigView.CorrectionLength = 0
		Me.lstKonfigView.CorrectionX = 0
		Me.lstKonfigView.CorrectionY = 0
		Me.lstKonfigView.FullRowSelect = True
		Me.lstKonfigView.HideSelection = False
		Me.lstKonfigView.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
		Me.lstKonfigView.LabelEdit = True
		Me.lstKonfigView.LargeImageList = Me.imgLst1
		Me.lstKonfigView.Location = New System.Drawing.Point(9, 29)
		Me.lstKonfigView.Name = "lstKonfigView"
		Me.lstKonfigView.Size = New System.Drawing.Size(372, 232)
		Me.lstKonfigView.SmallImageList = Me.imgLst2
		Me.lstKonfigView.SqlLines = Nothing
		Me.lstKonfigView.TabIndex = 0
		Me.lstKonfigView.Tag = "1159"
		Me.lstKonfigView.UniqueItemText = False
		Me.lstKonfigView.UseCompatibleStateImageBehavior = False
		Me.lstKonfigView.View = System.Windows.Forms.View.Details
		'
		'Bezeichnung
		'
		Me.Bezeichnung.Text = "Bezeichnung"
		Me.Bezeichnung.Width = 120
		'
		'Beschreibung
		'
		Me.Beschreibung.Text = "Beschreibung"
		Me.Beschreibung.Width = 120
		'
		'Erstellung
		'
		Me.Erstellung.Text = "Erstellt am"
		'
		'Aktualisierung
		'
		Me.Aktualisierung.Text = "Geändert am"
		'
		'ctxMenuStripKonfig
		'
		Me.ctxMenuStripKonfig.AddItem = True
		Me.ctxMenuStripKonfig.AddItemTag = ""
		Me.ctxMenuStripKonfig.AllItemTag = ""
		Me.ctxMenuStripKonfig.AscendingItemTag = ""
		Me.ctxMenuStripKonfig.CheckBoxSelection = False
		Me.ctxMenuStripKonfig.ColItemTag = ""
		Me.ctxMenuStripKonfig.CopyItem = True
		Me.ctxMenuStripKonfig.CopyItemTag = ""
		Me.ctxMenuStripKonfig.DeleteItem = True
		Me.ctxMenuStripKonfig.DeleteItemTag = ""
		Me.ctxMenuStripKonfig.DescendingItemTag = ""
		Me.ctxMenuStripKonfig.DetailsItemTag = ""
		Me.ctxMenuStripKonfig.EditMenu = True
		Me.ctxMenuStripKonfig.EnabledAddItem = True
		Me.ctxMenuStripKonfig.EnabledCopyItem = True
		Me.ctxMenuStripKonfig.EnabledDeleteItem = True
		Me.ctxMenuStripKonfig.EnabledInsertItem = True
		Me.ctxMenuStripKonfig.EnabledRenameItem = True
		Me.ctxMenuStripKonfig.GroupItemTag = ""
		Me.ctxMenuStripKonfig.InsertItem = True
		Me.ctxMenuStripKonfig.InsertItemTag = ""
		Me.ctxMenuStripKonfig.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemActiv, Me.ToolStripMenuItemImport, Me.ToolStripSeparatorActive})
		Me.ctxMenuStripKonfig.LargeItemTag = ""
		Me.ctxMenuStripKonfig.ListItemTag = ""
		Me.ctxMenuStripKonfig.Name = "ctxMenuStripKonfig"
		Me.ctxMenuStripKonfig.ParentListView = Me.lstKonfigView
		Me.ctxMenuStripKonfig.RenameItem = True
		Me.ctxMenuStripKonfig.RenameItemTag = ""
		Me.ctxMenuStripKonfig.ReverseItemTag = ""
		Me.ctxMenuStripKonfig.SelectMenu = True
		Me.ctxMenuStripKonfig.ShowEventInfo = True
		Me.ctxMenuStripKonfig.Size = New System.Drawing.Size(137, 54)
		Me.ctxMenuStripKonfig.SmallItemTag = ""
		Me.ctxMenuStripKonfig.SortItemTag = ""
		Me.ctxMenuStripKonfig.SortMenu = True
		Me.ctxMenuStripKonfig.TileItemTag = ""
		Me.ctxMenuStripKonfig.ViewItemTag = ""
		Me.ctxMenuStripKonfig.ViewMenu = True
		Me.ctxMenuStripKonfig.VisibleAddItem = True
		Me.ctxMenuStripKonfig.VisibleCopyItem = True
		Me.ctxMenuStripKonfig.VisibleDeleteItem = True
		Me.ctxMenuStripKonfig.VisibleInsertItem = True
		Me.ctxMenuStripKonfig.VisibleRenameItem = True
		'
		'ToolStripMenuItemActiv
		'
		Me.ToolStripMenuItemActiv.Name = "ToolStripMenuItemActiv"
		Me.ToolStripMenuItemActiv.Size = New System.Drawing.Size(136, 22)
		Me.ToolStripMenuItemActiv.Tag = "1000"
		Me.ToolStripMenuItemActiv.Text = "Laden"
		'
		'ToolStripMenuItemImport
		'
		Me.ToolStripMenuItemImport.Name = "ToolStripMenuItemImport"
		Me.ToolStripMenuItemImport.Size = New System.Drawing.Size(136, 22)
		Me.ToolStripMenuItemImport.Text = "Importieren"
		Me.ToolStripMenuItemImport.Visible = False
		'
		'ToolStripSeparatorActive
		'
		Me.ToolStripSeparatorActive.Name = "ToolStripSeparatorActive"
		Me.ToolStripSeparatorActive.Size = New System.Drawing.Size(133, 6)
		'
		'cmdExport
		'
		Me.cmdExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExport.Location = New System.Drawing.Point(387, 178)
		Me.cmdExport.Name = "cmdExport"
		Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExport.Size = New System.Drawing.Size(86, 25)
		Me.cmdExport.TabIndex = 6
		Me.cmdExport.Tag = "1164"
		Me.cmdExport.Text = "E&xportieren"
		Me.cmdExport.UseVisualStyleBackColor = False
		Me.cmdExport.Visible = False
		'
		'dlgSaveFile
		'
		'
		'frmKonfigList
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(479, 289)
		Me.Controls.Add(Me.cmdImport)
		Me.Controls.Add(Me.lblKonfig)
		Me.Controls.Add(Me.lstKonfigView)
		Me.Controls.Add(Me.cmdHilfe)
		Me.Controls.Add(Me.cmdExport)
		Me.Controls.Add(Me.cmdLaden)
		Me.Controls.Add(Me.lblAktuell)
		Me.Controls.Add(Me.cmdNeu)
		Me.Controls.Add(Me.cmdUmben)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.lblKonfigs)
		Me.Controls.Add(Me.cmdLoeschen)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.SystemColors.WindowFrame
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(393, 330)
		Me.MinimumSize = New System.Drawing.Size(495, 325)
		Me.Name = "frmKonfigList"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Tag = "19"
		Me.Text = "Konfiguration bearbeiten"
		Me.ctxMenuStripKonfig.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents lstKonfigView As Controls.ExtendedListView
	Friend WithEvents Bezeichnung As System.Windows.Forms.ColumnHeader
	Friend WithEvents Beschreibung As System.Windows.Forms.ColumnHeader
	Friend WithEvents Erstellung As System.Windows.Forms.ColumnHeader
	Friend WithEvents Aktualisierung As System.Windows.Forms.ColumnHeader
	Friend WithEvents ctxMenuStripKonfig As Controls.ExtendedContextMenuStrip
	Friend WithEvents ToolStripMenuItemActiv As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparatorActive As System.Windows.Forms.ToolStripSeparator
	Public WithEvents lblKonfig As System.Windows.Forms.Label
	Friend WithEvents ToolStripMenuItemImport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents cmdExport As System.Windows.Forms.Button
	Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
#End Region
End Class
