<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRenameDesignation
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRenameDesignation))
        Me.cmdAbbruch = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblContext = New System.Windows.Forms.Label
        Me.lblSourceContext = New System.Windows.Forms.Label
        Me.txtDesignation = New Belnotor.Applications.Controls.ExtendedTextBox
        Me.cboDesignations = New Belnotor.Applications.Controls.ExtendedComboBox
        Me.SuspendLayout()
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(206, 112)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 41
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
        Me.cmdOK.Location = New System.Drawing.Point(119, 112)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 40
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblContext
        '
        Me.lblContext.Location = New System.Drawing.Point(9, 59)
        Me.lblContext.Name = "lblContext"
        Me.lblContext.Size = New System.Drawing.Size(283, 14)
        Me.lblContext.TabIndex = 44
        Me.lblContext.Tag = "2491"
        Me.lblContext.Text = "Neue Bezeichnung:"
        '
        'lblSourceContext
        '
        Me.lblSourceContext.Location = New System.Drawing.Point(9, 10)
        Me.lblSourceContext.Name = "lblSourceContext"
        Me.lblSourceContext.Size = New System.Drawing.Size(283, 14)
        Me.lblSourceContext.TabIndex = 45
        Me.lblSourceContext.Tag = "2490"
        Me.lblSourceContext.Text = "Vorhandene Bezeichnung:"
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
        Me.txtDesignation.DefaultNumericValue = CType(0, Double)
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
        Me.txtDesignation.Location = New System.Drawing.Point(12, 76)
        Me.txtDesignation.MaxValue = Nothing
        Me.txtDesignation.MinValue = Nothing
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.ShowButton = False
        Me.txtDesignation.ShowDialog = True
        Me.txtDesignation.Size = New System.Drawing.Size(275, 20)
        Me.txtDesignation.TabIndex = 43
        Me.txtDesignation.TotalWidth = 378
        '
        'cboDesignations
        '
        Me.cboDesignations.AllowedBlank = True
        Me.cboDesignations.AllowedNull = True
        Me.cboDesignations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDesignations.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboDesignations.ButtonDistanceLeft = 3
        Me.cboDesignations.ButtonDistanceTop = -3
        Me.cboDesignations.ButtonHeight = 26
        Me.cboDesignations.ButtonTag = ""
        Me.cboDesignations.ButtonText = "Durchsuchen ..."
        Me.cboDesignations.ButtonToolTipText = ""
        Me.cboDesignations.ButtonWidth = 100
        Me.cboDesignations.DataSourceTag = ""
        Me.cboDesignations.DeleteKeyText = ""
        Me.cboDesignations.DeleteKeyValue = Nothing
        Me.cboDesignations.DeleteTextValue = False
        Me.cboDesignations.DialogDescription = "Ordner wählen"
        Me.cboDesignations.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboDesignations.DialogTag = ""
        Me.cboDesignations.DialogTitle = "Datei wählen"
        Me.cboDesignations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesignations.FormattingEnabled = True
        Me.cboDesignations.GenerateKeys = True
        Me.cboDesignations.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboDesignations.InvalidChar = ""
        Me.cboDesignations.InvalidCharTag = ""
        Me.cboDesignations.Location = New System.Drawing.Point(12, 27)
        Me.cboDesignations.MaxValue = Nothing
        Me.cboDesignations.MinValue = Nothing
        Me.cboDesignations.Name = "cboDesignations"
        Me.cboDesignations.ShowButton = False
        Me.cboDesignations.ShowDialog = True
        Me.cboDesignations.Size = New System.Drawing.Size(275, 21)
        Me.cboDesignations.Sorted = True
        Me.cboDesignations.TabIndex = 42
        Me.cboDesignations.TotalWidth = 378
        '
        'frmRenameDesignation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(299, 143)
        Me.Controls.Add(Me.lblContext)
        Me.Controls.Add(Me.lblSourceContext)
        Me.Controls.Add(Me.txtDesignation)
        Me.Controls.Add(Me.cboDesignations)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1500, 182)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(250, 182)
        Me.Name = "frmRenameDesignation"
        Me.Text = "frmRenameDesignation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblContext As System.Windows.Forms.Label
    Friend WithEvents lblSourceContext As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents cboDesignations As Belnotor.Applications.Controls.ExtendedComboBox
End Class
