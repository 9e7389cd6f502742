<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapLaps
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapLaps))
        Me.fraParam = New System.Windows.Forms.GroupBox()
        Me.txtLapY = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.txtLapX = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.picNoLap = New System.Windows.Forms.PictureBox()
        Me.picLap = New System.Windows.Forms.PictureBox()
        Me.optNoLap = New System.Windows.Forms.RadioButton()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.fraParam.SuspendLayout()
        CType(Me.picNoLap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraParam
        '
        Me.fraParam.BackColor = System.Drawing.SystemColors.Control
        Me.fraParam.Controls.Add(Me.txtLapY)
        Me.fraParam.Controls.Add(Me.RadioButton2)
        Me.fraParam.Controls.Add(Me.txtLapX)
        Me.fraParam.Controls.Add(Me.picNoLap)
        Me.fraParam.Controls.Add(Me.picLap)
        Me.fraParam.Controls.Add(Me.optNoLap)
        Me.fraParam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraParam.Location = New System.Drawing.Point(12, 12)
        Me.fraParam.Name = "fraParam"
        Me.fraParam.Padding = New System.Windows.Forms.Padding(0)
        Me.fraParam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraParam.Size = New System.Drawing.Size(240, 196)
        Me.fraParam.TabIndex = 32
        Me.fraParam.TabStop = False
        Me.fraParam.Tag = "1701"
        Me.fraParam.Text = "Parameter angrenzender Karten"
        '
        'txtLapY
        '
        Me.txtLapY.AcceptsReturn = True
        Me.txtLapY.AllowedBlank = False
        Me.txtLapY.AllowedNull = True
        Me.txtLapY.AutoTextAlign = False
        Me.txtLapY.BackColor = System.Drawing.SystemColors.Window
        Me.txtLapY.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLapY.ButtonDistanceLeft = 3
        Me.txtLapY.ButtonDistanceTop = -3
        Me.txtLapY.ButtonHeight = 26
        Me.txtLapY.ButtonTag = ""
        Me.txtLapY.ButtonText = "Durchsuchen ..."
        Me.txtLapY.ButtonToolTipText = ""
        Me.txtLapY.ButtonWidth = 100
        Me.txtLapY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLapY.DefaultNumericValue = 2.0R
        Me.txtLapY.DialogDescription = "Ordner wählen"
        Me.txtLapY.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLapY.DialogTag = ""
        Me.txtLapY.DialogTitle = "Datei wählen"
        Me.txtLapY.ErrorTag = ""
        Me.txtLapY.ErrorText = "Ungültiger Wert!"
        Me.txtLapY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLapY.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtLapY.InvalidChar = ""
        Me.txtLapY.InvalidCharTag = ""
        Me.txtLapY.Location = New System.Drawing.Point(104, 80)
        Me.txtLapY.MaxLength = 0
        Me.txtLapY.MaxValue = New Long?()
        Me.txtLapY.MinValue = New Long?()
        Me.txtLapY.Name = "txtLapY"
        Me.txtLapY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLapY.ShowButton = False
        Me.txtLapY.ShowDialog = True
        Me.txtLapY.Size = New System.Drawing.Size(50, 20)
        Me.txtLapY.TabIndex = 153
        Me.txtLapY.Tag = "1707"
        Me.txtLapY.Text = "0"
        Me.txtLapY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLapY.TotalWidth = 153
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(138, 25)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(86, 17)
        Me.RadioButton2.TabIndex = 154
        Me.RadioButton2.Tag = "1703"
        Me.RadioButton2.Text = "Überlappung"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'txtLapX
        '
        Me.txtLapX.AcceptsReturn = True
        Me.txtLapX.AllowedBlank = False
        Me.txtLapX.AllowedNull = True
        Me.txtLapX.AutoTextAlign = False
        Me.txtLapX.BackColor = System.Drawing.SystemColors.Window
        Me.txtLapX.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLapX.ButtonDistanceLeft = 3
        Me.txtLapX.ButtonDistanceTop = -3
        Me.txtLapX.ButtonHeight = 26
        Me.txtLapX.ButtonTag = ""
        Me.txtLapX.ButtonText = "Durchsuchen ..."
        Me.txtLapX.ButtonToolTipText = ""
        Me.txtLapX.ButtonWidth = 100
        Me.txtLapX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLapX.DefaultNumericValue = 5.0R
        Me.txtLapX.DialogDescription = "Ordner wählen"
        Me.txtLapX.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLapX.DialogTag = ""
        Me.txtLapX.DialogTitle = "Datei wählen"
        Me.txtLapX.ErrorTag = ""
        Me.txtLapX.ErrorText = "Ungültiger Wert!"
        Me.txtLapX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLapX.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtLapX.InvalidChar = ""
        Me.txtLapX.InvalidCharTag = ""
        Me.txtLapX.Location = New System.Drawing.Point(104, 104)
        Me.txtLapX.MaxLength = 0
        Me.txtLapX.MaxValue = New Long?()
        Me.txtLapX.MinValue = New Long?()
        Me.txtLapX.Name = "txtLapX"
        Me.txtLapX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLapX.ShowButton = False
        Me.txtLapX.ShowDialog = True
        Me.txtLapX.Size = New System.Drawing.Size(50, 20)
        Me.txtLapX.TabIndex = 152
        Me.txtLapX.Tag = "1708"
        Me.txtLapX.Text = "0"
        Me.txtLapX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLapX.TotalWidth = 153
        '
        'picNoLap
        '
        Me.picNoLap.Image = CType(resources.GetObject("picNoLap.Image"), System.Drawing.Image)
        Me.picNoLap.Location = New System.Drawing.Point(26, 56)
        Me.picNoLap.Name = "picNoLap"
        Me.picNoLap.Size = New System.Drawing.Size(173, 123)
        Me.picNoLap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picNoLap.TabIndex = 151
        Me.picNoLap.TabStop = False
        '
        'picLap
        '
        Me.picLap.Image = CType(resources.GetObject("picLap.Image"), System.Drawing.Image)
        Me.picLap.Location = New System.Drawing.Point(26, 56)
        Me.picLap.Name = "picLap"
        Me.picLap.Size = New System.Drawing.Size(173, 123)
        Me.picLap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLap.TabIndex = 151
        Me.picLap.TabStop = False
        Me.picLap.Visible = False
        '
        'optNoLap
        '
        Me.optNoLap.AutoSize = True
        Me.optNoLap.Checked = True
        Me.optNoLap.Location = New System.Drawing.Point(16, 25)
        Me.optNoLap.Name = "optNoLap"
        Me.optNoLap.Size = New System.Drawing.Size(116, 17)
        Me.optNoLap.TabIndex = 154
        Me.optNoLap.TabStop = True
        Me.optNoLap.Tag = "1702"
        Me.optNoLap.Text = "Keine Überlappung"
        Me.optNoLap.UseVisualStyleBackColor = True
        '
        'cmdHilfe
        '
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(266, 183)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(86, 25)
        Me.cmdHilfe.TabIndex = 150
        Me.cmdHilfe.Tag = "1706"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(266, 17)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(86, 25)
        Me.cmdOK.TabIndex = 148
        Me.cmdOK.Tag = "1704"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(266, 48)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(86, 25)
        Me.cmdAbbruch.TabIndex = 149
        Me.cmdAbbruch.Tag = "1705"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'frmMapLaps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 219)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.fraParam)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMapLaps"
        Me.Tag = "1700"
        Me.Text = "Optionen Kartenbezeichnungen"
        Me.fraParam.ResumeLayout(False)
        Me.fraParam.PerformLayout()
        CType(Me.picNoLap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraParam As System.Windows.Forms.GroupBox
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Friend WithEvents picNoLap As System.Windows.Forms.PictureBox
    Friend WithEvents picLap As System.Windows.Forms.PictureBox
    Public WithEvents txtLapX As Controls.ExtendedTextBox
    Public WithEvents txtLapY As Controls.ExtendedTextBox
    Friend WithEvents optNoLap As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
End Class
