<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegendenConfig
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenConfig))
        Me.cmdAbbruch = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdHilfe = New System.Windows.Forms.Button
        Me.lblContext = New System.Windows.Forms.Label
        Me.lblContextOption = New System.Windows.Forms.Label
        Me.cmdAddContext = New System.Windows.Forms.Button
        Me.cmdDelContext = New System.Windows.Forms.Button
        Me.cmdDelContextOption = New System.Windows.Forms.Button
        Me.cmdAddContextOption = New System.Windows.Forms.Button
        Me.cboContextOption = New Belnotor.Applications.Controls.ExtendedComboBox
        Me.cboContext = New Belnotor.Applications.Controls.ExtendedComboBox
        Me.chkLayer = New System.Windows.Forms.CheckBox
        Me.dlgSetPath = New System.Windows.Forms.FolderBrowserDialog
        Me.errProv = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(416, 163)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 48
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(331, 163)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 46
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(12, 163)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(86, 25)
        Me.cmdHilfe.TabIndex = 45
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'lblContext
        '
        Me.lblContext.Location = New System.Drawing.Point(9, 13)
        Me.lblContext.Name = "lblContext"
        Me.lblContext.Size = New System.Drawing.Size(250, 14)
        Me.lblContext.TabIndex = 49
        Me.lblContext.Tag = ""
        Me.lblContext.Text = "Legenden-Elemente:"
        '
        'lblContextOption
        '
        Me.lblContextOption.Location = New System.Drawing.Point(9, 92)
        Me.lblContextOption.Name = "lblContextOption"
        Me.lblContextOption.Size = New System.Drawing.Size(250, 14)
        Me.lblContextOption.TabIndex = 49
        Me.lblContextOption.Tag = ""
        Me.lblContextOption.Text = "Eigenschaften der Abbildungen:"
        '
        'cmdAddContext
        '
        Me.cmdAddContext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddContext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddContext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddContext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddContext.Location = New System.Drawing.Point(331, 28)
        Me.cmdAddContext.Name = "cmdAddContext"
        Me.cmdAddContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddContext.Size = New System.Drawing.Size(81, 25)
        Me.cmdAddContext.TabIndex = 51
        Me.cmdAddContext.Tag = ""
        Me.cmdAddContext.Text = "Hinzufügen"
        Me.cmdAddContext.UseVisualStyleBackColor = False
        '
        'cmdDelContext
        '
        Me.cmdDelContext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelContext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelContext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelContext.Enabled = False
        Me.cmdDelContext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelContext.Location = New System.Drawing.Point(416, 28)
        Me.cmdDelContext.Name = "cmdDelContext"
        Me.cmdDelContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelContext.Size = New System.Drawing.Size(81, 25)
        Me.cmdDelContext.TabIndex = 52
        Me.cmdDelContext.Tag = "2207"
        Me.cmdDelContext.Text = "Entfernen"
        Me.cmdDelContext.UseVisualStyleBackColor = False
        '
        'cmdDelContextOption
        '
        Me.cmdDelContextOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelContextOption.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelContextOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelContextOption.Enabled = False
        Me.cmdDelContextOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelContextOption.Location = New System.Drawing.Point(416, 107)
        Me.cmdDelContextOption.Name = "cmdDelContextOption"
        Me.cmdDelContextOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelContextOption.Size = New System.Drawing.Size(81, 25)
        Me.cmdDelContextOption.TabIndex = 52
        Me.cmdDelContextOption.Tag = "2207"
        Me.cmdDelContextOption.Text = "Entfernen"
        Me.cmdDelContextOption.UseVisualStyleBackColor = False
        '
        'cmdAddContextOption
        '
        Me.cmdAddContextOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddContextOption.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddContextOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddContextOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddContextOption.Location = New System.Drawing.Point(331, 107)
        Me.cmdAddContextOption.Name = "cmdAddContextOption"
        Me.cmdAddContextOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddContextOption.Size = New System.Drawing.Size(81, 25)
        Me.cmdAddContextOption.TabIndex = 51
        Me.cmdAddContextOption.Tag = ""
        Me.cmdAddContextOption.Text = "Hinzufügen"
        Me.cmdAddContextOption.UseVisualStyleBackColor = False
        '
        'cboContextOption
        '
        Me.cboContextOption.AllowedBlank = True
        Me.cboContextOption.AllowedNull = True
        Me.cboContextOption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboContextOption.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboContextOption.ButtonDistanceLeft = 3
        Me.cboContextOption.ButtonDistanceTop = -3
        Me.cboContextOption.ButtonHeight = 26
        Me.cboContextOption.ButtonTag = ""
        Me.cboContextOption.ButtonText = "Durchsuchen ..."
        Me.cboContextOption.ButtonToolTipText = ""
        Me.cboContextOption.ButtonWidth = 100
        Me.cboContextOption.DataSourceTag = ""
        Me.cboContextOption.DeleteKeyText = ""
        Me.cboContextOption.DeleteKeyValue = Nothing
        Me.cboContextOption.DeleteTextValue = False
        Me.cboContextOption.DialogDescription = "Ordner wählen"
        Me.cboContextOption.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboContextOption.DialogTag = ""
        Me.cboContextOption.DialogTitle = "Datei wählen"
        Me.cboContextOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContextOption.FormattingEnabled = True
        Me.cboContextOption.GenerateKeys = True
        Me.cboContextOption.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboContextOption.InvalidChar = ""
        Me.cboContextOption.InvalidCharTag = ""
        Me.cboContextOption.Location = New System.Drawing.Point(12, 109)
        Me.cboContextOption.MaxValue = Nothing
        Me.cboContextOption.MinValue = Nothing
        Me.cboContextOption.Name = "cboContextOption"
        Me.cboContextOption.ShowButton = False
        Me.cboContextOption.ShowDialog = True
        Me.cboContextOption.Size = New System.Drawing.Size(313, 21)
        Me.cboContextOption.TabIndex = 44
        Me.cboContextOption.TotalWidth = 416
        '
        'cboContext
        '
        Me.cboContext.AllowedBlank = True
        Me.cboContext.AllowedNull = True
        Me.cboContext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboContext.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboContext.ButtonDistanceLeft = 3
        Me.cboContext.ButtonDistanceTop = -3
        Me.cboContext.ButtonHeight = 26
        Me.cboContext.ButtonTag = ""
        Me.cboContext.ButtonText = "Durchsuchen ..."
        Me.cboContext.ButtonToolTipText = ""
        Me.cboContext.ButtonWidth = 100
        Me.cboContext.DataSourceTag = ""
        Me.cboContext.DeleteKeyText = ""
        Me.cboContext.DeleteKeyValue = Nothing
        Me.cboContext.DeleteTextValue = False
        Me.cboContext.DialogDescription = "Ordner wählen"
        Me.cboContext.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboContext.DialogTag = ""
        Me.cboContext.DialogTitle = "Datei wählen"
        Me.cboContext.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContext.FormattingEnabled = True
        Me.cboContext.GenerateKeys = True
        Me.cboContext.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboContext.InvalidChar = ""
        Me.cboContext.InvalidCharTag = ""
        Me.cboContext.Location = New System.Drawing.Point(12, 30)
        Me.cboContext.MaxValue = Nothing
        Me.cboContext.MinValue = Nothing
        Me.cboContext.Name = "cboContext"
        Me.cboContext.ShowButton = False
        Me.cboContext.ShowDialog = True
        Me.cboContext.Size = New System.Drawing.Size(313, 21)
        Me.cboContext.TabIndex = 44
        Me.cboContext.TotalWidth = 416
        '
        'chkLayer
        '
        Me.chkLayer.Checked = True
        Me.chkLayer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLayer.Location = New System.Drawing.Point(12, 57)
        Me.chkLayer.Name = "chkLayer"
        Me.chkLayer.Size = New System.Drawing.Size(288, 22)
        Me.chkLayer.TabIndex = 25
        Me.chkLayer.Tag = ""
        Me.chkLayer.Text = "Layerfilterung für Elementenauswahl übernehmen"
        Me.chkLayer.UseVisualStyleBackColor = True
        '
        'errProv
        '
        Me.errProv.ContainerControl = Me
        '
        'frmLegendenConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 197)
        Me.Controls.Add(Me.chkLayer)
        Me.Controls.Add(Me.cmdAddContextOption)
        Me.Controls.Add(Me.cmdAddContext)
        Me.Controls.Add(Me.cmdDelContextOption)
        Me.Controls.Add(Me.cmdDelContext)
        Me.Controls.Add(Me.lblContextOption)
        Me.Controls.Add(Me.lblContext)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cboContextOption)
        Me.Controls.Add(Me.cboContext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1290, 236)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(525, 236)
        Me.Name = "frmLegendenConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Legenden-Konfigurationen"
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboContext As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents cboContextOption As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Friend WithEvents lblContext As System.Windows.Forms.Label
    Friend WithEvents lblContextOption As System.Windows.Forms.Label
    Public WithEvents cmdAddContext As System.Windows.Forms.Button
    Public WithEvents cmdDelContext As System.Windows.Forms.Button
    Public WithEvents cmdDelContextOption As System.Windows.Forms.Button
    Public WithEvents cmdAddContextOption As System.Windows.Forms.Button
    Friend WithEvents chkLayer As System.Windows.Forms.CheckBox
    Friend WithEvents dlgSetPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents errProv As System.Windows.Forms.ErrorProvider
End Class
