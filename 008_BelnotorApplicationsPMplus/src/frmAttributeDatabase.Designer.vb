<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAttributeDatabase
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttributeDatabase))
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdAddField = New System.Windows.Forms.Button()
        Me.cmdEditField = New System.Windows.Forms.Button()
        Me.lblLabelText = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblYes = New System.Windows.Forms.Label()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.spcListviews = New System.Windows.Forms.SplitContainer()
        Me.lstDataConnection = New Belnotor.Applications.Controls.ExtendedListView()
        Me.datasource = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.server = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.database = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.datatable = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctxDataConnection = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabFields = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdDeleteField = New System.Windows.Forms.Button()
        Me.lstDatafields = New Belnotor.Applications.Controls.ExtendedListView()
        Me.Attributes = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Datafields = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Output = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Filter = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctxDatafields = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddField = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditField = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteField = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdTestSql = New System.Windows.Forms.Button()
        Me.cmdGenerateSql = New System.Windows.Forms.Button()
        Me.txtSQL = New System.Windows.Forms.TextBox()
        Me.lblConnection = New System.Windows.Forms.Label()
        CType(Me.spcListviews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcListviews.Panel1.SuspendLayout()
        Me.spcListviews.Panel2.SuspendLayout()
        Me.spcListviews.SuspendLayout()
        Me.ctxDataConnection.SuspendLayout()
        Me.tabFields.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ctxDatafields.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(462, 348)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 23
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
        Me.cmdSpeichern.Location = New System.Drawing.Point(288, 349)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpeichern.Size = New System.Drawing.Size(81, 25)
        Me.cmdSpeichern.TabIndex = 21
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
        Me.cmdOK.Location = New System.Drawing.Point(201, 349)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 20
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
        Me.cmdAbbruch.Location = New System.Drawing.Point(375, 349)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 22
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(451, 65)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(81, 25)
        Me.cmdDelete.TabIndex = 209
        Me.cmdDelete.Tag = "6013"
        Me.cmdDelete.Text = "&Hilfe"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(451, 34)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(81, 25)
        Me.cmdEdit.TabIndex = 208
        Me.cmdEdit.Tag = "6012"
        Me.cmdEdit.Text = "&Hilfe"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(451, 3)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(81, 25)
        Me.cmdNew.TabIndex = 207
        Me.cmdNew.Tag = "6011"
        Me.cmdNew.Text = "&Hilfe"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdAddField
        '
        Me.cmdAddField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddField.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddField.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddField.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddField.Location = New System.Drawing.Point(447, 3)
        Me.cmdAddField.Name = "cmdAddField"
        Me.cmdAddField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddField.Size = New System.Drawing.Size(81, 25)
        Me.cmdAddField.TabIndex = 207
        Me.cmdAddField.Tag = "6031"
        Me.cmdAddField.Text = "&Hilfe"
        Me.cmdAddField.UseVisualStyleBackColor = False
        '
        'cmdEditField
        '
        Me.cmdEditField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditField.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditField.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditField.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditField.Location = New System.Drawing.Point(447, 34)
        Me.cmdEditField.Name = "cmdEditField"
        Me.cmdEditField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditField.Size = New System.Drawing.Size(81, 25)
        Me.cmdEditField.TabIndex = 207
        Me.cmdEditField.Tag = "6032"
        Me.cmdEditField.Text = "&Hilfe"
        Me.cmdEditField.UseVisualStyleBackColor = False
        '
        'lblLabelText
        '
        Me.lblLabelText.AutoSize = True
        Me.lblLabelText.ForeColor = System.Drawing.Color.Maroon
        Me.lblLabelText.Location = New System.Drawing.Point(456, 317)
        Me.lblLabelText.Name = "lblLabelText"
        Me.lblLabelText.Size = New System.Drawing.Size(39, 13)
        Me.lblLabelText.TabIndex = 212
        Me.lblLabelText.Tag = "6304"
        Me.lblLabelText.Text = "Label1"
        Me.lblLabelText.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(580, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 212
        Me.Label1.Tag = "6304"
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'lblYes
        '
        Me.lblYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblYes.AutoSize = True
        Me.lblYes.ForeColor = System.Drawing.Color.Maroon
        Me.lblYes.Location = New System.Drawing.Point(25, 361)
        Me.lblYes.Name = "lblYes"
        Me.lblYes.Size = New System.Drawing.Size(39, 13)
        Me.lblYes.TabIndex = 212
        Me.lblYes.Tag = "6180"
        Me.lblYes.Text = "Label1"
        Me.lblYes.Visible = False
        '
        'lblNo
        '
        Me.lblNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNo.AutoSize = True
        Me.lblNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblNo.Location = New System.Drawing.Point(25, 348)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(39, 13)
        Me.lblNo.TabIndex = 212
        Me.lblNo.Tag = "6181"
        Me.lblNo.Text = "Label1"
        Me.lblNo.Visible = False
        '
        'spcListviews
        '
        Me.spcListviews.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.spcListviews.Location = New System.Drawing.Point(12, 30)
        Me.spcListviews.Name = "spcListviews"
        Me.spcListviews.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcListviews.Panel1
        '
        Me.spcListviews.Panel1.Controls.Add(Me.lstDataConnection)
        Me.spcListviews.Panel1.Controls.Add(Me.cmdNew)
        Me.spcListviews.Panel1.Controls.Add(Me.cmdEdit)
        Me.spcListviews.Panel1.Controls.Add(Me.cmdDelete)
        Me.spcListviews.Panel1MinSize = 100
        '
        'spcListviews.Panel2
        '
        Me.spcListviews.Panel2.Controls.Add(Me.tabFields)
        Me.spcListviews.Panel2MinSize = 120
        Me.spcListviews.Size = New System.Drawing.Size(535, 307)
        Me.spcListviews.SplitterDistance = 144
        Me.spcListviews.TabIndex = 214
        '
        'lstDataConnection
        '
        Me.lstDataConnection.AllowColumnReorder = True
        Me.lstDataConnection.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDataConnection.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstDataConnection.ColorLight = System.Drawing.SystemColors.Window
        Me.lstDataConnection.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.datasource, Me.server, Me.database, Me.datatable})
        Me.lstDataConnection.ContextMenuStrip = Me.ctxDataConnection
        Me.lstDataConnection.CorrectionLength = 0
        Me.lstDataConnection.CorrectionX = 0
        Me.lstDataConnection.CorrectionY = 0
        Me.lstDataConnection.FullRowSelect = True
        Me.lstDataConnection.HideSelection = False
        Me.lstDataConnection.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Right
        Me.lstDataConnection.LabelEdit = True
        Me.lstDataConnection.Location = New System.Drawing.Point(0, 0)
        Me.lstDataConnection.MultiSelect = False
        Me.lstDataConnection.Name = "lstDataConnection"
        Me.lstDataConnection.Size = New System.Drawing.Size(442, 142)
        Me.lstDataConnection.TabIndex = 210
        Me.lstDataConnection.UniqueItemText = False
        Me.lstDataConnection.UseCompatibleStateImageBehavior = False
        Me.lstDataConnection.View = System.Windows.Forms.View.Details
        '
        'datasource
        '
        Me.datasource.Tag = "6150"
        Me.datasource.Width = 96
        '
        'server
        '
        Me.server.Tag = "6151"
        '
        'database
        '
        Me.database.Tag = "6152"
        Me.database.Width = 119
        '
        'datatable
        '
        Me.datatable.Tag = "6153"
        Me.datatable.Width = 107
        '
        'ctxDataConnection
        '
        Me.ctxDataConnection.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuEdit, Me.mnuDelete})
        Me.ctxDataConnection.Name = "ctxDataConnection"
        Me.ctxDataConnection.ShowImageMargin = False
        Me.ctxDataConnection.Size = New System.Drawing.Size(159, 70)
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(158, 22)
        Me.mnuNew.Tag = "6011"
        Me.mnuNew.Text = "mnuNew"
        '
        'mnuEdit
        '
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(158, 22)
        Me.mnuEdit.Text = "ToolStripMenuItem2"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(158, 22)
        Me.mnuDelete.Text = "ToolStripMenuItem3"
        '
        'tabFields
        '
        Me.tabFields.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabFields.Controls.Add(Me.TabPage1)
        Me.tabFields.Controls.Add(Me.TabPage2)
        Me.tabFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabFields.Location = New System.Drawing.Point(0, 0)
        Me.tabFields.Name = "tabFields"
        Me.tabFields.SelectedIndex = 0
        Me.tabFields.Size = New System.Drawing.Size(535, 159)
        Me.tabFields.TabIndex = 215
        Me.tabFields.Tag = ""
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.cmdDeleteField)
        Me.TabPage1.Controls.Add(Me.lstDatafields)
        Me.TabPage1.Controls.Add(Me.cmdAddField)
        Me.TabPage1.Controls.Add(Me.cmdEditField)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(527, 130)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Tag = "6041"
        Me.TabPage1.Text = "TabPage1"
        '
        'cmdDeleteField
        '
        Me.cmdDeleteField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteField.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteField.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteField.Enabled = False
        Me.cmdDeleteField.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteField.Location = New System.Drawing.Point(447, 65)
        Me.cmdDeleteField.Name = "cmdDeleteField"
        Me.cmdDeleteField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteField.Size = New System.Drawing.Size(81, 25)
        Me.cmdDeleteField.TabIndex = 214
        Me.cmdDeleteField.Tag = "6033"
        Me.cmdDeleteField.Text = "&Hilfe"
        Me.cmdDeleteField.UseVisualStyleBackColor = False
        '
        'lstDatafields
        '
        Me.lstDatafields.AllowColumnReorder = True
        Me.lstDatafields.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDatafields.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstDatafields.ColorLight = System.Drawing.SystemColors.Window
        Me.lstDatafields.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Attributes, Me.Datafields, Me.Output, Me.Filter})
        Me.lstDatafields.ContextMenuStrip = Me.ctxDatafields
        Me.lstDatafields.CorrectionLength = 0
        Me.lstDatafields.CorrectionX = 0
        Me.lstDatafields.CorrectionY = 0
        Me.lstDatafields.FullRowSelect = True
        Me.lstDatafields.HideSelection = False
        Me.lstDatafields.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Right
        Me.lstDatafields.LabelEdit = True
        Me.lstDatafields.Location = New System.Drawing.Point(0, 0)
        Me.lstDatafields.MultiSelect = False
        Me.lstDatafields.Name = "lstDatafields"
        Me.lstDatafields.Size = New System.Drawing.Size(438, 130)
        Me.lstDatafields.TabIndex = 213
        Me.lstDatafields.UniqueItemText = False
        Me.lstDatafields.UseCompatibleStateImageBehavior = False
        Me.lstDatafields.View = System.Windows.Forms.View.Details
        '
        'Attributes
        '
        Me.Attributes.Tag = "6171"
        Me.Attributes.Width = 127
        '
        'Datafields
        '
        Me.Datafields.Tag = "6172"
        Me.Datafields.Width = 109
        '
        'Output
        '
        Me.Output.Tag = "6174"
        Me.Output.Width = 93
        '
        'Filter
        '
        Me.Filter.Tag = "6175"
        Me.Filter.Width = 69
        '
        'ctxDatafields
        '
        Me.ctxDatafields.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddField, Me.mnuEditField, Me.mnuDeleteField})
        Me.ctxDatafields.Name = "ctxDataConnection"
        Me.ctxDatafields.ShowImageMargin = False
        Me.ctxDatafields.Size = New System.Drawing.Size(159, 70)
        '
        'mnuAddField
        '
        Me.mnuAddField.Name = "mnuAddField"
        Me.mnuAddField.Size = New System.Drawing.Size(158, 22)
        Me.mnuAddField.Text = "mnuAddField"
        '
        'mnuEditField
        '
        Me.mnuEditField.Name = "mnuEditField"
        Me.mnuEditField.Size = New System.Drawing.Size(158, 22)
        Me.mnuEditField.Text = "ToolStripMenuItem2"
        '
        'mnuDeleteField
        '
        Me.mnuDeleteField.Name = "mnuDeleteField"
        Me.mnuDeleteField.Size = New System.Drawing.Size(158, 22)
        Me.mnuDeleteField.Text = "ToolStripMenuItem3"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.cmdTestSql)
        Me.TabPage2.Controls.Add(Me.cmdGenerateSql)
        Me.TabPage2.Controls.Add(Me.txtSQL)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(527, 130)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Tag = "6042"
        Me.TabPage2.Text = "TabPage2"
        '
        'cmdTestSql
        '
        Me.cmdTestSql.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTestSql.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTestSql.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTestSql.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTestSql.Location = New System.Drawing.Point(447, 34)
        Me.cmdTestSql.Name = "cmdTestSql"
        Me.cmdTestSql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTestSql.Size = New System.Drawing.Size(81, 25)
        Me.cmdTestSql.TabIndex = 208
        Me.cmdTestSql.Tag = "6036"
        Me.cmdTestSql.Text = "&Hilfe"
        Me.cmdTestSql.UseVisualStyleBackColor = False
        '
        'cmdGenerateSql
        '
        Me.cmdGenerateSql.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGenerateSql.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGenerateSql.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGenerateSql.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGenerateSql.Location = New System.Drawing.Point(447, 3)
        Me.cmdGenerateSql.Name = "cmdGenerateSql"
        Me.cmdGenerateSql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGenerateSql.Size = New System.Drawing.Size(81, 25)
        Me.cmdGenerateSql.TabIndex = 208
        Me.cmdGenerateSql.Tag = "6035"
        Me.cmdGenerateSql.Text = "&Hilfe"
        Me.cmdGenerateSql.UseVisualStyleBackColor = False
        '
        'txtSQL
        '
        Me.txtSQL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtSQL.Location = New System.Drawing.Point(0, 0)
        Me.txtSQL.Multiline = True
        Me.txtSQL.Name = "txtSQL"
        Me.txtSQL.Size = New System.Drawing.Size(438, 129)
        Me.txtSQL.TabIndex = 0
        Me.txtSQL.Tag = "6034"
        '
        'lblConnection
        '
        Me.lblConnection.AutoSize = True
        Me.lblConnection.Location = New System.Drawing.Point(14, 12)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(39, 13)
        Me.lblConnection.TabIndex = 215
        Me.lblConnection.Tag = "6040"
        Me.lblConnection.Text = "Label2"
        '
        'frmAttributeDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 385)
        Me.Controls.Add(Me.lblConnection)
        Me.Controls.Add(Me.spcListviews)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.lblYes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLabelText)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(500, 375)
        Me.Name = "frmAttributeDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "6200"
        Me.Text = "frmAttributeDatabase"
        Me.spcListviews.Panel1.ResumeLayout(False)
        Me.spcListviews.Panel2.ResumeLayout(False)
        CType(Me.spcListviews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcListviews.ResumeLayout(False)
        Me.ctxDataConnection.ResumeLayout(False)
        Me.tabFields.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ctxDatafields.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdSpeichern As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdEdit As System.Windows.Forms.Button
    Public WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents lstDataConnection As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents datasource As System.Windows.Forms.ColumnHeader
    Friend WithEvents server As System.Windows.Forms.ColumnHeader
    Friend WithEvents database As System.Windows.Forms.ColumnHeader
    Friend WithEvents datatable As System.Windows.Forms.ColumnHeader
    Public WithEvents cmdAddField As System.Windows.Forms.Button
    Public WithEvents cmdEditField As System.Windows.Forms.Button
    Friend WithEvents lblLabelText As System.Windows.Forms.Label
    Friend WithEvents lstDatafields As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents Attributes As System.Windows.Forms.ColumnHeader
    Friend WithEvents Datafields As System.Windows.Forms.ColumnHeader
    Friend WithEvents Output As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblYes As System.Windows.Forms.Label
    Friend WithEvents lblNo As System.Windows.Forms.Label
    Friend WithEvents Filter As System.Windows.Forms.ColumnHeader
    Friend WithEvents spcListviews As System.Windows.Forms.SplitContainer
    Friend WithEvents tabFields As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Public WithEvents cmdDeleteField As System.Windows.Forms.Button
    Public WithEvents cmdGenerateSql As Button
    Friend WithEvents txtSQL As TextBox
    Public WithEvents cmdTestSql As Button
    Friend WithEvents ctxDataConnection As ContextMenuStrip
    Friend WithEvents mnuNew As ToolStripMenuItem
    Friend WithEvents mnuEdit As ToolStripMenuItem
    Friend WithEvents mnuDelete As ToolStripMenuItem
    Friend WithEvents ctxDatafields As ContextMenuStrip
    Friend WithEvents mnuAddField As ToolStripMenuItem
    Friend WithEvents mnuEditField As ToolStripMenuItem
    Friend WithEvents mnuDeleteField As ToolStripMenuItem
End Class
