<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegendenXRefs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenXRefs))
        Me.cmdAbbruch = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdHilfe = New System.Windows.Forms.Button
        Me.lvXRefs = New Belnotor.Applications.Controls.ExtendedListView
        Me.colXRefName = New System.Windows.Forms.ColumnHeader
        Me.colXRefPath = New System.Windows.Forms.ColumnHeader
        Me.cmsXRefs = New Belnotor.Applications.Controls.ExtendedContextMenuStripBasic
        Me.tsmSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSelectReverse = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsXRefs.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(618, 43)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(85, 25)
        Me.cmdAbbruch.TabIndex = 45
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(618, 12)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.TabIndex = 43
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(618, 361)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(85, 25)
        Me.cmdHilfe.TabIndex = 42
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'lvXRefs
        '
        Me.lvXRefs.AllowColumnReorder = True
        Me.lvXRefs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvXRefs.CheckBoxes = True
        Me.lvXRefs.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lvXRefs.ColorLight = System.Drawing.SystemColors.Window
        Me.lvXRefs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colXRefName, Me.colXRefPath})
        Me.lvXRefs.ContextMenuStrip = Me.cmsXRefs
        Me.lvXRefs.CorrectionLength = 0
        Me.lvXRefs.CorrectionX = 0
        Me.lvXRefs.CorrectionY = 0
        Me.lvXRefs.FullRowSelect = True
        Me.lvXRefs.HideSelection = False
        Me.lvXRefs.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lvXRefs.LabelEdit = True
        Me.lvXRefs.Location = New System.Drawing.Point(10, 12)
        Me.lvXRefs.MultiSelect = False
        Me.lvXRefs.Name = "lvXRefs"
        Me.lvXRefs.Size = New System.Drawing.Size(600, 374)
        Me.lvXRefs.SqlLines = Nothing
        Me.lvXRefs.TabIndex = 46
        Me.lvXRefs.UniqueItemText = False
        Me.lvXRefs.UseCompatibleStateImageBehavior = False
        Me.lvXRefs.View = System.Windows.Forms.View.Details
        '
        'colXRefName
        '
        Me.colXRefName.Text = "Referenz"
        Me.colXRefName.Width = 179
        '
        'colXRefPath
        '
        Me.colXRefPath.Tag = "2271"
        Me.colXRefPath.Text = "Referenz-Pfad"
        Me.colXRefPath.Width = 392
        '
        'cmsXRefs
        '
        Me.cmsXRefs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSelectAll, Me.tsmSelectReverse})
        Me.cmsXRefs.Name = "cmsProperties"
        Me.cmsXRefs.ShowImageMargin = False
        Me.cmsXRefs.Size = New System.Drawing.Size(152, 48)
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
        'frmLegendenXRefs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 395)
        Me.Controls.Add(Me.lvXRefs)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(315, 225)
        Me.Name = "frmLegendenXRefs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Auswahl der externen Referenzen "
        Me.cmsXRefs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Friend WithEvents lvXRefs As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents colXRefPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents colXRefName As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmsXRefs As Belnotor.Applications.Controls.ExtendedContextMenuStripBasic
    Friend WithEvents tsmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSelectReverse As System.Windows.Forms.ToolStripMenuItem
End Class
