<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegendenObjectTypes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenObjectTypes))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdAbbruch = New System.Windows.Forms.Button
        Me.cmsObjectTypes = New Belnotor.Applications.Controls.ExtendedContextMenuStripBasic
        Me.tsmSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSelectReverse = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdHilfe = New System.Windows.Forms.Button
        Me.colObjectType = New System.Windows.Forms.ColumnHeader
        Me.lvObjectTypes = New Belnotor.Applications.Controls.ExtendedListView
        Me.cboObjectTypes = New Belnotor.Applications.Controls.ExtendedComboBox
        Me.lblObjectTypes = New System.Windows.Forms.Label
        Me.cmsObjectTypes.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(287, 29)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 19
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(287, 60)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 20
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmsObjectTypes
        '
        Me.cmsObjectTypes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSelectAll, Me.tsmSelectReverse})
        Me.cmsObjectTypes.Name = "cmsProperties"
        Me.cmsObjectTypes.ShowImageMargin = False
        Me.cmsObjectTypes.Size = New System.Drawing.Size(152, 48)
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
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(287, 243)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(85, 25)
        Me.cmdHilfe.TabIndex = 43
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'colObjectType
        '
        Me.colObjectType.Tag = "2261"
        Me.colObjectType.Text = "Objekttypen"
        Me.colObjectType.Width = 242
        '
        'lvObjectTypes
        '
        Me.lvObjectTypes.AllowColumnReorder = True
        Me.lvObjectTypes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvObjectTypes.CheckBoxes = True
        Me.lvObjectTypes.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lvObjectTypes.ColorLight = System.Drawing.SystemColors.Window
        Me.lvObjectTypes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colObjectType})
        Me.lvObjectTypes.ContextMenuStrip = Me.cmsObjectTypes
        Me.lvObjectTypes.CorrectionLength = 0
        Me.lvObjectTypes.CorrectionX = 0
        Me.lvObjectTypes.CorrectionY = 0
        Me.lvObjectTypes.FullRowSelect = True
        Me.lvObjectTypes.HideSelection = False
        Me.lvObjectTypes.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lvObjectTypes.Location = New System.Drawing.Point(10, 70)
        Me.lvObjectTypes.MultiSelect = False
        Me.lvObjectTypes.Name = "lvObjectTypes"
        Me.lvObjectTypes.Size = New System.Drawing.Size(267, 198)
        Me.lvObjectTypes.SqlLines = Nothing
        Me.lvObjectTypes.TabIndex = 22
        Me.lvObjectTypes.UniqueItemText = False
        Me.lvObjectTypes.UseCompatibleStateImageBehavior = False
        Me.lvObjectTypes.View = System.Windows.Forms.View.Details
        '
        'cboObjectTypes
        '
        Me.cboObjectTypes.AllowedBlank = True
        Me.cboObjectTypes.AllowedNull = True
        Me.cboObjectTypes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboObjectTypes.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboObjectTypes.ButtonDistanceLeft = 3
        Me.cboObjectTypes.ButtonDistanceTop = -3
        Me.cboObjectTypes.ButtonHeight = 26
        Me.cboObjectTypes.ButtonTag = ""
        Me.cboObjectTypes.ButtonText = "Durchsuchen ..."
        Me.cboObjectTypes.ButtonToolTipText = ""
        Me.cboObjectTypes.ButtonWidth = 100
        Me.cboObjectTypes.DataSourceTag = ""
        Me.cboObjectTypes.DeleteKeyText = ""
        Me.cboObjectTypes.DeleteKeyValue = Nothing
        Me.cboObjectTypes.DeleteTextValue = False
        Me.cboObjectTypes.DialogDescription = "Ordner wählen"
        Me.cboObjectTypes.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboObjectTypes.DialogTag = ""
        Me.cboObjectTypes.DialogTitle = "Datei wählen"
        Me.cboObjectTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboObjectTypes.FormattingEnabled = True
        Me.cboObjectTypes.GenerateKeys = True
        Me.cboObjectTypes.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboObjectTypes.InvalidChar = ""
        Me.cboObjectTypes.InvalidCharTag = ""
        Me.cboObjectTypes.Location = New System.Drawing.Point(10, 31)
        Me.cboObjectTypes.MaxValue = Nothing
        Me.cboObjectTypes.MinValue = Nothing
        Me.cboObjectTypes.Name = "cboObjectTypes"
        Me.cboObjectTypes.ShowButton = False
        Me.cboObjectTypes.ShowDialog = True
        Me.cboObjectTypes.Size = New System.Drawing.Size(267, 21)
        Me.cboObjectTypes.TabIndex = 44
        Me.cboObjectTypes.TotalWidth = 370
        '
        'lblObjectTypes
        '
        Me.lblObjectTypes.Location = New System.Drawing.Point(9, 12)
        Me.lblObjectTypes.Name = "lblObjectTypes"
        Me.lblObjectTypes.Size = New System.Drawing.Size(267, 16)
        Me.lblObjectTypes.TabIndex = 45
        Me.lblObjectTypes.Tag = "2264"
        Me.lblObjectTypes.Text = "Filterung der Objekttypn:"
        '
        'frmLegendenObjectTypes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(381, 277)
        Me.Controls.Add(Me.lblObjectTypes)
        Me.Controls.Add(Me.cboObjectTypes)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.lvObjectTypes)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(315, 225)
        Me.Name = "frmLegendenObjectTypes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "2260"
        Me.Text = "Filter Objekttypen"
        Me.cmsObjectTypes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Friend WithEvents cmsObjectTypes As Belnotor.Applications.Controls.ExtendedContextMenuStripBasic
    Friend WithEvents tsmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSelectReverse As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Friend WithEvents colObjectType As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvObjectTypes As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents cboObjectTypes As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblObjectTypes As System.Windows.Forms.Label
End Class
