<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegendenContextCopy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenContextCopy))
        Me.cboSourceContext = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtContext = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblSourceContext = New System.Windows.Forms.Label()
        Me.lblContext = New System.Windows.Forms.Label()
        Me.chkLayer = New System.Windows.Forms.CheckBox()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.chkCadParam = New System.Windows.Forms.CheckBox()
        Me.chkLegParam = New System.Windows.Forms.CheckBox()
        Me.chkItems = New System.Windows.Forms.CheckBox()
        Me.grpOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboSourceContext
        '
        Me.cboSourceContext.AllowedBlank = True
        Me.cboSourceContext.AllowedNull = True
        Me.cboSourceContext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSourceContext.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboSourceContext.ButtonDistanceLeft = 3
        Me.cboSourceContext.ButtonDistanceTop = - 3
        Me.cboSourceContext.ButtonHeight = 26
        Me.cboSourceContext.ButtonTag = ""
        Me.cboSourceContext.ButtonText = "Durchsuchen ..."
        Me.cboSourceContext.ButtonToolTipText = ""
        Me.cboSourceContext.ButtonWidth = 100
        Me.cboSourceContext.DataSourceTag = ""
        Me.cboSourceContext.DeleteKeyText = ""
        Me.cboSourceContext.DeleteKeyValue = Nothing
        Me.cboSourceContext.DeleteTextValue = False
        Me.cboSourceContext.DialogDescription = "Ordner wählen"
        Me.cboSourceContext.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboSourceContext.DialogTag = ""
        Me.cboSourceContext.DialogTitle = "Datei wählen"
        Me.cboSourceContext.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSourceContext.FormattingEnabled = True
        Me.cboSourceContext.GenerateKeys = True
        Me.cboSourceContext.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboSourceContext.InvalidChar = ""
        Me.cboSourceContext.InvalidCharTag = ""
        Me.cboSourceContext.Location = New System.Drawing.Point(12, 28)
        Me.cboSourceContext.MaxValue = Nothing
        Me.cboSourceContext.MinValue = Nothing
        Me.cboSourceContext.Name = "cboSourceContext"
        Me.cboSourceContext.ShowButton = False
        Me.cboSourceContext.ShowDialog = True
        Me.cboSourceContext.Size = New System.Drawing.Size(347, 21)
        Me.cboSourceContext.Sorted = True
        Me.cboSourceContext.TabIndex = 17
        Me.cboSourceContext.TotalWidth = 450
        '
        'txtContext
        '
        Me.txtContext.AllowedBlank = True
        Me.txtContext.AllowedNull = True
        Me.txtContext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContext.AutoTextAlign = True
        Me.txtContext.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtContext.ButtonDistanceLeft = 3
        Me.txtContext.ButtonDistanceTop = - 3
        Me.txtContext.ButtonHeight = 26
        Me.txtContext.ButtonTag = ""
        Me.txtContext.ButtonText = "Durchsuchen ..."
        Me.txtContext.ButtonToolTipText = ""
        Me.txtContext.ButtonWidth = 100
        Me.txtContext.DefaultNumericValue = 0R
        Me.txtContext.DialogDescription = "Ordner wählen"
        Me.txtContext.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtContext.DialogTag = ""
        Me.txtContext.DialogTitle = "Datei wählen"
        Me.txtContext.ErrorHandlerTag = "300"
        Me.txtContext.ErrorTag = ""
        Me.txtContext.ErrorText = "Ungültiger Wert!"
        Me.txtContext.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtContext.InvalidChar = ""
        Me.txtContext.InvalidCharTag = ""
        Me.txtContext.Location = New System.Drawing.Point(12, 77)
        Me.txtContext.MaxValue = Nothing
        Me.txtContext.MinValue = Nothing
        Me.txtContext.Name = "txtContext"
        Me.txtContext.ShowButton = False
        Me.txtContext.ShowDialog = True
        Me.txtContext.Size = New System.Drawing.Size(347, 20)
        Me.txtContext.TabIndex = 18
        Me.txtContext.TotalWidth = 450
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(277, 247)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 23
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
        Me.cmdOK.Location = New System.Drawing.Point(191, 247)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 22
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblSourceContext
        '
        Me.lblSourceContext.Location = New System.Drawing.Point(9, 11)
        Me.lblSourceContext.Name = "lblSourceContext"
        Me.lblSourceContext.Size = New System.Drawing.Size(283, 14)
        Me.lblSourceContext.TabIndex = 24
        Me.lblSourceContext.Tag = "2251"
        Me.lblSourceContext.Text = "Vorhandene Definition:"
        '
        'lblContext
        '
        Me.lblContext.Location = New System.Drawing.Point(9, 60)
        Me.lblContext.Name = "lblContext"
        Me.lblContext.Size = New System.Drawing.Size(283, 14)
        Me.lblContext.TabIndex = 24
        Me.lblContext.Tag = "2252"
        Me.lblContext.Text = "Neue Definition:"
        '
        'chkLayer
        '
        Me.chkLayer.Checked = True
        Me.chkLayer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLayer.Location = New System.Drawing.Point(15, 69)
        Me.chkLayer.Name = "chkLayer"
        Me.chkLayer.Size = New System.Drawing.Size(290, 22)
        Me.chkLayer.TabIndex = 25
        Me.chkLayer.Tag = "2256"
        Me.chkLayer.Text = "Bezeichnungen der auszuschließenden Layer"
        Me.chkLayer.UseVisualStyleBackColor = True
        '
        'grpOptions
        '
        Me.grpOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOptions.Controls.Add(Me.chkCadParam)
        Me.grpOptions.Controls.Add(Me.chkLegParam)
        Me.grpOptions.Controls.Add(Me.chkItems)
        Me.grpOptions.Controls.Add(Me.chkLayer)
        Me.grpOptions.Location = New System.Drawing.Point(12, 111)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(345, 126)
        Me.grpOptions.TabIndex = 26
        Me.grpOptions.TabStop = False
        Me.grpOptions.Tag = "2253"
        Me.grpOptions.Text = "Optionen übernehmen"
        '
        'chkCadParam
        '
        Me.chkCadParam.Checked = True
        Me.chkCadParam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCadParam.Location = New System.Drawing.Point(15, 44)
        Me.chkCadParam.Name = "chkCadParam"
        Me.chkCadParam.Size = New System.Drawing.Size(300, 22)
        Me.chkCadParam.TabIndex = 25
        Me.chkCadParam.Tag = "2255"
        Me.chkCadParam.Text = "Eigenschaften der Grafik-Objekte"
        Me.chkCadParam.UseVisualStyleBackColor = True
        '
        'chkLegParam
        '
        Me.chkLegParam.Checked = True
        Me.chkLegParam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLegParam.Location = New System.Drawing.Point(15, 19)
        Me.chkLegParam.Name = "chkLegParam"
        Me.chkLegParam.Size = New System.Drawing.Size(237, 22)
        Me.chkLegParam.TabIndex = 25
        Me.chkLegParam.Tag = "2254"
        Me.chkLegParam.Text = "Eigenschaften Legenden-Objekte"
        Me.chkLegParam.UseVisualStyleBackColor = True
        '
        'chkItems
        '
        Me.chkItems.Checked = True
        Me.chkItems.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkItems.Location = New System.Drawing.Point(15, 94)
        Me.chkItems.Name = "chkItems"
        Me.chkItems.Size = New System.Drawing.Size(237, 22)
        Me.chkItems.TabIndex = 25
        Me.chkItems.Tag = "2257"
        Me.chkItems.Text = "Vorhandene Grafikobjekt-Einträge"
        Me.chkItems.UseVisualStyleBackColor = True
        '
        'frmLegendenContextCopy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 280)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.lblContext)
        Me.Controls.Add(Me.lblSourceContext)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtContext)
        Me.Controls.Add(Me.cboSourceContext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(500, 319)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(250, 319)
        Me.Name = "frmLegendenContextCopy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "2250"
        Me.Text = "Legenden-Definition hinzufügen"
        Me.grpOptions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboSourceContext As Controls.ExtendedComboBox
    Friend WithEvents txtContext As Controls.ExtendedTextBox
    Public WithEvents cmdAbbruch As Button
    Public WithEvents cmdOK As Button
    Friend WithEvents lblSourceContext As Label
    Friend WithEvents lblContext As Label
    Friend WithEvents chkLayer As CheckBox
    Friend WithEvents grpOptions As GroupBox
    Friend WithEvents chkCadParam As CheckBox
    Friend WithEvents chkLegParam As CheckBox
    Friend WithEvents chkItems As CheckBox
End Class
