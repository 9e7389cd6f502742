<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBlockSelection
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

    'Für Windows Form Designer erforderlich
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows-Formular-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBlockSelection))
        Me.lblBloecke = New System.Windows.Forms.Label()
        Me.spcBlocks = New System.Windows.Forms.SplitContainer()
        Me.lstBlocks = New Belnotor.Applications.Controls.ExtendedListView()
        Me.colLayouts = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colFile = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.picBlock = New System.Windows.Forms.PictureBox()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.txtFind = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.spcBlocks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcBlocks.Panel1.SuspendLayout()
        Me.spcBlocks.Panel2.SuspendLayout()
        Me.spcBlocks.SuspendLayout()
        CType(Me.picBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblBloecke
        '
        Me.lblBloecke.AutoSize = True
        Me.lblBloecke.Location = New System.Drawing.Point(14, 7)
        Me.lblBloecke.Name = "lblBloecke"
        Me.lblBloecke.Size = New System.Drawing.Size(43, 13)
        Me.lblBloecke.TabIndex = 3
        Me.lblBloecke.Text = "Blöcke:"
        '
        'spcBlocks
        '
        Me.spcBlocks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.spcBlocks.Location = New System.Drawing.Point(12, 23)
        Me.spcBlocks.Name = "spcBlocks"
        '
        'spcBlocks.Panel1
        '
        Me.spcBlocks.Panel1.Controls.Add(Me.lstBlocks)
        '
        'spcBlocks.Panel2
        '
        Me.spcBlocks.Panel2.Controls.Add(Me.picBlock)
        Me.spcBlocks.Size = New System.Drawing.Size(534, 257)
        Me.spcBlocks.SplitterDistance = 259
        Me.spcBlocks.TabIndex = 5
        '
        'lstBlocks
        '
        Me.lstBlocks.AllowColumnReorder = True
        Me.lstBlocks.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstBlocks.ColorLight = System.Drawing.SystemColors.Window
        Me.lstBlocks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colLayouts, Me.colFile})
        Me.lstBlocks.CorrectionLength = 0
        Me.lstBlocks.CorrectionX = 0
        Me.lstBlocks.CorrectionY = 0
        Me.lstBlocks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstBlocks.FullRowSelect = True
        Me.lstBlocks.HideSelection = False
        Me.lstBlocks.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lstBlocks.LabelEdit = True
        Me.lstBlocks.Location = New System.Drawing.Point(0, 0)
        Me.lstBlocks.MultiSelect = False
        Me.lstBlocks.Name = "lstBlocks"
        Me.lstBlocks.Size = New System.Drawing.Size(259, 257)
        Me.lstBlocks.TabIndex = 3
        Me.lstBlocks.Tag = "4210"
        Me.lstBlocks.UniqueItemText = False
        Me.lstBlocks.UseCompatibleStateImageBehavior = False
        Me.lstBlocks.View = System.Windows.Forms.View.Details
        '
        'colLayouts
        '
        Me.colLayouts.Tag = "4211"
        Me.colLayouts.Width = 226
        '
        'colFile
        '
        Me.colFile.Text = "Datei"
        Me.colFile.Width = 0
        '
        'picBlock
        '
        Me.picBlock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBlock.Location = New System.Drawing.Point(0, 0)
        Me.picBlock.Name = "picBlock"
        Me.picBlock.Size = New System.Drawing.Size(271, 257)
        Me.picBlock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBlock.TabIndex = 5
        Me.picBlock.TabStop = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(378, 295)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 155
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(465, 295)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 154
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
        Me.cmdOK.Location = New System.Drawing.Point(291, 295)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 153
        Me.cmdOK.Tag = "3508"
        Me.cmdOK.Text = "&Wählen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.Location = New System.Drawing.Point(185, 296)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(25, 25)
        Me.cmdFind.TabIndex = 204
        Me.cmdFind.Tag = "5171"
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'txtFind
        '
        Me.txtFind.AllowedBlank = True
        Me.txtFind.AllowedNull = True
        Me.txtFind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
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
        Me.txtFind.ErrorTag = ""
        Me.txtFind.ErrorText = "Ungültiger Wert!"
        Me.txtFind.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtFind.InvalidChar = ""
        Me.txtFind.InvalidCharTag = ""
        Me.txtFind.Location = New System.Drawing.Point(61, 298)
        Me.txtFind.MaxValue = Nothing
        Me.txtFind.MinValue = Nothing
        Me.txtFind.Name = "txtFind"
        Me.txtFind.ShowButton = False
        Me.txtFind.ShowDialog = True
        Me.txtFind.Size = New System.Drawing.Size(124, 20)
        Me.txtFind.TabIndex = 203
        Me.txtFind.TotalWidth = 227
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 302)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 202
        Me.Label1.Tag = "5170"
        Me.Label1.Text = "Suche:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmBlockSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(557, 329)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.txtFind)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.spcBlocks)
        Me.Controls.Add(Me.lblBloecke)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(490, 295)
        Me.Name = "frmBlockSelection"
        Me.Text = "Block wählen"
        Me.spcBlocks.Panel1.ResumeLayout(False)
        Me.spcBlocks.Panel2.ResumeLayout(False)
        CType(Me.spcBlocks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcBlocks.ResumeLayout(False)
        CType(Me.picBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBloecke As System.Windows.Forms.Label
    Friend WithEvents spcBlocks As System.Windows.Forms.SplitContainer
    Friend WithEvents lstBlocks As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents colLayouts As System.Windows.Forms.ColumnHeader
    Friend WithEvents picBlock As System.Windows.Forms.PictureBox
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdFind As Button
    Friend WithEvents txtFind As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents colFile As System.Windows.Forms.ColumnHeader
End Class
