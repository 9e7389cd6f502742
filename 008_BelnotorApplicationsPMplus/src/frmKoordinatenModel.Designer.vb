<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKoordinatenModel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKoordinatenModel))
        Me.lblRW = New System.Windows.Forms.Label()
        Me.lblHW = New System.Windows.Forms.Label()
        Me.tabCoordinates = New System.Windows.Forms.TabControl()
        Me.tabCoordinatesP0 = New System.Windows.Forms.TabPage()
        Me.lblDistance = New System.Windows.Forms.Label()
        Me.chkMapBorder = New System.Windows.Forms.CheckBox()
        Me.grpArea = New System.Windows.Forms.GroupBox()
        Me.lblSecondPnt = New System.Windows.Forms.Label()
        Me.lblFirstPnt = New System.Windows.Forms.Label()
        Me.chkStartPoint = New System.Windows.Forms.CheckBox()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.cmdExtend = New System.Windows.Forms.Button()
        Me.grpEP2 = New System.Windows.Forms.GroupBox()
        Me.lblEP2Y = New System.Windows.Forms.Label()
        Me.lblEP2X = New System.Windows.Forms.Label()
        Me.grpEP1 = New System.Windows.Forms.GroupBox()
        Me.lblEP1X = New System.Windows.Forms.Label()
        Me.lblEP1Y = New System.Windows.Forms.Label()
        Me.tabCoordinatesP1 = New System.Windows.Forms.TabPage()
        Me.pnlCoordinates = New System.Windows.Forms.Panel()
        Me.chkHWLO = New System.Windows.Forms.CheckBox()
        Me.chkHWLU = New System.Windows.Forms.CheckBox()
        Me.chkRWLU = New System.Windows.Forms.CheckBox()
        Me.chkRWRU = New System.Windows.Forms.CheckBox()
        Me.chkHWRU = New System.Windows.Forms.CheckBox()
        Me.chkHWRO = New System.Windows.Forms.CheckBox()
        Me.chkRWRO = New System.Windows.Forms.CheckBox()
        Me.chkRWLO = New System.Windows.Forms.CheckBox()
        Me.chkRwAngle = New System.Windows.Forms.CheckBox()
        Me.optSymbol = New System.Windows.Forms.RadioButton()
        Me.optText = New System.Windows.Forms.RadioButton()
        Me.pnlOption = New System.Windows.Forms.Panel()
        Me.tagres = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdOptionen = New System.Windows.Forms.Button()
        Me.prgDrawing = New Belnotor.Applications.Controls.ExtendedProgressBar()
        Me.cboDistance = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtEP2X = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtEP2Y = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtEP1Y = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtEP1X = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblRWLU1 = New Belnotor.Applications.Controls.ExtendedVerticalLabel()
        Me.lblRWRU1 = New Belnotor.Applications.Controls.ExtendedVerticalLabel()
        Me.lblRWRO1 = New Belnotor.Applications.Controls.ExtendedVerticalLabel()
        Me.lblRWLO1 = New Belnotor.Applications.Controls.ExtendedVerticalLabel()
        Me.lblRWRU = New Belnotor.Applications.Controls.ExtendedVerticalLabel()
        Me.lblRWLU = New Belnotor.Applications.Controls.ExtendedVerticalLabel()
        Me.lblRWLO = New Belnotor.Applications.Controls.ExtendedVerticalLabel()
        Me.lblRWRO = New Belnotor.Applications.Controls.ExtendedVerticalLabel()
        Me.tabCoordinates.SuspendLayout()
        Me.tabCoordinatesP0.SuspendLayout()
        Me.grpArea.SuspendLayout()
        Me.grpEP2.SuspendLayout()
        Me.grpEP1.SuspendLayout()
        Me.tabCoordinatesP1.SuspendLayout()
        Me.pnlCoordinates.SuspendLayout()
        Me.pnlOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblRW
        '
        Me.lblRW.AutoSize = True
        Me.lblRW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRW.Location = New System.Drawing.Point(3, 0)
        Me.lblRW.Name = "lblRW"
        Me.lblRW.Size = New System.Drawing.Size(28, 13)
        Me.lblRW.TabIndex = 16
        Me.lblRW.Tag = "6501"
        Me.lblRW.Text = "RW"
        Me.lblRW.Visible = False
        '
        'lblHW
        '
        Me.lblHW.AutoSize = True
        Me.lblHW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblHW.Location = New System.Drawing.Point(37, 0)
        Me.lblHW.Name = "lblHW"
        Me.lblHW.Size = New System.Drawing.Size(28, 13)
        Me.lblHW.TabIndex = 16
        Me.lblHW.Tag = "6502"
        Me.lblHW.Text = "HW"
        Me.lblHW.Visible = False
        '
        'tabCoordinates
        '
        Me.tabCoordinates.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabCoordinates.Controls.Add(Me.tabCoordinatesP0)
        Me.tabCoordinates.Controls.Add(Me.tabCoordinatesP1)
        Me.tabCoordinates.Location = New System.Drawing.Point(6, 16)
        Me.tabCoordinates.Name = "tabCoordinates"
        Me.tabCoordinates.SelectedIndex = 0
        Me.tabCoordinates.Size = New System.Drawing.Size(428, 219)
        Me.tabCoordinates.TabIndex = 17
        Me.tabCoordinates.Tag = "6531"
        '
        'tabCoordinatesP0
        '
        Me.tabCoordinatesP0.Controls.Add(Me.cboDistance)
        Me.tabCoordinatesP0.Controls.Add(Me.lblDistance)
        Me.tabCoordinatesP0.Controls.Add(Me.chkMapBorder)
        Me.tabCoordinatesP0.Controls.Add(Me.grpArea)
        Me.tabCoordinatesP0.Location = New System.Drawing.Point(4, 25)
        Me.tabCoordinatesP0.Name = "tabCoordinatesP0"
        Me.tabCoordinatesP0.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCoordinatesP0.Size = New System.Drawing.Size(420, 190)
        Me.tabCoordinatesP0.TabIndex = 0
        Me.tabCoordinatesP0.Tag = "6532"
        Me.tabCoordinatesP0.UseVisualStyleBackColor = True
        '
        'lblDistance
        '
        Me.lblDistance.BackColor = System.Drawing.SystemColors.Control
        Me.lblDistance.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDistance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDistance.Location = New System.Drawing.Point(5, 21)
        Me.lblDistance.Name = "lblDistance"
        Me.lblDistance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDistance.Size = New System.Drawing.Size(96, 17)
        Me.lblDistance.TabIndex = 139
        Me.lblDistance.Tag = "6536"
        Me.lblDistance.Text = "Rasterdichte [m]:"
        Me.lblDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkMapBorder
        '
        Me.chkMapBorder.AutoSize = True
        Me.chkMapBorder.Location = New System.Drawing.Point(235, 21)
        Me.chkMapBorder.Name = "chkMapBorder"
        Me.chkMapBorder.Size = New System.Drawing.Size(110, 17)
        Me.chkMapBorder.TabIndex = 141
        Me.chkMapBorder.Tag = "6538"
        Me.chkMapBorder.Text = "Kartenumrandung"
        Me.chkMapBorder.UseVisualStyleBackColor = True
        '
        'grpArea
        '
        Me.grpArea.Controls.Add(Me.lblSecondPnt)
        Me.grpArea.Controls.Add(Me.lblFirstPnt)
        Me.grpArea.Controls.Add(Me.chkStartPoint)
        Me.grpArea.Controls.Add(Me.cmdSelect)
        Me.grpArea.Controls.Add(Me.cmdExtend)
        Me.grpArea.Controls.Add(Me.grpEP2)
        Me.grpArea.Controls.Add(Me.grpEP1)
        Me.grpArea.Location = New System.Drawing.Point(7, 45)
        Me.grpArea.Name = "grpArea"
        Me.grpArea.Size = New System.Drawing.Size(404, 128)
        Me.grpArea.TabIndex = 138
        Me.grpArea.TabStop = False
        Me.grpArea.Tag = "6542"
        Me.grpArea.Text = "Bereich:"
        '
        'lblSecondPnt
        '
        Me.lblSecondPnt.AutoSize = True
        Me.lblSecondPnt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSecondPnt.Location = New System.Drawing.Point(328, 105)
        Me.lblSecondPnt.Name = "lblSecondPnt"
        Me.lblSecondPnt.Size = New System.Drawing.Size(76, 13)
        Me.lblSecondPnt.TabIndex = 157
        Me.lblSecondPnt.Tag = "6562"
        Me.lblSecondPnt.Text = "Zweiter Punkt:"
        Me.lblSecondPnt.Visible = False
        '
        'lblFirstPnt
        '
        Me.lblFirstPnt.AutoSize = True
        Me.lblFirstPnt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFirstPnt.Location = New System.Drawing.Point(329, 86)
        Me.lblFirstPnt.Name = "lblFirstPnt"
        Me.lblFirstPnt.Size = New System.Drawing.Size(68, 13)
        Me.lblFirstPnt.TabIndex = 157
        Me.lblFirstPnt.Tag = "6561"
        Me.lblFirstPnt.Text = "Erster Punkt:"
        Me.lblFirstPnt.Visible = False
        '
        'chkStartPoint
        '
        Me.chkStartPoint.AutoSize = True
        Me.chkStartPoint.Location = New System.Drawing.Point(9, 105)
        Me.chkStartPoint.Name = "chkStartPoint"
        Me.chkStartPoint.Size = New System.Drawing.Size(181, 17)
        Me.chkStartPoint.TabIndex = 140
        Me.chkStartPoint.Tag = "6543"
        Me.chkStartPoint.Text = "Linke untere Ecke als Startpunkt"
        Me.chkStartPoint.UseVisualStyleBackColor = True
        '
        'cmdSelect
        '
        Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelect.Location = New System.Drawing.Point(311, 26)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelect.Size = New System.Drawing.Size(85, 26)
        Me.cmdSelect.TabIndex = 139
        Me.cmdSelect.Tag = "6544"
        Me.cmdSelect.Text = "Wählen"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'cmdExtend
        '
        Me.cmdExtend.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExtend.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExtend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExtend.Location = New System.Drawing.Point(311, 56)
        Me.cmdExtend.Name = "cmdExtend"
        Me.cmdExtend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExtend.Size = New System.Drawing.Size(85, 26)
        Me.cmdExtend.TabIndex = 139
        Me.cmdExtend.Tag = "6545"
        Me.cmdExtend.Text = "Grenzen"
        Me.cmdExtend.UseVisualStyleBackColor = False
        '
        'grpEP2
        '
        Me.grpEP2.Controls.Add(Me.txtEP2X)
        Me.grpEP2.Controls.Add(Me.txtEP2Y)
        Me.grpEP2.Controls.Add(Me.lblEP2Y)
        Me.grpEP2.Controls.Add(Me.lblEP2X)
        Me.grpEP2.Location = New System.Drawing.Point(156, 19)
        Me.grpEP2.Name = "grpEP2"
        Me.grpEP2.Size = New System.Drawing.Size(144, 80)
        Me.grpEP2.TabIndex = 139
        Me.grpEP2.TabStop = False
        Me.grpEP2.Tag = "6546"
        Me.grpEP2.Text = "Zweiter Eckpunkt:"
        '
        'lblEP2Y
        '
        Me.lblEP2Y.AutoSize = True
        Me.lblEP2Y.Location = New System.Drawing.Point(13, 46)
        Me.lblEP2Y.Name = "lblEP2Y"
        Me.lblEP2Y.Size = New System.Drawing.Size(17, 13)
        Me.lblEP2Y.TabIndex = 137
        Me.lblEP2Y.Tag = "6549"
        Me.lblEP2Y.Text = "Y:"
        Me.lblEP2Y.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEP2X
        '
        Me.lblEP2X.AutoSize = True
        Me.lblEP2X.Location = New System.Drawing.Point(13, 20)
        Me.lblEP2X.Name = "lblEP2X"
        Me.lblEP2X.Size = New System.Drawing.Size(17, 13)
        Me.lblEP2X.TabIndex = 137
        Me.lblEP2X.Tag = "6550"
        Me.lblEP2X.Text = "X:"
        Me.lblEP2X.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpEP1
        '
        Me.grpEP1.Controls.Add(Me.txtEP1Y)
        Me.grpEP1.Controls.Add(Me.txtEP1X)
        Me.grpEP1.Controls.Add(Me.lblEP1X)
        Me.grpEP1.Controls.Add(Me.lblEP1Y)
        Me.grpEP1.Location = New System.Drawing.Point(8, 19)
        Me.grpEP1.Name = "grpEP1"
        Me.grpEP1.Size = New System.Drawing.Size(144, 80)
        Me.grpEP1.TabIndex = 139
        Me.grpEP1.TabStop = False
        Me.grpEP1.Tag = "6551"
        Me.grpEP1.Text = "Erster Eckpunkt:"
        '
        'lblEP1X
        '
        Me.lblEP1X.AutoSize = True
        Me.lblEP1X.Location = New System.Drawing.Point(13, 22)
        Me.lblEP1X.Name = "lblEP1X"
        Me.lblEP1X.Size = New System.Drawing.Size(17, 13)
        Me.lblEP1X.TabIndex = 137
        Me.lblEP1X.Tag = "6554"
        Me.lblEP1X.Text = "X:"
        Me.lblEP1X.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEP1Y
        '
        Me.lblEP1Y.AutoSize = True
        Me.lblEP1Y.Location = New System.Drawing.Point(13, 48)
        Me.lblEP1Y.Name = "lblEP1Y"
        Me.lblEP1Y.Size = New System.Drawing.Size(17, 13)
        Me.lblEP1Y.TabIndex = 137
        Me.lblEP1Y.Tag = "6555"
        Me.lblEP1Y.Text = "Y:"
        Me.lblEP1Y.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tabCoordinatesP1
        '
        Me.tabCoordinatesP1.Controls.Add(Me.pnlCoordinates)
        Me.tabCoordinatesP1.Controls.Add(Me.chkRwAngle)
        Me.tabCoordinatesP1.Location = New System.Drawing.Point(4, 25)
        Me.tabCoordinatesP1.Name = "tabCoordinatesP1"
        Me.tabCoordinatesP1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCoordinatesP1.Size = New System.Drawing.Size(420, 190)
        Me.tabCoordinatesP1.TabIndex = 1
        Me.tabCoordinatesP1.Tag = "6556"
        Me.tabCoordinatesP1.UseVisualStyleBackColor = True
        '
        'pnlCoordinates
        '
        Me.pnlCoordinates.BackColor = System.Drawing.Color.White
        Me.pnlCoordinates.BackgroundImage = My.Resources.Resources.KoordinatenPosLeer150
        Me.pnlCoordinates.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pnlCoordinates.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCoordinates.Controls.Add(Me.lblRWLU1)
        Me.pnlCoordinates.Controls.Add(Me.lblRWRU1)
        Me.pnlCoordinates.Controls.Add(Me.lblRWRO1)
        Me.pnlCoordinates.Controls.Add(Me.lblRWLO1)
        Me.pnlCoordinates.Controls.Add(Me.lblRWRU)
        Me.pnlCoordinates.Controls.Add(Me.lblRWLU)
        Me.pnlCoordinates.Controls.Add(Me.lblRWLO)
        Me.pnlCoordinates.Controls.Add(Me.lblRWRO)
        Me.pnlCoordinates.Controls.Add(Me.chkHWLO)
        Me.pnlCoordinates.Controls.Add(Me.chkHWLU)
        Me.pnlCoordinates.Controls.Add(Me.chkRWLU)
        Me.pnlCoordinates.Controls.Add(Me.chkRWRU)
        Me.pnlCoordinates.Controls.Add(Me.chkHWRU)
        Me.pnlCoordinates.Controls.Add(Me.chkHWRO)
        Me.pnlCoordinates.Controls.Add(Me.chkRWRO)
        Me.pnlCoordinates.Controls.Add(Me.chkRWLO)
        Me.pnlCoordinates.Location = New System.Drawing.Point(25, 20)
        Me.pnlCoordinates.Name = "pnlCoordinates"
        Me.pnlCoordinates.Size = New System.Drawing.Size(150, 150)
        Me.pnlCoordinates.TabIndex = 12
        Me.pnlCoordinates.Tag = "6557"
        '
        'chkHWLO
        '
        Me.chkHWLO.AutoSize = True
        Me.chkHWLO.BackColor = System.Drawing.Color.White
        Me.chkHWLO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.chkHWLO.Location = New System.Drawing.Point(6, 49)
        Me.chkHWLO.Name = "chkHWLO"
        Me.chkHWLO.Size = New System.Drawing.Size(50, 20)
        Me.chkHWLO.TabIndex = 3
        Me.chkHWLO.Tag = "6566"
        Me.chkHWLO.Text = "HW"
        Me.chkHWLO.UseVisualStyleBackColor = False
        '
        'chkHWLU
        '
        Me.chkHWLU.AutoSize = True
        Me.chkHWLU.BackColor = System.Drawing.Color.White
        Me.chkHWLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.chkHWLU.Location = New System.Drawing.Point(6, 78)
        Me.chkHWLU.Name = "chkHWLU"
        Me.chkHWLU.Size = New System.Drawing.Size(50, 20)
        Me.chkHWLU.TabIndex = 3
        Me.chkHWLU.Tag = "6567"
        Me.chkHWLU.Text = "HW"
        Me.chkHWLU.UseVisualStyleBackColor = False
        '
        'chkRWLU
        '
        Me.chkRWLU.AutoSize = True
        Me.chkRWLU.BackColor = System.Drawing.Color.White
        Me.chkRWLU.Location = New System.Drawing.Point(50, 126)
        Me.chkRWLU.Name = "chkRWLU"
        Me.chkRWLU.Size = New System.Drawing.Size(15, 14)
        Me.chkRWLU.TabIndex = 3
        Me.chkRWLU.Tag = "6568"
        Me.chkRWLU.UseVisualStyleBackColor = False
        '
        'chkRWRU
        '
        Me.chkRWRU.AutoSize = True
        Me.chkRWRU.BackColor = System.Drawing.Color.White
        Me.chkRWRU.Location = New System.Drawing.Point(80, 126)
        Me.chkRWRU.Name = "chkRWRU"
        Me.chkRWRU.Size = New System.Drawing.Size(15, 14)
        Me.chkRWRU.TabIndex = 3
        Me.chkRWRU.Tag = "6569"
        Me.chkRWRU.UseVisualStyleBackColor = False
        '
        'chkHWRU
        '
        Me.chkHWRU.AutoSize = True
        Me.chkHWRU.BackColor = System.Drawing.Color.White
        Me.chkHWRU.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHWRU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.chkHWRU.Location = New System.Drawing.Point(89, 78)
        Me.chkHWRU.Name = "chkHWRU"
        Me.chkHWRU.Size = New System.Drawing.Size(50, 20)
        Me.chkHWRU.TabIndex = 3
        Me.chkHWRU.Tag = "6570"
        Me.chkHWRU.Text = "HW"
        Me.chkHWRU.UseVisualStyleBackColor = False
        '
        'chkHWRO
        '
        Me.chkHWRO.AutoSize = True
        Me.chkHWRO.BackColor = System.Drawing.Color.White
        Me.chkHWRO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHWRO.Checked = True
        Me.chkHWRO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHWRO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHWRO.Location = New System.Drawing.Point(89, 49)
        Me.chkHWRO.Name = "chkHWRO"
        Me.chkHWRO.Size = New System.Drawing.Size(50, 20)
        Me.chkHWRO.TabIndex = 3
        Me.chkHWRO.Tag = "6571"
        Me.chkHWRO.Text = "HW"
        Me.chkHWRO.UseVisualStyleBackColor = False
        '
        'chkRWRO
        '
        Me.chkRWRO.AutoSize = True
        Me.chkRWRO.BackColor = System.Drawing.Color.White
        Me.chkRWRO.Checked = True
        Me.chkRWRO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRWRO.Location = New System.Drawing.Point(80, 6)
        Me.chkRWRO.Name = "chkRWRO"
        Me.chkRWRO.Size = New System.Drawing.Size(15, 14)
        Me.chkRWRO.TabIndex = 3
        Me.chkRWRO.Tag = "6572"
        Me.chkRWRO.UseVisualStyleBackColor = False
        '
        'chkRWLO
        '
        Me.chkRWLO.AutoSize = True
        Me.chkRWLO.BackColor = System.Drawing.Color.White
        Me.chkRWLO.Location = New System.Drawing.Point(50, 6)
        Me.chkRWLO.Name = "chkRWLO"
        Me.chkRWLO.Size = New System.Drawing.Size(15, 14)
        Me.chkRWLO.TabIndex = 3
        Me.chkRWLO.Tag = "6573"
        Me.chkRWLO.UseVisualStyleBackColor = False
        '
        'chkRwAngle
        '
        Me.chkRwAngle.AutoSize = True
        Me.chkRwAngle.Location = New System.Drawing.Point(190, 20)
        Me.chkRwAngle.Name = "chkRwAngle"
        Me.chkRwAngle.Size = New System.Drawing.Size(81, 17)
        Me.chkRwAngle.TabIndex = 15
        Me.chkRwAngle.Tag = "6503"
        Me.chkRwAngle.Text = "RW drehen"
        Me.chkRwAngle.UseVisualStyleBackColor = True
        '
        'optSymbol
        '
        Me.optSymbol.AutoSize = True
        Me.optSymbol.Checked = True
        Me.optSymbol.Location = New System.Drawing.Point(26, 17)
        Me.optSymbol.Name = "optSymbol"
        Me.optSymbol.Size = New System.Drawing.Size(90, 17)
        Me.optSymbol.TabIndex = 18
        Me.optSymbol.TabStop = True
        Me.optSymbol.Tag = "6505"
        Me.optSymbol.Text = "RadioButton1"
        Me.optSymbol.UseVisualStyleBackColor = True
        '
        'optText
        '
        Me.optText.AutoSize = True
        Me.optText.Location = New System.Drawing.Point(158, 17)
        Me.optText.Name = "optText"
        Me.optText.Size = New System.Drawing.Size(90, 17)
        Me.optText.TabIndex = 18
        Me.optText.Tag = "6506"
        Me.optText.Text = "RadioButton1"
        Me.optText.UseVisualStyleBackColor = True
        '
        'pnlOption
        '
        Me.pnlOption.Controls.Add(Me.optSymbol)
        Me.pnlOption.Controls.Add(Me.optText)
        Me.pnlOption.Location = New System.Drawing.Point(0, 0)
        Me.pnlOption.Name = "pnlOption"
        Me.pnlOption.Size = New System.Drawing.Size(359, 45)
        Me.pnlOption.TabIndex = 19
        '
        'tagres
        '
        Me.tagres.Location = New System.Drawing.Point(484, 26)
        Me.tagres.Name = "tagres"
        Me.tagres.Size = New System.Drawing.Size(92, 39)
        Me.tagres.TabIndex = 20
        Me.tagres.Text = "Button1"
        Me.tagres.UseVisualStyleBackColor = True
        Me.tagres.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(262, 245)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 155
        Me.cmdCancel.Tag = "6581"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(349, 245)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 154
        Me.cmdHelp.Tag = "6582"
        Me.cmdHelp.Text = "&Hilfe"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(175, 245)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 153
        Me.cmdOK.Tag = "6580"
        Me.cmdOK.Text = "Ausführen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdOptionen
        '
        Me.cmdOptionen.Location = New System.Drawing.Point(15, 245)
        Me.cmdOptionen.Name = "cmdOptionen"
        Me.cmdOptionen.Size = New System.Drawing.Size(115, 25)
        Me.cmdOptionen.TabIndex = 156
        Me.cmdOptionen.Tag = "6583"
        Me.cmdOptionen.Text = "Weitere Optionen"
        Me.cmdOptionen.UseVisualStyleBackColor = True
        '
        'prgDrawing
        '
        Me.prgDrawing.CustomText = Nothing
        Me.prgDrawing.DisplayStyle = Belnotor.Applications.Controls.ProgressBarDisplayText.Percentage
        Me.prgDrawing.DisplayText = True
        Me.prgDrawing.Location = New System.Drawing.Point(16, 222)
        Me.prgDrawing.Name = "prgDrawing"
        Me.prgDrawing.PositionY = 4
        Me.prgDrawing.Size = New System.Drawing.Size(414, 15)
        Me.prgDrawing.TabIndex = 142
        Me.prgDrawing.TextColor = System.Drawing.Color.Black
        Me.prgDrawing.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.prgDrawing.Visible = False
        '
        'cboDistance
        '
        Me.cboDistance.AllowedBlank = False
        Me.cboDistance.AllowedNull = False
        Me.cboDistance.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboDistance.ButtonDistanceLeft = 3
        Me.cboDistance.ButtonDistanceTop = -3
        Me.cboDistance.ButtonHeight = 26
        Me.cboDistance.ButtonTag = ""
        Me.cboDistance.ButtonText = "Durchsuchen ..."
        Me.cboDistance.ButtonToolTipText = ""
        Me.cboDistance.ButtonWidth = 100
        Me.cboDistance.DeleteKeyText = ""
        Me.cboDistance.DeleteKeyValue = Nothing
        Me.cboDistance.DeleteTextValue = False
        Me.cboDistance.DialogDescription = "Ordner wählen"
        Me.cboDistance.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboDistance.DialogTag = ""
        Me.cboDistance.DialogTitle = "Datei wählen"
        Me.cboDistance.FormattingEnabled = True
        Me.cboDistance.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Integer
        Me.cboDistance.InvalidChar = ""
        Me.cboDistance.InvalidCharTag = ""
        Me.cboDistance.Location = New System.Drawing.Point(107, 18)
        Me.cboDistance.MaxValue = Nothing
        Me.cboDistance.MinValue = CType(0, Long)
        Me.cboDistance.Name = "cboDistance"
        Me.cboDistance.ShowButton = False
        Me.cboDistance.ShowDialog = True
        Me.cboDistance.Size = New System.Drawing.Size(69, 21)
        Me.cboDistance.TabIndex = 140
        Me.cboDistance.Tag = "6534"
        Me.cboDistance.Text = "100"
        Me.cboDistance.TotalWidth = 172
        '
        'txtEP2X
        '
        Me.txtEP2X.AcceptsReturn = True
        Me.txtEP2X.AllowedBlank = False
        Me.txtEP2X.AllowedNull = True
        Me.txtEP2X.AutoTextAlign = False
        Me.txtEP2X.BackColor = System.Drawing.SystemColors.Window
        Me.txtEP2X.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEP2X.ButtonDistanceLeft = 3
        Me.txtEP2X.ButtonDistanceTop = -3
        Me.txtEP2X.ButtonHeight = 26
        Me.txtEP2X.ButtonTag = ""
        Me.txtEP2X.ButtonText = "Durchsuchen ..."
        Me.txtEP2X.ButtonToolTipText = ""
        Me.txtEP2X.ButtonWidth = 100
        Me.txtEP2X.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEP2X.DefaultNumericValue = 0.0R
        Me.txtEP2X.DialogDescription = "Ordner wählen"
        Me.txtEP2X.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtEP2X.DialogTag = ""
        Me.txtEP2X.DialogTitle = "Datei wählen"
        Me.txtEP2X.ErrorTag = ""
        Me.txtEP2X.ErrorText = "Ungültiger Wert!"
        Me.txtEP2X.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEP2X.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtEP2X.InvalidChar = ""
        Me.txtEP2X.InvalidCharTag = ""
        Me.txtEP2X.Location = New System.Drawing.Point(36, 17)
        Me.txtEP2X.MaxLength = 0
        Me.txtEP2X.MaxValue = Nothing
        Me.txtEP2X.MinValue = Nothing
        Me.txtEP2X.Name = "txtEP2X"
        Me.txtEP2X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEP2X.ShowButton = False
        Me.txtEP2X.ShowDialog = True
        Me.txtEP2X.Size = New System.Drawing.Size(96, 20)
        Me.txtEP2X.TabIndex = 136
        Me.txtEP2X.Tag = "6547"
        Me.txtEP2X.Text = "0"
        Me.txtEP2X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEP2X.TotalWidth = 199
        '
        'txtEP2Y
        '
        Me.txtEP2Y.AcceptsReturn = True
        Me.txtEP2Y.AllowedBlank = False
        Me.txtEP2Y.AllowedNull = True
        Me.txtEP2Y.AutoTextAlign = False
        Me.txtEP2Y.BackColor = System.Drawing.SystemColors.Window
        Me.txtEP2Y.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEP2Y.ButtonDistanceLeft = 3
        Me.txtEP2Y.ButtonDistanceTop = -3
        Me.txtEP2Y.ButtonHeight = 26
        Me.txtEP2Y.ButtonTag = ""
        Me.txtEP2Y.ButtonText = "Durchsuchen ..."
        Me.txtEP2Y.ButtonToolTipText = ""
        Me.txtEP2Y.ButtonWidth = 100
        Me.txtEP2Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEP2Y.DefaultNumericValue = 0.0R
        Me.txtEP2Y.DialogDescription = "Ordner wählen"
        Me.txtEP2Y.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtEP2Y.DialogTag = ""
        Me.txtEP2Y.DialogTitle = "Datei wählen"
        Me.txtEP2Y.ErrorTag = ""
        Me.txtEP2Y.ErrorText = "Ungültiger Wert!"
        Me.txtEP2Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEP2Y.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtEP2Y.InvalidChar = ""
        Me.txtEP2Y.InvalidCharTag = ""
        Me.txtEP2Y.Location = New System.Drawing.Point(36, 43)
        Me.txtEP2Y.MaxLength = 0
        Me.txtEP2Y.MaxValue = Nothing
        Me.txtEP2Y.MinValue = Nothing
        Me.txtEP2Y.Name = "txtEP2Y"
        Me.txtEP2Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEP2Y.ShowButton = False
        Me.txtEP2Y.ShowDialog = True
        Me.txtEP2Y.Size = New System.Drawing.Size(96, 20)
        Me.txtEP2Y.TabIndex = 136
        Me.txtEP2Y.Tag = "6548"
        Me.txtEP2Y.Text = "0"
        Me.txtEP2Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEP2Y.TotalWidth = 199
        '
        'txtEP1Y
        '
        Me.txtEP1Y.AcceptsReturn = True
        Me.txtEP1Y.AllowedBlank = False
        Me.txtEP1Y.AllowedNull = True
        Me.txtEP1Y.AutoTextAlign = False
        Me.txtEP1Y.BackColor = System.Drawing.SystemColors.Window
        Me.txtEP1Y.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEP1Y.ButtonDistanceLeft = 3
        Me.txtEP1Y.ButtonDistanceTop = -3
        Me.txtEP1Y.ButtonHeight = 26
        Me.txtEP1Y.ButtonTag = ""
        Me.txtEP1Y.ButtonText = "Durchsuchen ..."
        Me.txtEP1Y.ButtonToolTipText = ""
        Me.txtEP1Y.ButtonWidth = 100
        Me.txtEP1Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEP1Y.DefaultNumericValue = 0.0R
        Me.txtEP1Y.DialogDescription = "Ordner wählen"
        Me.txtEP1Y.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtEP1Y.DialogTag = ""
        Me.txtEP1Y.DialogTitle = "Datei wählen"
        Me.txtEP1Y.ErrorTag = ""
        Me.txtEP1Y.ErrorText = "Ungültiger Wert!"
        Me.txtEP1Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEP1Y.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtEP1Y.InvalidChar = ""
        Me.txtEP1Y.InvalidCharTag = ""
        Me.txtEP1Y.Location = New System.Drawing.Point(36, 45)
        Me.txtEP1Y.MaxLength = 0
        Me.txtEP1Y.MaxValue = Nothing
        Me.txtEP1Y.MinValue = Nothing
        Me.txtEP1Y.Name = "txtEP1Y"
        Me.txtEP1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEP1Y.ShowButton = False
        Me.txtEP1Y.ShowDialog = True
        Me.txtEP1Y.Size = New System.Drawing.Size(96, 20)
        Me.txtEP1Y.TabIndex = 136
        Me.txtEP1Y.Tag = "6552"
        Me.txtEP1Y.Text = "0"
        Me.txtEP1Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEP1Y.TotalWidth = 199
        '
        'txtEP1X
        '
        Me.txtEP1X.AcceptsReturn = True
        Me.txtEP1X.AllowedBlank = False
        Me.txtEP1X.AllowedNull = True
        Me.txtEP1X.AutoTextAlign = False
        Me.txtEP1X.BackColor = System.Drawing.SystemColors.Window
        Me.txtEP1X.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEP1X.ButtonDistanceLeft = 3
        Me.txtEP1X.ButtonDistanceTop = -3
        Me.txtEP1X.ButtonHeight = 26
        Me.txtEP1X.ButtonTag = ""
        Me.txtEP1X.ButtonText = "Durchsuchen ..."
        Me.txtEP1X.ButtonToolTipText = ""
        Me.txtEP1X.ButtonWidth = 100
        Me.txtEP1X.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEP1X.DefaultNumericValue = 0.0R
        Me.txtEP1X.DialogDescription = "Ordner wählen"
        Me.txtEP1X.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtEP1X.DialogTag = ""
        Me.txtEP1X.DialogTitle = "Datei wählen"
        Me.txtEP1X.ErrorTag = ""
        Me.txtEP1X.ErrorText = "Ungültiger Wert!"
        Me.txtEP1X.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEP1X.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtEP1X.InvalidChar = ""
        Me.txtEP1X.InvalidCharTag = ""
        Me.txtEP1X.Location = New System.Drawing.Point(36, 19)
        Me.txtEP1X.MaxLength = 0
        Me.txtEP1X.MaxValue = Nothing
        Me.txtEP1X.MinValue = Nothing
        Me.txtEP1X.Name = "txtEP1X"
        Me.txtEP1X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEP1X.ShowButton = False
        Me.txtEP1X.ShowDialog = True
        Me.txtEP1X.Size = New System.Drawing.Size(96, 20)
        Me.txtEP1X.TabIndex = 136
        Me.txtEP1X.Tag = "6553"
        Me.txtEP1X.Text = "0"
        Me.txtEP1X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEP1X.TotalWidth = 199
        '
        'lblRWLU1
        '
        Me.lblRWLU1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRWLU1.Location = New System.Drawing.Point(43, 96)
        Me.lblRWLU1.Name = "lblRWLU1"
        Me.lblRWLU1.RenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.lblRWLU1.Size = New System.Drawing.Size(20, 30)
        Me.lblRWLU1.TabIndex = 20
        Me.lblRWLU1.Tag = "6558"
        Me.lblRWLU1.Text = "RW"
        Me.lblRWLU1.TextDrawMode = Belnotor.Applications.Controls.DrawMode.TopBottom
        Me.lblRWLU1.TransparentBackground = True
        Me.lblRWLU1.Visible = False
        '
        'lblRWRU1
        '
        Me.lblRWRU1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRWRU1.Location = New System.Drawing.Point(75, 96)
        Me.lblRWRU1.Name = "lblRWRU1"
        Me.lblRWRU1.RenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.lblRWRU1.Size = New System.Drawing.Size(20, 30)
        Me.lblRWRU1.TabIndex = 19
        Me.lblRWRU1.Tag = "6559"
        Me.lblRWRU1.Text = "RW"
        Me.lblRWRU1.TextDrawMode = Belnotor.Applications.Controls.DrawMode.TopBottom
        Me.lblRWRU1.TransparentBackground = True
        Me.lblRWRU1.Visible = False
        '
        'lblRWRO1
        '
        Me.lblRWRO1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRWRO1.Location = New System.Drawing.Point(75, 24)
        Me.lblRWRO1.Name = "lblRWRO1"
        Me.lblRWRO1.RenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.lblRWRO1.Size = New System.Drawing.Size(20, 30)
        Me.lblRWRO1.TabIndex = 18
        Me.lblRWRO1.Tag = "6560"
        Me.lblRWRO1.Text = "RW"
        Me.lblRWRO1.TextDrawMode = Belnotor.Applications.Controls.DrawMode.TopBottom
        Me.lblRWRO1.TransparentBackground = True
        Me.lblRWRO1.Visible = False
        '
        'lblRWLO1
        '
        Me.lblRWLO1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRWLO1.Location = New System.Drawing.Point(44, 24)
        Me.lblRWLO1.Name = "lblRWLO1"
        Me.lblRWLO1.RenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.lblRWLO1.Size = New System.Drawing.Size(20, 30)
        Me.lblRWLO1.TabIndex = 17
        Me.lblRWLO1.Tag = "6561"
        Me.lblRWLO1.Text = "RW"
        Me.lblRWLO1.TextDrawMode = Belnotor.Applications.Controls.DrawMode.TopBottom
        Me.lblRWLO1.TransparentBackground = True
        Me.lblRWLO1.Visible = False
        '
        'lblRWRU
        '
        Me.lblRWRU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRWRU.Location = New System.Drawing.Point(78, 91)
        Me.lblRWRU.Name = "lblRWRU"
        Me.lblRWRU.RenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.lblRWRU.Size = New System.Drawing.Size(20, 30)
        Me.lblRWRU.TabIndex = 16
        Me.lblRWRU.Tag = "6562"
        Me.lblRWRU.Text = "RW"
        Me.lblRWRU.TextDrawMode = Belnotor.Applications.Controls.DrawMode.BottomUp
        Me.lblRWRU.TransparentBackground = True
        '
        'lblRWLU
        '
        Me.lblRWLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRWLU.Location = New System.Drawing.Point(48, 91)
        Me.lblRWLU.Name = "lblRWLU"
        Me.lblRWLU.RenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.lblRWLU.Size = New System.Drawing.Size(20, 30)
        Me.lblRWLU.TabIndex = 16
        Me.lblRWLU.Tag = "6563"
        Me.lblRWLU.Text = "RW"
        Me.lblRWLU.TextDrawMode = Belnotor.Applications.Controls.DrawMode.BottomUp
        Me.lblRWLU.TransparentBackground = True
        '
        'lblRWLO
        '
        Me.lblRWLO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRWLO.Location = New System.Drawing.Point(48, 18)
        Me.lblRWLO.Name = "lblRWLO"
        Me.lblRWLO.RenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.lblRWLO.Size = New System.Drawing.Size(20, 30)
        Me.lblRWLO.TabIndex = 16
        Me.lblRWLO.Tag = "6564"
        Me.lblRWLO.Text = "RW"
        Me.lblRWLO.TextDrawMode = Belnotor.Applications.Controls.DrawMode.BottomUp
        Me.lblRWLO.TransparentBackground = True
        '
        'lblRWRO
        '
        Me.lblRWRO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRWRO.Location = New System.Drawing.Point(78, 18)
        Me.lblRWRO.Name = "lblRWRO"
        Me.lblRWRO.RenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.lblRWRO.Size = New System.Drawing.Size(20, 30)
        Me.lblRWRO.TabIndex = 16
        Me.lblRWRO.Tag = "6565"
        Me.lblRWRO.Text = "RW"
        Me.lblRWRO.TextDrawMode = Belnotor.Applications.Controls.DrawMode.BottomUp
        Me.lblRWRO.TransparentBackground = True
        '
        'frmKoordinatenModel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 280)
        Me.Controls.Add(Me.prgDrawing)
        Me.Controls.Add(Me.cmdOptionen)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.tagres)
        Me.Controls.Add(Me.pnlOption)
        Me.Controls.Add(Me.tabCoordinates)
        Me.Controls.Add(Me.lblHW)
        Me.Controls.Add(Me.lblRW)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKoordinatenModel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "6500"
        Me.Text = "frmKoordinatenModel"
        Me.tabCoordinates.ResumeLayout(False)
        Me.tabCoordinatesP0.ResumeLayout(False)
        Me.tabCoordinatesP0.PerformLayout()
        Me.grpArea.ResumeLayout(False)
        Me.grpArea.PerformLayout()
        Me.grpEP2.ResumeLayout(False)
        Me.grpEP2.PerformLayout()
        Me.grpEP1.ResumeLayout(False)
        Me.grpEP1.PerformLayout()
        Me.tabCoordinatesP1.ResumeLayout(False)
        Me.tabCoordinatesP1.PerformLayout()
        Me.pnlCoordinates.ResumeLayout(False)
        Me.pnlCoordinates.PerformLayout()
        Me.pnlOption.ResumeLayout(False)
        Me.pnlOption.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRW As System.Windows.Forms.Label
    Friend WithEvents lblHW As System.Windows.Forms.Label
    Friend WithEvents tabCoordinates As System.Windows.Forms.TabControl
    Friend WithEvents tabCoordinatesP0 As System.Windows.Forms.TabPage
    Friend WithEvents optSymbol As System.Windows.Forms.RadioButton
    Friend WithEvents optText As System.Windows.Forms.RadioButton
    Friend WithEvents pnlOption As System.Windows.Forms.Panel
    Friend WithEvents tagres As System.Windows.Forms.Button
    Public WithEvents txtEP2X As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents txtEP2Y As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents txtEP1Y As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents txtEP1X As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lblEP2X As System.Windows.Forms.Label
    Friend WithEvents lblEP2Y As System.Windows.Forms.Label
    Friend WithEvents lblEP1Y As System.Windows.Forms.Label
    Friend WithEvents lblEP1X As System.Windows.Forms.Label
    Friend WithEvents grpEP2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpEP1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpArea As System.Windows.Forms.GroupBox
    Public WithEvents cmdSelect As System.Windows.Forms.Button
    Public WithEvents cmdExtend As System.Windows.Forms.Button
    Friend WithEvents chkStartPoint As System.Windows.Forms.CheckBox
    Friend WithEvents cboDistance As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents lblDistance As System.Windows.Forms.Label
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdOptionen As System.Windows.Forms.Button
    Friend WithEvents tabCoordinatesP1 As System.Windows.Forms.TabPage
    Private WithEvents pnlCoordinates As System.Windows.Forms.Panel
    Friend WithEvents lblRWLU1 As Belnotor.Applications.Controls.ExtendedVerticalLabel
    Friend WithEvents lblRWRU1 As Belnotor.Applications.Controls.ExtendedVerticalLabel
    Friend WithEvents lblRWRO1 As Belnotor.Applications.Controls.ExtendedVerticalLabel
    Friend WithEvents lblRWLO1 As Belnotor.Applications.Controls.ExtendedVerticalLabel
    Friend WithEvents lblRWRU As Belnotor.Applications.Controls.ExtendedVerticalLabel
    Friend WithEvents lblRWLU As Belnotor.Applications.Controls.ExtendedVerticalLabel
    Friend WithEvents lblRWLO As Belnotor.Applications.Controls.ExtendedVerticalLabel
    Friend WithEvents lblRWRO As Belnotor.Applications.Controls.ExtendedVerticalLabel
    Friend WithEvents chkRwAngle As CheckBox
    Friend WithEvents chkMapBorder As CheckBox
    Friend WithEvents prgDrawing As Belnotor.Applications.Controls.ExtendedProgressBar
    Friend WithEvents lblSecondPnt As Label
    Friend WithEvents lblFirstPnt As Label
    Friend WithEvents chkHWLO As CheckBox
    Friend WithEvents chkHWLU As CheckBox
    Friend WithEvents chkRWLU As CheckBox
    Friend WithEvents chkRWRU As CheckBox
    Friend WithEvents chkHWRU As CheckBox
    Friend WithEvents chkHWRO As CheckBox
    Friend WithEvents chkRWRO As CheckBox
    Friend WithEvents chkRWLO As CheckBox
End Class
