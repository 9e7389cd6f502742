<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddBasisElement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddBasisElement))
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtDesignation = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.chkAddIntoDoc = New System.Windows.Forms.CheckBox()
        Me.lblDesignation = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpeichern.Enabled = False
        Me.cmdSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpeichern.Location = New System.Drawing.Point(154, 83)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpeichern.Size = New System.Drawing.Size(81, 25)
        Me.cmdSpeichern.TabIndex = 26
        Me.cmdSpeichern.Tag = "402"
        Me.cmdSpeichern.Text = "&Übernehmen"
        Me.cmdSpeichern.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(241, 83)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 27
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Enabled = False
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(67, 83)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 25
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'txtDesignation
        '
        Me.txtDesignation.AllowedBlank = True
        Me.txtDesignation.AllowedNull = True
        Me.txtDesignation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesignation.AutoTextAlign = True
        Me.txtDesignation.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDesignation.ButtonDistanceLeft = 3
        Me.txtDesignation.ButtonDistanceTop = -3
        Me.txtDesignation.ButtonHeight = 26
        Me.txtDesignation.ButtonTag = ""
        Me.txtDesignation.ButtonText = "Durchsuchen ..."
        Me.txtDesignation.ButtonToolTipText = ""
        Me.txtDesignation.ButtonWidth = 100
        Me.txtDesignation.DefaultNumericValue = 0R
        Me.txtDesignation.DialogDescription = "Ordner wählen"
        Me.txtDesignation.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDesignation.DialogTag = ""
        Me.txtDesignation.DialogTitle = "Datei wählen"
        Me.txtDesignation.ErrorHandlerTag = "300"
        Me.txtDesignation.ErrorTag = ""
        Me.txtDesignation.ErrorText = "Ungültiger Wert!"
        Me.txtDesignation.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtDesignation.InvalidChar = ""
        Me.txtDesignation.InvalidCharTag = ""
        Me.txtDesignation.Location = New System.Drawing.Point(12, 28)
        Me.txtDesignation.MaxValue = Nothing
        Me.txtDesignation.MinValue = Nothing
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.ShowButton = False
        Me.txtDesignation.ShowDialog = True
        Me.txtDesignation.Size = New System.Drawing.Size(308, 20)
        Me.txtDesignation.TabIndex = 28
        Me.txtDesignation.TotalWidth = 411
        '
        'chkAddIntoDoc
        '
        Me.chkAddIntoDoc.AutoSize = True
        Me.chkAddIntoDoc.Location = New System.Drawing.Point(12, 56)
        Me.chkAddIntoDoc.Name = "chkAddIntoDoc"
        Me.chkAddIntoDoc.Size = New System.Drawing.Size(213, 17)
        Me.chkAddIntoDoc.TabIndex = 29
        Me.chkAddIntoDoc.Text = "Element in aktueller Zeichnung anlegen"
        Me.chkAddIntoDoc.UseVisualStyleBackColor = True
        '
        'lblDesignation
        '
        Me.lblDesignation.AutoSize = True
        Me.lblDesignation.Location = New System.Drawing.Point(10, 11)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.Size = New System.Drawing.Size(72, 13)
        Me.lblDesignation.TabIndex = 30
        Me.lblDesignation.Text = "Bezeichnung:"
        '
        'frmAddBasisElement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 116)
        Me.Controls.Add(Me.lblDesignation)
        Me.Controls.Add(Me.chkAddIntoDoc)
        Me.Controls.Add(Me.txtDesignation)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(2000, 155)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 155)
        Me.Name = "frmAddBasisElement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmAddBasisElement"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdSpeichern As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents txtDesignation As Controls.ExtendedTextBox
    Friend WithEvents chkAddIntoDoc As System.Windows.Forms.CheckBox
    Friend WithEvents lblDesignation As System.Windows.Forms.Label
End Class
