<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddAttribute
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddAttribute))
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.grpAttProperties = New System.Windows.Forms.GroupBox()
        Me.lblHoehe = New System.Windows.Forms.Label()
        Me.lblAlignment = New System.Windows.Forms.Label()
        Me.lblAngle = New System.Windows.Forms.Label()
        Me.lblAttribute = New System.Windows.Forms.Label()
        Me.lblAttribName = New System.Windows.Forms.Label()
        Me.grpXProperties = New System.Windows.Forms.GroupBox()
        Me.lblRound = New System.Windows.Forms.Label()
        Me.lblStartPos = New System.Windows.Forms.Label()
        Me.lblGetPoint = New System.Windows.Forms.Label()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFind = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lstAttributes = New Belnotor.Applications.Controls.ExtendedListView()
        Me.colAttributes = New System.Windows.Forms.ColumnHeader()
        Me.colAttKey = New System.Windows.Forms.ColumnHeader()
        Me.txtRound = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtStartPosition = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtAttKey = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtAttribute = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboAlignment = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtHoehe = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboAngle = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.grpAttProperties.SuspendLayout()
        Me.grpXProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(500, 41)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(91, 25)
        Me.cmdAbbruch.TabIndex = 34
        Me.cmdAbbruch.Tag = "6705"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Enabled = False
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(500, 10)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(91, 25)
        Me.cmdOK.TabIndex = 33
        Me.cmdOK.Tag = "6756"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(500, 72)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(91, 25)
        Me.cmdHilfe.TabIndex = 35
        Me.cmdHilfe.Tag = "6703"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'grpAttProperties
        '
        Me.grpAttProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAttProperties.Controls.Add(Me.cboAlignment)
        Me.grpAttProperties.Controls.Add(Me.txtHoehe)
        Me.grpAttProperties.Controls.Add(Me.lblHoehe)
        Me.grpAttProperties.Controls.Add(Me.cboAngle)
        Me.grpAttProperties.Controls.Add(Me.lblAlignment)
        Me.grpAttProperties.Controls.Add(Me.lblAngle)
        Me.grpAttProperties.Location = New System.Drawing.Point(12, 237)
        Me.grpAttProperties.Name = "grpAttProperties"
        Me.grpAttProperties.Size = New System.Drawing.Size(469, 57)
        Me.grpAttProperties.TabIndex = 43
        Me.grpAttProperties.TabStop = False
        Me.grpAttProperties.Tag = "6740"
        Me.grpAttProperties.Text = "Eigenschaften"
        '
        'lblHoehe
        '
        Me.lblHoehe.BackColor = System.Drawing.SystemColors.Control
        Me.lblHoehe.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHoehe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHoehe.Location = New System.Drawing.Point(20, 25)
        Me.lblHoehe.Name = "lblHoehe"
        Me.lblHoehe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHoehe.Size = New System.Drawing.Size(62, 18)
        Me.lblHoehe.TabIndex = 46
        Me.lblHoehe.Tag = "6728"
        Me.lblHoehe.Text = "Texthöhe:"
        Me.lblHoehe.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAlignment
        '
        Me.lblAlignment.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlignment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlignment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlignment.Location = New System.Drawing.Point(255, 25)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlignment.Size = New System.Drawing.Size(75, 18)
        Me.lblAlignment.TabIndex = 44
        Me.lblAlignment.Tag = "6738"
        Me.lblAlignment.Text = "Ausrichtung:"
        Me.lblAlignment.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAngle
        '
        Me.lblAngle.BackColor = System.Drawing.SystemColors.Control
        Me.lblAngle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAngle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAngle.Location = New System.Drawing.Point(136, 25)
        Me.lblAngle.Name = "lblAngle"
        Me.lblAngle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAngle.Size = New System.Drawing.Size(60, 18)
        Me.lblAngle.TabIndex = 45
        Me.lblAngle.Tag = "6733"
        Me.lblAngle.Text = "Drehung:"
        Me.lblAngle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAttribute
        '
        Me.lblAttribute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAttribute.BackColor = System.Drawing.SystemColors.Control
        Me.lblAttribute.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAttribute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAttribute.Location = New System.Drawing.Point(21, 183)
        Me.lblAttribute.Name = "lblAttribute"
        Me.lblAttribute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAttribute.Size = New System.Drawing.Size(73, 18)
        Me.lblAttribute.TabIndex = 35
        Me.lblAttribute.Tag = "6751"
        Me.lblAttribute.Text = "Bezeichnung:"
        Me.lblAttribute.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAttribName
        '
        Me.lblAttribName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAttribName.BackColor = System.Drawing.SystemColors.Control
        Me.lblAttribName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAttribName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAttribName.Location = New System.Drawing.Point(0, 210)
        Me.lblAttribName.Name = "lblAttribName"
        Me.lblAttribName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAttribName.Size = New System.Drawing.Size(94, 18)
        Me.lblAttribName.TabIndex = 35
        Me.lblAttribName.Tag = "6752"
        Me.lblAttribName.Text = "Eingabeaufford.:"
        Me.lblAttribName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpXProperties
        '
        Me.grpXProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpXProperties.Controls.Add(Me.txtRound)
        Me.grpXProperties.Controls.Add(Me.txtStartPosition)
        Me.grpXProperties.Controls.Add(Me.lblRound)
        Me.grpXProperties.Controls.Add(Me.lblStartPos)
        Me.grpXProperties.Enabled = False
        Me.grpXProperties.Location = New System.Drawing.Point(13, 303)
        Me.grpXProperties.Name = "grpXProperties"
        Me.grpXProperties.Size = New System.Drawing.Size(469, 57)
        Me.grpXProperties.TabIndex = 44
        Me.grpXProperties.TabStop = False
        Me.grpXProperties.Tag = "6757"
        Me.grpXProperties.Text = "Formatierung"
        '
        'lblRound
        '
        Me.lblRound.BackColor = System.Drawing.SystemColors.Control
        Me.lblRound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRound.Location = New System.Drawing.Point(287, 25)
        Me.lblRound.Name = "lblRound"
        Me.lblRound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRound.Size = New System.Drawing.Size(103, 21)
        Me.lblRound.TabIndex = 8
        Me.lblRound.Tag = "6762"
        Me.lblRound.Text = "Nachkommastellen:"
        Me.lblRound.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStartPos
        '
        Me.lblStartPos.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartPos.Location = New System.Drawing.Point(10, 25)
        Me.lblStartPos.Name = "lblStartPos"
        Me.lblStartPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartPos.Size = New System.Drawing.Size(185, 21)
        Me.lblStartPos.TabIndex = 8
        Me.lblStartPos.Tag = "6760"
        Me.lblStartPos.Text = "Startposition der ganzahl. Ordinate:"
        Me.lblStartPos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblGetPoint
        '
        Me.lblGetPoint.AutoSize = True
        Me.lblGetPoint.ForeColor = System.Drawing.Color.Maroon
        Me.lblGetPoint.Location = New System.Drawing.Point(22, 73)
        Me.lblGetPoint.Name = "lblGetPoint"
        Me.lblGetPoint.Size = New System.Drawing.Size(72, 13)
        Me.lblGetPoint.TabIndex = 45
        Me.lblGetPoint.Tag = "6736"
        Me.lblGetPoint.Text = "Punkt wählen"
        Me.lblGetPoint.Visible = False
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "Set")
        Me.imgList.Images.SetKeyName(1, "Update")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(21, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 18)
        Me.Label1.TabIndex = 35
        Me.Label1.Tag = "6771"
        Me.Label1.Text = "Auswahl:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.Location = New System.Drawing.Point(456, 145)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(25, 25)
        Me.cmdFind.TabIndex = 204
        Me.cmdFind.Tag = "5171"
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(51, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 202
        Me.Label2.Tag = "5170"
        Me.Label2.Text = "Suche:"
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
        Me.txtFind.Location = New System.Drawing.Point(98, 147)
        Me.txtFind.MaxValue = Nothing
        Me.txtFind.MinValue = Nothing
        Me.txtFind.Name = "txtFind"
        Me.txtFind.ShowButton = False
        Me.txtFind.ShowDialog = True
        Me.txtFind.Size = New System.Drawing.Size(357, 20)
        Me.txtFind.TabIndex = 203
        Me.txtFind.TotalWidth = 460
        '
        'lstAttributes
        '
        Me.lstAttributes.AllowColumnReorder = True
        Me.lstAttributes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAttributes.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstAttributes.ColorLight = System.Drawing.SystemColors.Window
        Me.lstAttributes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colAttributes, Me.colAttKey})
        Me.lstAttributes.CorrectionLength = 0
        Me.lstAttributes.CorrectionX = 0
        Me.lstAttributes.CorrectionY = 0
        Me.lstAttributes.FullRowSelect = True
        Me.lstAttributes.HideSelection = False
        Me.lstAttributes.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Right
        Me.lstAttributes.LabelEdit = True
        Me.lstAttributes.Location = New System.Drawing.Point(98, 12)
        Me.lstAttributes.MultiSelect = False
        Me.lstAttributes.Name = "lstAttributes"
        Me.lstAttributes.Size = New System.Drawing.Size(383, 131)
        Me.lstAttributes.SmallImageList = Me.imgList
        Me.lstAttributes.TabIndex = 46
        Me.lstAttributes.UniqueItemText = False
        Me.lstAttributes.UseCompatibleStateImageBehavior = False
        Me.lstAttributes.View = System.Windows.Forms.View.Details
        '
        'colAttributes
        '
        Me.colAttributes.Tag = "6770"
        Me.colAttributes.Width = 239
        '
        'colAttKey
        '
        Me.colAttKey.Tag = "6772"
        Me.colAttKey.Width = 101
        '
        'txtRound
        '
        Me.txtRound.AcceptsReturn = True
        Me.txtRound.AllowedBlank = False
        Me.txtRound.AllowedNull = True
        Me.txtRound.AutoTextAlign = False
        Me.txtRound.BackColor = System.Drawing.SystemColors.Window
        Me.txtRound.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRound.ButtonDistanceLeft = 3
        Me.txtRound.ButtonDistanceTop = -3
        Me.txtRound.ButtonHeight = 26
        Me.txtRound.ButtonTag = ""
        Me.txtRound.ButtonText = "Durchsuchen ..."
        Me.txtRound.ButtonToolTipText = ""
        Me.txtRound.ButtonWidth = 100
        Me.txtRound.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRound.DefaultNumericValue = 5.0R
        Me.txtRound.DialogDescription = "Ordner wählen"
        Me.txtRound.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRound.DialogTag = ""
        Me.txtRound.DialogTitle = "Datei wählen"
        Me.txtRound.ErrorTag = ""
        Me.txtRound.ErrorText = "Ungültiger Wert!"
        Me.txtRound.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRound.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtRound.InvalidChar = ""
        Me.txtRound.InvalidCharTag = ""
        Me.txtRound.Location = New System.Drawing.Point(396, 22)
        Me.txtRound.MaxLength = 0
        Me.txtRound.MaxValue = CType(99, Long)
        Me.txtRound.MinValue = CType(0, Long)
        Me.txtRound.Name = "txtRound"
        Me.txtRound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRound.ShowButton = False
        Me.txtRound.ShowDialog = True
        Me.txtRound.Size = New System.Drawing.Size(36, 20)
        Me.txtRound.TabIndex = 7
        Me.txtRound.Tag = "6763"
        Me.txtRound.Text = "0"
        Me.txtRound.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRound.TotalWidth = 139
        '
        'txtStartPosition
        '
        Me.txtStartPosition.AcceptsReturn = True
        Me.txtStartPosition.AllowedBlank = False
        Me.txtStartPosition.AllowedNull = False
        Me.txtStartPosition.AutoTextAlign = False
        Me.txtStartPosition.BackColor = System.Drawing.SystemColors.Window
        Me.txtStartPosition.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStartPosition.ButtonDistanceLeft = 3
        Me.txtStartPosition.ButtonDistanceTop = -3
        Me.txtStartPosition.ButtonHeight = 26
        Me.txtStartPosition.ButtonTag = ""
        Me.txtStartPosition.ButtonText = "Durchsuchen ..."
        Me.txtStartPosition.ButtonToolTipText = ""
        Me.txtStartPosition.ButtonWidth = 100
        Me.txtStartPosition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStartPosition.DefaultNumericValue = 5.0R
        Me.txtStartPosition.DialogDescription = "Ordner wählen"
        Me.txtStartPosition.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtStartPosition.DialogTag = ""
        Me.txtStartPosition.DialogTitle = "Datei wählen"
        Me.txtStartPosition.ErrorTag = ""
        Me.txtStartPosition.ErrorText = "Ungültiger Wert!"
        Me.txtStartPosition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartPosition.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtStartPosition.InvalidChar = ""
        Me.txtStartPosition.InvalidCharTag = ""
        Me.txtStartPosition.Location = New System.Drawing.Point(200, 22)
        Me.txtStartPosition.MaxLength = 0
        Me.txtStartPosition.MaxValue = CType(99, Long)
        Me.txtStartPosition.MinValue = CType(1, Long)
        Me.txtStartPosition.Name = "txtStartPosition"
        Me.txtStartPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStartPosition.ShowButton = False
        Me.txtStartPosition.ShowDialog = True
        Me.txtStartPosition.Size = New System.Drawing.Size(36, 20)
        Me.txtStartPosition.TabIndex = 7
        Me.txtStartPosition.Tag = "6761"
        Me.txtStartPosition.Text = "1"
        Me.txtStartPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtStartPosition.TotalWidth = 139
        '
        'txtAttKey
        '
        Me.txtAttKey.AllowedBlank = True
        Me.txtAttKey.AllowedNull = True
        Me.txtAttKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttKey.AutoTextAlign = True
        Me.txtAttKey.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAttKey.ButtonDistanceLeft = 3
        Me.txtAttKey.ButtonDistanceTop = -3
        Me.txtAttKey.ButtonHeight = 26
        Me.txtAttKey.ButtonTag = ""
        Me.txtAttKey.ButtonText = "Durchsuchen ..."
        Me.txtAttKey.ButtonToolTipText = ""
        Me.txtAttKey.ButtonWidth = 100
        Me.txtAttKey.DefaultNumericValue = 0R
        Me.txtAttKey.DialogDescription = "Ordner wählen"
        Me.txtAttKey.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtAttKey.DialogTag = ""
        Me.txtAttKey.DialogTitle = "Datei wählen"
        Me.txtAttKey.ErrorTag = ""
        Me.txtAttKey.ErrorText = "Ungültiger Wert!"
        Me.txtAttKey.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtAttKey.InvalidChar = ""
        Me.txtAttKey.InvalidCharTag = ""
        Me.txtAttKey.Location = New System.Drawing.Point(98, 180)
        Me.txtAttKey.MaxValue = Nothing
        Me.txtAttKey.MinValue = Nothing
        Me.txtAttKey.Name = "txtAttKey"
        Me.txtAttKey.ShowButton = False
        Me.txtAttKey.ShowDialog = True
        Me.txtAttKey.Size = New System.Drawing.Size(383, 20)
        Me.txtAttKey.TabIndex = 1
        Me.txtAttKey.Tag = "6753"
        Me.txtAttKey.TotalWidth = 486
        '
        'txtAttribute
        '
        Me.txtAttribute.AllowedBlank = True
        Me.txtAttribute.AllowedNull = True
        Me.txtAttribute.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttribute.AutoTextAlign = True
        Me.txtAttribute.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAttribute.ButtonDistanceLeft = 3
        Me.txtAttribute.ButtonDistanceTop = -3
        Me.txtAttribute.ButtonHeight = 26
        Me.txtAttribute.ButtonTag = ""
        Me.txtAttribute.ButtonText = "Durchsuchen ..."
        Me.txtAttribute.ButtonToolTipText = ""
        Me.txtAttribute.ButtonWidth = 100
        Me.txtAttribute.DefaultNumericValue = 0R
        Me.txtAttribute.DialogDescription = "Ordner wählen"
        Me.txtAttribute.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtAttribute.DialogTag = ""
        Me.txtAttribute.DialogTitle = "Datei wählen"
        Me.txtAttribute.ErrorTag = ""
        Me.txtAttribute.ErrorText = "Ungültiger Wert!"
        Me.txtAttribute.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtAttribute.InvalidChar = ""
        Me.txtAttribute.InvalidCharTag = ""
        Me.txtAttribute.Location = New System.Drawing.Point(98, 207)
        Me.txtAttribute.MaxValue = Nothing
        Me.txtAttribute.MinValue = Nothing
        Me.txtAttribute.Name = "txtAttribute"
        Me.txtAttribute.ShowButton = False
        Me.txtAttribute.ShowDialog = True
        Me.txtAttribute.Size = New System.Drawing.Size(383, 20)
        Me.txtAttribute.TabIndex = 1
        Me.txtAttribute.Tag = "6754"
        Me.txtAttribute.TotalWidth = 486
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
        Me.cboAlignment.DeleteKeyText = ""
        Me.cboAlignment.DeleteKeyValue = Nothing
        Me.cboAlignment.DeleteTextValue = False
        Me.cboAlignment.DialogDescription = "Ordner wählen"
        Me.cboAlignment.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboAlignment.DialogTag = ""
        Me.cboAlignment.DialogTitle = "Datei wählen"
        Me.cboAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignment.FormattingEnabled = True
        Me.cboAlignment.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboAlignment.InvalidChar = ""
        Me.cboAlignment.InvalidCharTag = ""
        Me.cboAlignment.Location = New System.Drawing.Point(333, 22)
        Me.cboAlignment.MaxValue = Nothing
        Me.cboAlignment.MinValue = Nothing
        Me.cboAlignment.Name = "cboAlignment"
        Me.cboAlignment.ShowButton = False
        Me.cboAlignment.ShowDialog = True
        Me.cboAlignment.Size = New System.Drawing.Size(100, 21)
        Me.cboAlignment.TabIndex = 48
        Me.cboAlignment.Tag = "6755"
        Me.cboAlignment.TotalWidth = 203
        '
        'txtHoehe
        '
        Me.txtHoehe.AcceptsReturn = True
        Me.txtHoehe.AllowedBlank = False
        Me.txtHoehe.AllowedNull = False
        Me.txtHoehe.AutoTextAlign = False
        Me.txtHoehe.BackColor = System.Drawing.SystemColors.Window
        Me.txtHoehe.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtHoehe.ButtonDistanceLeft = 3
        Me.txtHoehe.ButtonDistanceTop = -3
        Me.txtHoehe.ButtonHeight = 26
        Me.txtHoehe.ButtonTag = ""
        Me.txtHoehe.ButtonText = "Durchsuchen ..."
        Me.txtHoehe.ButtonToolTipText = ""
        Me.txtHoehe.ButtonWidth = 100
        Me.txtHoehe.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHoehe.DefaultNumericValue = 0R
        Me.txtHoehe.DialogDescription = "Ordner wählen"
        Me.txtHoehe.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtHoehe.DialogTag = ""
        Me.txtHoehe.DialogTitle = "Datei wählen"
        Me.txtHoehe.ErrorTag = ""
        Me.txtHoehe.ErrorText = "Ungültiger Wert!"
        Me.txtHoehe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHoehe.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtHoehe.InvalidChar = ""
        Me.txtHoehe.InvalidCharTag = ""
        Me.txtHoehe.Location = New System.Drawing.Point(86, 22)
        Me.txtHoehe.MaxLength = 0
        Me.txtHoehe.MaxValue = Nothing
        Me.txtHoehe.MinValue = CType(0, Long)
        Me.txtHoehe.Name = "txtHoehe"
        Me.txtHoehe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHoehe.ShowButton = False
        Me.txtHoehe.ShowDialog = True
        Me.txtHoehe.Size = New System.Drawing.Size(46, 20)
        Me.txtHoehe.TabIndex = 43
        Me.txtHoehe.Tag = "6701"
        Me.txtHoehe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHoehe.TotalWidth = 149
        '
        'cboAngle
        '
        Me.cboAngle.AllowedBlank = False
        Me.cboAngle.AllowedNull = True
        Me.cboAngle.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboAngle.ButtonDistanceLeft = 3
        Me.cboAngle.ButtonDistanceTop = -3
        Me.cboAngle.ButtonHeight = 26
        Me.cboAngle.ButtonTag = ""
        Me.cboAngle.ButtonText = "Durchsuchen ..."
        Me.cboAngle.ButtonToolTipText = ""
        Me.cboAngle.ButtonWidth = 100
        Me.cboAngle.DeleteKeyText = ""
        Me.cboAngle.DeleteKeyValue = Nothing
        Me.cboAngle.DeleteTextValue = False
        Me.cboAngle.DialogDescription = "Ordner wählen"
        Me.cboAngle.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboAngle.DialogTag = ""
        Me.cboAngle.DialogTitle = "Datei wählen"
        Me.cboAngle.FormattingEnabled = True
        Me.cboAngle.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Float
        Me.cboAngle.InvalidChar = ""
        Me.cboAngle.InvalidCharTag = ""
        Me.cboAngle.Items.AddRange(New Object() {"0", "90", "180", "270"})
        Me.cboAngle.Location = New System.Drawing.Point(201, 22)
        Me.cboAngle.MaxValue = CType(360, Long)
        Me.cboAngle.MinValue = CType(0, Long)
        Me.cboAngle.Name = "cboAngle"
        Me.cboAngle.ShowButton = False
        Me.cboAngle.ShowDialog = True
        Me.cboAngle.Size = New System.Drawing.Size(44, 21)
        Me.cboAngle.TabIndex = 47
        Me.cboAngle.Tag = "6734"
        Me.cboAngle.Text = "0"
        Me.cboAngle.TotalWidth = 147
        '
        'frmAddAttribute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 372)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.txtFind)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstAttributes)
        Me.Controls.Add(Me.lblGetPoint)
        Me.Controls.Add(Me.grpXProperties)
        Me.Controls.Add(Me.txtAttKey)
        Me.Controls.Add(Me.txtAttribute)
        Me.Controls.Add(Me.grpAttProperties)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.lblAttribName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAttribute)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(488, 410)
        Me.Name = "frmAddAttribute"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "6750"
        Me.Text = "frmAddAttribute"
        Me.grpAttProperties.ResumeLayout(False)
        Me.grpAttProperties.PerformLayout()
        Me.grpXProperties.ResumeLayout(False)
        Me.grpXProperties.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAttribute As Controls.ExtendedTextBox
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Friend WithEvents grpAttProperties As System.Windows.Forms.GroupBox
    Public WithEvents lblAttribute As System.Windows.Forms.Label
    Public WithEvents lblAttribName As System.Windows.Forms.Label
    Friend WithEvents cboAlignment As Controls.ExtendedComboBox
    Public WithEvents txtHoehe As Controls.ExtendedTextBox
    Public WithEvents lblHoehe As System.Windows.Forms.Label
    Friend WithEvents cboAngle As Controls.ExtendedComboBox
    Public WithEvents lblAlignment As System.Windows.Forms.Label
    Public WithEvents lblAngle As System.Windows.Forms.Label
    Friend WithEvents grpXProperties As System.Windows.Forms.GroupBox
    Public WithEvents txtStartPosition As Controls.ExtendedTextBox
    Public WithEvents lblStartPos As System.Windows.Forms.Label
    Public WithEvents txtRound As Controls.ExtendedTextBox
    Public WithEvents lblRound As System.Windows.Forms.Label
    Friend WithEvents lblGetPoint As System.Windows.Forms.Label
    Friend WithEvents lstAttributes As Controls.ExtendedListView
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents colAttributes As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtAttKey As Controls.ExtendedTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents colAttKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents txtFind As Controls.ExtendedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
