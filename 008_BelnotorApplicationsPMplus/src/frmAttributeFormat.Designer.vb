<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttributeFormat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttributeFormat))
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdHilfe = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.txtAttrib = New System.Windows.Forms.TextBox
        Me.txtPrompt = New System.Windows.Forms.TextBox
        Me.lblAttrib = New System.Windows.Forms.Label
        Me.lblPrompt = New System.Windows.Forms.Label
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(235, 135)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(81, 25)
        Me.cmdClose.TabIndex = 155
        Me.cmdClose.Tag = ""
        Me.cmdClose.Text = "&Abbrechen"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(322, 135)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 154
        Me.cmdHilfe.Tag = ""
        Me.cmdHilfe.Text = "Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Enabled = False
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(148, 135)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 153
        Me.cmdOK.Tag = ""
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'txtAttrib
        '
        Me.txtAttrib.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttrib.Location = New System.Drawing.Point(126, 24)
        Me.txtAttrib.Name = "txtAttrib"
        Me.txtAttrib.ReadOnly = True
        Me.txtAttrib.Size = New System.Drawing.Size(277, 20)
        Me.txtAttrib.TabIndex = 156
        '
        'txtPrompt
        '
        Me.txtPrompt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrompt.Location = New System.Drawing.Point(126, 50)
        Me.txtPrompt.Name = "txtPrompt"
        Me.txtPrompt.ReadOnly = True
        Me.txtPrompt.Size = New System.Drawing.Size(277, 20)
        Me.txtPrompt.TabIndex = 156
        '
        'lblAttrib
        '
        Me.lblAttrib.Location = New System.Drawing.Point(7, 27)
        Me.lblAttrib.Name = "lblAttrib"
        Me.lblAttrib.Size = New System.Drawing.Size(113, 17)
        Me.lblAttrib.TabIndex = 157
        Me.lblAttrib.Text = "Attribut-Bezeichnung:"
        Me.lblAttrib.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPrompt
        '
        Me.lblPrompt.Location = New System.Drawing.Point(4, 53)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(116, 17)
        Me.lblPrompt.TabIndex = 157
        Me.lblPrompt.Text = "Eingabeaufforderung:"
        Me.lblPrompt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdSelect
        '
        Me.cmdSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelect.Enabled = False
        Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelect.Location = New System.Drawing.Point(10, 135)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelect.Size = New System.Drawing.Size(98, 25)
        Me.cmdSelect.TabIndex = 153
        Me.cmdSelect.Tag = ""
        Me.cmdSelect.Text = "Attribut wählen"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(67, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(249, 57)
        Me.GroupBox1.TabIndex = 158
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "6307"
        Me.GroupBox1.Text = "GroupBox1"
        '
        'frmAttributeFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 172)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.lblAttrib)
        Me.Controls.Add(Me.txtPrompt)
        Me.Controls.Add(Me.txtAttrib)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.cmdOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1500, 210)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(432, 210)
        Me.Name = "frmAttributeFormat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Attribut-Ausgabe formatieren"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents txtAttrib As System.Windows.Forms.TextBox
    Friend WithEvents txtPrompt As System.Windows.Forms.TextBox
    Friend WithEvents lblAttrib As System.Windows.Forms.Label
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Public WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
