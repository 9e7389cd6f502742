<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKonfigProperties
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKonfigProperties))
        Me.txtKonfig = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtBeschreibung = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.errProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtKonfig
        '
        Me.txtKonfig.AllowedBlank = True
        Me.txtKonfig.AllowedNull = True
        Me.txtKonfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKonfig.AutoTextAlign = True
        Me.txtKonfig.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtKonfig.ButtonDistanceLeft = 3
        Me.txtKonfig.ButtonDistanceTop = -3
        Me.txtKonfig.ButtonHeight = 26
        Me.txtKonfig.ButtonTag = ""
        Me.txtKonfig.ButtonText = "Durchsuchen ..."
        Me.txtKonfig.ButtonToolTipText = ""
        Me.txtKonfig.ButtonWidth = 100
        Me.txtKonfig.DialogDescription = "Ordner wählen"
        Me.txtKonfig.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtKonfig.DialogTag = ""
        Me.txtKonfig.DialogTitle = "Datei wählen"
        Me.txtKonfig.ErrorTag = ""
        Me.txtKonfig.ErrorText = "Ungültiger Wert!"
        Me.txtKonfig.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtKonfig.InvalidChar = ""
        Me.txtKonfig.InvalidCharTag = ""
        Me.txtKonfig.Location = New System.Drawing.Point(12, 28)
        Me.txtKonfig.MaxLength = 125
        Me.txtKonfig.MaxValue = Nothing
        Me.txtKonfig.MinValue = Nothing
        Me.txtKonfig.Name = "txtKonfig"
        Me.txtKonfig.ShowButton = False
        Me.txtKonfig.ShowDialog = True
        Me.txtKonfig.Size = New System.Drawing.Size(367, 20)
        Me.txtKonfig.TabIndex = 1
        Me.txtKonfig.Tag = "1392"
        Me.txtKonfig.TotalWidth = 470
        '
        'txtBeschreibung
        '
        Me.txtBeschreibung.AllowedBlank = True
        Me.txtBeschreibung.AllowedNull = True
        Me.txtBeschreibung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeschreibung.AutoTextAlign = True
        Me.txtBeschreibung.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtBeschreibung.ButtonDistanceLeft = 3
        Me.txtBeschreibung.ButtonDistanceTop = -3
        Me.txtBeschreibung.ButtonHeight = 26
        Me.txtBeschreibung.ButtonTag = ""
        Me.txtBeschreibung.ButtonText = "Durchsuchen ..."
        Me.txtBeschreibung.ButtonToolTipText = ""
        Me.txtBeschreibung.ButtonWidth = 100
        Me.txtBeschreibung.DialogDescription = "Ordner wählen"
        Me.txtBeschreibung.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtBeschreibung.DialogTag = ""
        Me.txtBeschreibung.DialogTitle = "Datei wählen"
        Me.txtBeschreibung.ErrorTag = ""
        Me.txtBeschreibung.ErrorText = "Ungültiger Wert!"
        Me.txtBeschreibung.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtBeschreibung.InvalidChar = ""
        Me.txtBeschreibung.InvalidCharTag = ""
        Me.txtBeschreibung.Location = New System.Drawing.Point(12, 72)
        Me.txtBeschreibung.MaxLength = 1000
        Me.txtBeschreibung.MaxValue = Nothing
        Me.txtBeschreibung.MinValue = Nothing
        Me.txtBeschreibung.Multiline = True
        Me.txtBeschreibung.Name = "txtBeschreibung"
        Me.txtBeschreibung.ShowButton = False
        Me.txtBeschreibung.ShowDialog = True
        Me.txtBeschreibung.Size = New System.Drawing.Size(367, 76)
        Me.txtBeschreibung.TabIndex = 2
        Me.txtBeschreibung.Tag = "1393"
        Me.txtBeschreibung.TotalWidth = 470
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Konfiguration:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Beschreibung:"
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(289, 156)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(90, 25)
        Me.cmdAbbruch.TabIndex = 89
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
        Me.cmdOK.Location = New System.Drawing.Point(193, 156)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(90, 25)
        Me.cmdOK.TabIndex = 88
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'errProvider
        '
        Me.errProvider.ContainerControl = Me
        '
        'frmKonfigProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 189)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtBeschreibung)
        Me.Controls.Add(Me.txtKonfig)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKonfigProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Konfigurations-Eigenschaften bearbeiten"
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtKonfig As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtBeschreibung As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Public WithEvents cmdAbbruch As Windows.Forms.Button
    Public WithEvents cmdOK As Windows.Forms.Button
    Friend WithEvents errProvider As Windows.Forms.ErrorProvider
End Class
