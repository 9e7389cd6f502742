<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegendenPosition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenPosition))
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdInsert = New System.Windows.Forms.Button()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.errProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cboDisplayType = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblContext = New System.Windows.Forms.Label()
        Me.chkMText = New System.Windows.Forms.CheckBox()
        Me.cboAlignment = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblAlignment = New System.Windows.Forms.Label()
        Me.txtHeight = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.txtWidth = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblTxtPos = New System.Windows.Forms.Label()
        Me.lblBlockPos = New System.Windows.Forms.Label()
        Me.cboLinetype = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblLinetype = New System.Windows.Forms.Label()
        Me.lblLineWidth = New System.Windows.Forms.Label()
        Me.txtLineWidth = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblLayer = New System.Windows.Forms.Label()
        Me.cboStyle = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblStyle = New System.Windows.Forms.Label()
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(317, 43)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(86, 25)
        Me.cmdAbbruch.TabIndex = 41
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdInsert
        '
        Me.cmdInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInsert.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInsert.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInsert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.Location = New System.Drawing.Point(317, 12)
        Me.cmdInsert.Name = "cmdInsert"
        Me.cmdInsert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInsert.Size = New System.Drawing.Size(86, 25)
        Me.cmdInsert.TabIndex = 39
        Me.cmdInsert.Tag = "401"
        Me.cmdInsert.Text = "Einfügen"
        Me.cmdInsert.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(317, 76)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(86, 25)
        Me.cmdHilfe.TabIndex = 38
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'errProv
        '
        Me.errProv.ContainerControl = Me
        '
        'cboDisplayType
        '
        Me.cboDisplayType.AllowedBlank = True
        Me.cboDisplayType.AllowedNull = True
        Me.cboDisplayType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDisplayType.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboDisplayType.ButtonDistanceLeft = 3
        Me.cboDisplayType.ButtonDistanceTop = -3
        Me.cboDisplayType.ButtonHeight = 26
        Me.cboDisplayType.ButtonTag = ""
        Me.cboDisplayType.ButtonText = "Durchsuchen ..."
        Me.cboDisplayType.ButtonToolTipText = ""
        Me.cboDisplayType.ButtonWidth = 100
        Me.cboDisplayType.DataSourceTag = ""
        Me.cboDisplayType.DeleteKeyText = ""
        Me.cboDisplayType.DeleteKeyValue = New Global.System.Nullable(Of Integer)()
        Me.cboDisplayType.DeleteTextValue = False
        Me.cboDisplayType.DialogDescription = "Ordner wählen"
        Me.cboDisplayType.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboDisplayType.DialogTag = ""
        Me.cboDisplayType.DialogTitle = "Datei wählen"
        Me.cboDisplayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDisplayType.FormattingEnabled = True
        Me.cboDisplayType.GenerateKeys = True
        Me.cboDisplayType.InputType = Global.Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboDisplayType.InvalidChar = ""
        Me.cboDisplayType.InvalidCharTag = ""
        Me.cboDisplayType.Location = New System.Drawing.Point(17, 28)
        Me.cboDisplayType.MaxValue = New Global.System.Nullable(Of Long)()
        Me.cboDisplayType.MinValue = New Global.System.Nullable(Of Long)()
        Me.cboDisplayType.Name = "cboDisplayType"
        Me.cboDisplayType.ShowButton = False
        Me.cboDisplayType.ShowDialog = True
        Me.cboDisplayType.Size = New System.Drawing.Size(285, 21)
        Me.cboDisplayType.TabIndex = 45
        Me.cboDisplayType.TotalWidth = 388
        '
        'lblContext
        '
        Me.lblContext.Location = New System.Drawing.Point(14, 11)
        Me.lblContext.Name = "lblContext"
        Me.lblContext.Size = New System.Drawing.Size(200, 14)
        Me.lblContext.TabIndex = 50
        Me.lblContext.Tag = ""
        Me.lblContext.Text = "Legenden-Elemente:"
        '
        'chkMText
        '
        Me.chkMText.Location = New System.Drawing.Point(182, 206)
        Me.chkMText.Name = "chkMText"
        Me.chkMText.Size = New System.Drawing.Size(120, 21)
        Me.chkMText.TabIndex = 51
        Me.chkMText.Text = "Mehrzeiliger Text"
        Me.chkMText.UseVisualStyleBackColor = True
        Me.chkMText.Visible = False
        '
        'cboAlignment
        '
        Me.cboAlignment.AllowedBlank = True
        Me.cboAlignment.AllowedNull = True
        Me.cboAlignment.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboAlignment.ButtonDistanceLeft = 3
        Me.cboAlignment.ButtonDistanceTop = -3
        Me.cboAlignment.ButtonHeight = 26
        Me.cboAlignment.ButtonTag = ""
        Me.cboAlignment.ButtonText = "Durchsuchen ..."
        Me.cboAlignment.ButtonToolTipText = ""
        Me.cboAlignment.ButtonWidth = 100
        Me.cboAlignment.DataSourceTag = ""
        Me.cboAlignment.DeleteKeyText = ""
        Me.cboAlignment.DeleteKeyValue = New Global.System.Nullable(Of Integer)()
        Me.cboAlignment.DeleteTextValue = False
        Me.cboAlignment.DialogDescription = "Ordner wählen"
        Me.cboAlignment.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboAlignment.DialogTag = ""
        Me.cboAlignment.DialogTitle = "Datei wählen"
        Me.cboAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignment.FormattingEnabled = True
        Me.cboAlignment.GenerateKeys = True
        Me.cboAlignment.InputType = Global.Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboAlignment.InvalidChar = ""
        Me.cboAlignment.InvalidCharTag = ""
        Me.cboAlignment.Location = New System.Drawing.Point(17, 308)
        Me.cboAlignment.MaxValue = New Global.System.Nullable(Of Long)()
        Me.cboAlignment.MinValue = New Global.System.Nullable(Of Long)()
        Me.cboAlignment.Name = "cboAlignment"
        Me.cboAlignment.ShowButton = False
        Me.cboAlignment.ShowDialog = True
        Me.cboAlignment.Size = New System.Drawing.Size(173, 21)
        Me.cboAlignment.TabIndex = 45
        Me.cboAlignment.TotalWidth = 276
        Me.cboAlignment.Visible = False
        '
        'lblAlignment
        '
        Me.lblAlignment.Location = New System.Drawing.Point(15, 291)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.Size = New System.Drawing.Size(150, 14)
        Me.lblAlignment.TabIndex = 50
        Me.lblAlignment.Tag = ""
        Me.lblAlignment.Text = "Position Einfügepunkt:"
        Me.lblAlignment.Visible = False
        '
        'txtHeight
        '
        Me.txtHeight.AllowedBlank = False
        Me.txtHeight.AllowedNull = False
        Me.txtHeight.AutoTextAlign = False
        Me.txtHeight.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtHeight.ButtonDistanceLeft = 3
        Me.txtHeight.ButtonDistanceTop = -3
        Me.txtHeight.ButtonHeight = 26
        Me.txtHeight.ButtonTag = ""
        Me.txtHeight.ButtonText = "Durchsuchen ..."
        Me.txtHeight.ButtonToolTipText = ""
        Me.txtHeight.ButtonWidth = 100
        Me.txtHeight.DefaultNumericValue = CDbl(0)
        Me.txtHeight.DialogDescription = "Ordner wählen"
        Me.txtHeight.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtHeight.DialogTag = ""
        Me.txtHeight.DialogTitle = "Datei wählen"
        Me.txtHeight.ErrorHandlerTag = "300"
        Me.txtHeight.ErrorTag = ""
        Me.txtHeight.ErrorText = "Ungültiger Wert!"
        Me.txtHeight.InputType = Global.Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtHeight.InvalidChar = ""
        Me.txtHeight.InvalidCharTag = ""
        Me.txtHeight.Location = New System.Drawing.Point(17, 206)
        Me.txtHeight.MaxValue = New Global.System.Nullable(Of Long)()
        Me.txtHeight.MinValue = New Global.System.Nullable(Of Long)(CType(0, Long))
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.ShowButton = False
        Me.txtHeight.ShowDialog = True
        Me.txtHeight.Size = New System.Drawing.Size(67, 20)
        Me.txtHeight.TabIndex = 52
        Me.txtHeight.Text = "3"
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHeight.TotalWidth = 170
        Me.txtHeight.Visible = False
        '
        'lblHeight
        '
        Me.lblHeight.Location = New System.Drawing.Point(15, 189)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(69, 14)
        Me.lblHeight.TabIndex = 50
        Me.lblHeight.Tag = ""
        Me.lblHeight.Text = "Höhe:"
        Me.lblHeight.Visible = False
        '
        'lblWidth
        '
        Me.lblWidth.Location = New System.Drawing.Point(91, 189)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(99, 14)
        Me.lblWidth.TabIndex = 50
        Me.lblWidth.Tag = ""
        Me.lblWidth.Text = "Breite:"
        Me.lblWidth.Visible = False
        '
        'txtWidth
        '
        Me.txtWidth.AllowedBlank = False
        Me.txtWidth.AllowedNull = False
        Me.txtWidth.AutoTextAlign = False
        Me.txtWidth.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtWidth.ButtonDistanceLeft = 3
        Me.txtWidth.ButtonDistanceTop = -3
        Me.txtWidth.ButtonHeight = 26
        Me.txtWidth.ButtonTag = ""
        Me.txtWidth.ButtonText = "Durchsuchen ..."
        Me.txtWidth.ButtonToolTipText = ""
        Me.txtWidth.ButtonWidth = 100
        Me.txtWidth.DefaultNumericValue = CDbl(0)
        Me.txtWidth.DialogDescription = "Ordner wählen"
        Me.txtWidth.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtWidth.DialogTag = ""
        Me.txtWidth.DialogTitle = "Datei wählen"
        Me.txtWidth.ErrorHandlerTag = "300"
        Me.txtWidth.ErrorTag = ""
        Me.txtWidth.ErrorText = "Ungültiger Wert!"
        Me.txtWidth.InputType = Global.Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtWidth.InvalidChar = ""
        Me.txtWidth.InvalidCharTag = ""
        Me.txtWidth.Location = New System.Drawing.Point(94, 206)
        Me.txtWidth.MaxValue = New Global.System.Nullable(Of Long)()
        Me.txtWidth.MinValue = New Global.System.Nullable(Of Long)(CType(0, Long))
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.ShowButton = False
        Me.txtWidth.ShowDialog = True
        Me.txtWidth.Size = New System.Drawing.Size(67, 20)
        Me.txtWidth.TabIndex = 52
        Me.txtWidth.Text = "50"
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtWidth.TotalWidth = 170
        Me.txtWidth.Visible = False
        '
        'lblTxtPos
        '
        Me.lblTxtPos.Location = New System.Drawing.Point(15, 273)
        Me.lblTxtPos.Name = "lblTxtPos"
        Me.lblTxtPos.Size = New System.Drawing.Size(146, 14)
        Me.lblTxtPos.TabIndex = 50
        Me.lblTxtPos.Tag = ""
        Me.lblTxtPos.Text = "Ausrichtung:"
        Me.lblTxtPos.Visible = False
        '
        'lblBlockPos
        '
        Me.lblBlockPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBlockPos.Location = New System.Drawing.Point(333, 107)
        Me.lblBlockPos.Name = "lblBlockPos"
        Me.lblBlockPos.Size = New System.Drawing.Size(73, 18)
        Me.lblBlockPos.TabIndex = 50
        Me.lblBlockPos.Tag = ""
        Me.lblBlockPos.Text = "Position Einfügepunkt:"
        Me.lblBlockPos.Visible = False
        '
        'cboLinetype
        '
        Me.cboLinetype.AllowedBlank = True
        Me.cboLinetype.AllowedNull = True
        Me.cboLinetype.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLinetype.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLinetype.ButtonDistanceLeft = 3
        Me.cboLinetype.ButtonDistanceTop = -3
        Me.cboLinetype.ButtonHeight = 26
        Me.cboLinetype.ButtonTag = ""
        Me.cboLinetype.ButtonText = "Durchsuchen ..."
        Me.cboLinetype.ButtonToolTipText = ""
        Me.cboLinetype.ButtonWidth = 100
        Me.cboLinetype.DataSourceTag = ""
        Me.cboLinetype.DeleteKeyText = ""
        Me.cboLinetype.DeleteKeyValue = New Global.System.Nullable(Of Integer)()
        Me.cboLinetype.DeleteTextValue = False
        Me.cboLinetype.DialogDescription = "Ordner wählen"
        Me.cboLinetype.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLinetype.DialogTag = ""
        Me.cboLinetype.DialogTitle = "Datei wählen"
        Me.cboLinetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLinetype.FormattingEnabled = True
        Me.cboLinetype.GenerateKeys = True
        Me.cboLinetype.InputType = Global.Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboLinetype.InvalidChar = ""
        Me.cboLinetype.InvalidCharTag = ""
        Me.cboLinetype.Location = New System.Drawing.Point(17, 159)
        Me.cboLinetype.MaxValue = New Global.System.Nullable(Of Long)()
        Me.cboLinetype.MinValue = New Global.System.Nullable(Of Long)()
        Me.cboLinetype.Name = "cboLinetype"
        Me.cboLinetype.ShowButton = False
        Me.cboLinetype.ShowDialog = True
        Me.cboLinetype.Size = New System.Drawing.Size(285, 21)
        Me.cboLinetype.Sorted = True
        Me.cboLinetype.TabIndex = 53
        Me.cboLinetype.TotalWidth = 388
        '
        'lblLinetype
        '
        Me.lblLinetype.Location = New System.Drawing.Point(15, 142)
        Me.lblLinetype.Name = "lblLinetype"
        Me.lblLinetype.Size = New System.Drawing.Size(120, 14)
        Me.lblLinetype.TabIndex = 54
        Me.lblLinetype.Tag = "2554"
        Me.lblLinetype.Text = "Linientyp:"
        '
        'lblLineWidth
        '
        Me.lblLineWidth.Location = New System.Drawing.Point(15, 232)
        Me.lblLineWidth.Name = "lblLineWidth"
        Me.lblLineWidth.Size = New System.Drawing.Size(99, 14)
        Me.lblLineWidth.TabIndex = 50
        Me.lblLineWidth.Tag = ""
        Me.lblLineWidth.Text = "Linienbreite:"
        '
        'txtLineWidth
        '
        Me.txtLineWidth.AllowedBlank = False
        Me.txtLineWidth.AllowedNull = True
        Me.txtLineWidth.AutoTextAlign = False
        Me.txtLineWidth.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLineWidth.ButtonDistanceLeft = 3
        Me.txtLineWidth.ButtonDistanceTop = -3
        Me.txtLineWidth.ButtonHeight = 26
        Me.txtLineWidth.ButtonTag = ""
        Me.txtLineWidth.ButtonText = "Durchsuchen ..."
        Me.txtLineWidth.ButtonToolTipText = ""
        Me.txtLineWidth.ButtonWidth = 100
        Me.txtLineWidth.DefaultNumericValue = CDbl(0)
        Me.txtLineWidth.DialogDescription = "Ordner wählen"
        Me.txtLineWidth.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLineWidth.DialogTag = ""
        Me.txtLineWidth.DialogTitle = "Datei wählen"
        Me.txtLineWidth.ErrorHandlerTag = "300"
        Me.txtLineWidth.ErrorTag = ""
        Me.txtLineWidth.ErrorText = "Ungültiger Wert!"
        Me.txtLineWidth.InputType = Global.Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtLineWidth.InvalidChar = ""
        Me.txtLineWidth.InvalidCharTag = ""
        Me.txtLineWidth.Location = New System.Drawing.Point(17, 249)
        Me.txtLineWidth.MaxValue = New Global.System.Nullable(Of Long)()
        Me.txtLineWidth.MinValue = New Global.System.Nullable(Of Long)(CType(0, Long))
        Me.txtLineWidth.Name = "txtLineWidth"
        Me.txtLineWidth.ShowButton = False
        Me.txtLineWidth.ShowDialog = True
        Me.txtLineWidth.Size = New System.Drawing.Size(67, 20)
        Me.txtLineWidth.TabIndex = 52
        Me.txtLineWidth.Text = "0"
        Me.txtLineWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLineWidth.TotalWidth = 170
        '
        'cboLayer
        '
        Me.cboLayer.AllowedBlank = False
        Me.cboLayer.AllowedNull = True
        Me.cboLayer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLayer.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLayer.ButtonDistanceLeft = 3
        Me.cboLayer.ButtonDistanceTop = -3
        Me.cboLayer.ButtonHeight = 26
        Me.cboLayer.ButtonTag = ""
        Me.cboLayer.ButtonText = "Durchsuchen ..."
        Me.cboLayer.ButtonToolTipText = ""
        Me.cboLayer.ButtonWidth = 100
        Me.cboLayer.DataSourceTag = ""
        Me.cboLayer.DeleteKeyText = ""
        Me.cboLayer.DeleteKeyValue = New Global.System.Nullable(Of Integer)()
        Me.cboLayer.DeleteTextValue = False
        Me.cboLayer.DialogDescription = "Ordner wählen"
        Me.cboLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLayer.DialogTag = ""
        Me.cboLayer.DialogTitle = "Datei wählen"
        Me.cboLayer.FormattingEnabled = True
        Me.cboLayer.GenerateKeys = True
        Me.cboLayer.InputType = Global.Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboLayer.InvalidChar = ""
        Me.cboLayer.InvalidCharTag = ""
        Me.cboLayer.Location = New System.Drawing.Point(17, 72)
        Me.cboLayer.MaxValue = New Global.System.Nullable(Of Long)()
        Me.cboLayer.MinValue = New Global.System.Nullable(Of Long)()
        Me.cboLayer.Name = "cboLayer"
        Me.cboLayer.ShowButton = False
        Me.cboLayer.ShowDialog = True
        Me.cboLayer.Size = New System.Drawing.Size(285, 21)
        Me.cboLayer.TabIndex = 55
        Me.cboLayer.TotalWidth = 388
        '
        'lblLayer
        '
        Me.lblLayer.Location = New System.Drawing.Point(15, 55)
        Me.lblLayer.Name = "lblLayer"
        Me.lblLayer.Size = New System.Drawing.Size(69, 14)
        Me.lblLayer.TabIndex = 56
        Me.lblLayer.Tag = "2552"
        Me.lblLayer.Text = "Layer:"
        '
        'cboStyle
        '
        Me.cboStyle.AllowedBlank = False
        Me.cboStyle.AllowedNull = True
        Me.cboStyle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStyle.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboStyle.ButtonDistanceLeft = 3
        Me.cboStyle.ButtonDistanceTop = -3
        Me.cboStyle.ButtonHeight = 26
        Me.cboStyle.ButtonTag = ""
        Me.cboStyle.ButtonText = "Durchsuchen ..."
        Me.cboStyle.ButtonToolTipText = ""
        Me.cboStyle.ButtonWidth = 100
        Me.cboStyle.DataSourceTag = ""
        Me.cboStyle.DeleteKeyText = ""
        Me.cboStyle.DeleteKeyValue = New Global.System.Nullable(Of Integer)()
        Me.cboStyle.DeleteTextValue = False
        Me.cboStyle.DialogDescription = "Ordner wählen"
        Me.cboStyle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboStyle.DialogTag = ""
        Me.cboStyle.DialogTitle = "Datei wählen"
        Me.cboStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStyle.FormattingEnabled = True
        Me.cboStyle.GenerateKeys = True
        Me.cboStyle.InputType = Global.Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboStyle.InvalidChar = ""
        Me.cboStyle.InvalidCharTag = ""
        Me.cboStyle.Location = New System.Drawing.Point(17, 115)
        Me.cboStyle.MaxValue = New Global.System.Nullable(Of Long)()
        Me.cboStyle.MinValue = New Global.System.Nullable(Of Long)()
        Me.cboStyle.Name = "cboStyle"
        Me.cboStyle.ShowButton = False
        Me.cboStyle.ShowDialog = True
        Me.cboStyle.Size = New System.Drawing.Size(285, 21)
        Me.cboStyle.Sorted = True
        Me.cboStyle.TabIndex = 57
        Me.cboStyle.TotalWidth = 388
        Me.cboStyle.Visible = False
        '
        'lblStyle
        '
        Me.lblStyle.Location = New System.Drawing.Point(15, 99)
        Me.lblStyle.Name = "lblStyle"
        Me.lblStyle.Size = New System.Drawing.Size(120, 14)
        Me.lblStyle.TabIndex = 58
        Me.lblStyle.Tag = "2559"
        Me.lblStyle.Text = "Textstil:"
        Me.lblStyle.Visible = False
        '
        'frmLegendenPosition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 361)
        Me.Controls.Add(Me.cboStyle)
        Me.Controls.Add(Me.lblStyle)
        Me.Controls.Add(Me.cboLayer)
        Me.Controls.Add(Me.lblLayer)
        Me.Controls.Add(Me.cboLinetype)
        Me.Controls.Add(Me.lblLinetype)
        Me.Controls.Add(Me.txtLineWidth)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.lblLineWidth)
        Me.Controls.Add(Me.lblWidth)
        Me.Controls.Add(Me.txtHeight)
        Me.Controls.Add(Me.lblHeight)
        Me.Controls.Add(Me.lblBlockPos)
        Me.Controls.Add(Me.lblTxtPos)
        Me.Controls.Add(Me.lblAlignment)
        Me.Controls.Add(Me.lblContext)
        Me.Controls.Add(Me.cboAlignment)
        Me.Controls.Add(Me.cboDisplayType)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdInsert)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.chkMText)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(775, 400)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(390, 300)
        Me.Name = "frmLegendenPosition"
        Me.Text = "Layout der Legendenelemente"
        CType(Me.errProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdInsert As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Friend WithEvents errProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cboDisplayType As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblContext As System.Windows.Forms.Label
    Friend WithEvents chkMText As System.Windows.Forms.CheckBox
    Friend WithEvents lblAlignment As System.Windows.Forms.Label
    Friend WithEvents cboAlignment As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents txtHeight As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents txtWidth As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents lblBlockPos As System.Windows.Forms.Label
    Friend WithEvents lblTxtPos As System.Windows.Forms.Label
    Friend WithEvents cboLinetype As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblLinetype As System.Windows.Forms.Label
    Friend WithEvents txtLineWidth As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lblLineWidth As System.Windows.Forms.Label
    Friend WithEvents cboLayer As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblLayer As System.Windows.Forms.Label
    Friend WithEvents cboStyle As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblStyle As System.Windows.Forms.Label
End Class
