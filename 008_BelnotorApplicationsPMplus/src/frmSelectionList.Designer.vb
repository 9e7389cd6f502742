<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSelectionList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectionList))
        cmdCancel = New Button()
        cmdOK = New Button()
        lvSelectionData = New Controls.ExtendedListView()
        cmsMenu = New Controls.ExtendedContextMenuStripBasic()
        tsmSelectAll = New ToolStripMenuItem()
        tsmSelectionReverse = New ToolStripMenuItem()
        cmsMenu.SuspendLayout()
        SuspendLayout()
        ' 
        ' cmdCancel
        ' 
        cmdCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdCancel.BackColor = SystemColors.Control
        cmdCancel.Cursor = Cursors.Default
        cmdCancel.ForeColor = SystemColors.ControlText
        cmdCancel.Location = New Point(402, 43)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.RightToLeft = RightToLeft.No
        cmdCancel.Size = New Size(86, 25)
        cmdCancel.TabIndex = 26
        cmdCancel.Tag = "404"
        cmdCancel.Text = "&Abbrechen"
        cmdCancel.UseVisualStyleBackColor = False
        ' 
        ' cmdOK
        ' 
        cmdOK.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdOK.BackColor = SystemColors.Control
        cmdOK.Cursor = Cursors.Default
        cmdOK.Enabled = False
        cmdOK.ForeColor = SystemColors.ControlText
        cmdOK.Location = New Point(402, 12)
        cmdOK.Name = "cmdOK"
        cmdOK.RightToLeft = RightToLeft.No
        cmdOK.Size = New Size(86, 25)
        cmdOK.TabIndex = 25
        cmdOK.Tag = "401"
        cmdOK.Text = "&OK"
        cmdOK.UseVisualStyleBackColor = False
        ' 
        ' lvSelectionData
        ' 
        lvSelectionData.AllowColumnReorder = True
        lvSelectionData.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        lvSelectionData.CheckBoxes = True
        lvSelectionData.ColorDark = SystemColors.GradientActiveCaption
        lvSelectionData.ColorLight = SystemColors.Window
        lvSelectionData.ContextMenuStrip = cmsMenu
        lvSelectionData.CorrectionLength = 0
        lvSelectionData.CorrectionX = 0
        lvSelectionData.CorrectionY = 0
        lvSelectionData.FullRowSelect = True
        lvSelectionData.HideSelection = False
        lvSelectionData.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        lvSelectionData.Location = New Point(12, 12)
        lvSelectionData.Name = "lvSelectionData"
        lvSelectionData.ShowItemToolTips = True
        lvSelectionData.Size = New Size(378, 282)
        lvSelectionData.SqlLines = Nothing
        lvSelectionData.TabIndex = 0
        lvSelectionData.UniqueItemText = False
        lvSelectionData.UseCompatibleStateImageBehavior = False
        lvSelectionData.View = View.Details
        ' 
        ' cmsMenu
        ' 
        cmsMenu.Items.AddRange(New ToolStripItem() {tsmSelectAll, tsmSelectionReverse})
        cmsMenu.Name = "cmsMenu"
        cmsMenu.Size = New Size(177, 48)
        ' 
        ' tsmSelectAll
        ' 
        tsmSelectAll.Name = "tsmSelectAll"
        tsmSelectAll.Size = New Size(176, 22)
        tsmSelectAll.Tag = "8505"
        tsmSelectAll.Text = "Alle auswählen"
        ' 
        ' tsmSelectionReverse
        ' 
        tsmSelectionReverse.Name = "tsmSelectionReverse"
        tsmSelectionReverse.Size = New Size(176, 22)
        tsmSelectionReverse.Tag = "8506"
        tsmSelectionReverse.Text = "Auswahl umkehren"
        ' 
        ' frmSelectionList
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(500, 306)
        Controls.Add(cmdCancel)
        Controls.Add(cmdOK)
        Controls.Add(lvSelectionData)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximizeBox = False
        MinimizeBox = False
        MinimumSize = New Size(300, 150)
        Name = "frmSelectionList"
        StartPosition = FormStartPosition.CenterScreen
        Tag = ""
        Text = "Auswahl"
        cmsMenu.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Public WithEvents cmdCancel As Button
    Public WithEvents cmdOK As Button
    Friend WithEvents lvSelectionData As Controls.ExtendedListView
    Friend WithEvents cmsMenu As Controls.ExtendedContextMenuStripBasic
    Friend WithEvents tsmSelectAll As ToolStripMenuItem
    Friend WithEvents tsmSelectionReverse As ToolStripMenuItem
End Class
