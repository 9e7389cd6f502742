<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegendenLayer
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegendenLayer))
        Me.cmdSpeichern = New System.Windows.Forms.Button
        Me.cmdAbbruch = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdHilfe = New System.Windows.Forms.Button
        Me.spcLayer = New System.Windows.Forms.SplitContainer
        Me.txtFilter = New System.Windows.Forms.TextBox
        Me.chkVisible = New System.Windows.Forms.CheckBox
        Me.dgvLayer = New Belnotor.Applications.Controls.ExtendedDataGridView
        Me.colLayer = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
        Me.colOnOff = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
        Me.colFreeze = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
        Me.colLock = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
        Me.colColor = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
        Me.colLinetype = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
        Me.colDescription = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
        Me.lblFilter = New System.Windows.Forms.Label
        Me.lblLayer = New System.Windows.Forms.Label
        Me.lblExclude = New System.Windows.Forms.Label
        Me.dgvExclude = New Belnotor.Applications.Controls.ExtendedDataGridView
        Me.ExtendedDataGridViewTextBoxColumn1 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
        Me.ExtendedDataGridViewCheckBoxColumn1 = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
        Me.ExtendedDataGridViewCheckBoxColumn2 = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
        Me.ExtendedDataGridViewCheckBoxColumn3 = New Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
        Me.ExtendedDataGridViewTextBoxColumn2 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
        Me.ExtendedDataGridViewTextBoxColumn3 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
        Me.ExtendedDataGridViewTextBoxColumn4 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
        Me.cmdDelLayer = New System.Windows.Forms.Button
        Me.cmdAddLayer = New System.Windows.Forms.Button
        CType(Me.spcLayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcLayer.Panel1.SuspendLayout()
        Me.spcLayer.Panel2.SuspendLayout()
        Me.spcLayer.SuspendLayout()
        CType(Me.dgvLayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvExclude, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpeichern.Location = New System.Drawing.Point(538, 59)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpeichern.Size = New System.Drawing.Size(85, 25)
        Me.cmdSpeichern.TabIndex = 40
        Me.cmdSpeichern.Tag = "402"
        Me.cmdSpeichern.Text = "&Übernehmen"
        Me.cmdSpeichern.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(538, 90)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(85, 25)
        Me.cmdAbbruch.TabIndex = 41
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(538, 28)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.TabIndex = 39
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(538, 436)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(85, 25)
        Me.cmdHilfe.TabIndex = 38
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'spcLayer
        '
        Me.spcLayer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcLayer.Location = New System.Drawing.Point(10, 8)
        Me.spcLayer.Name = "spcLayer"
        Me.spcLayer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcLayer.Panel1
        '
        Me.spcLayer.Panel1.Controls.Add(Me.txtFilter)
        Me.spcLayer.Panel1.Controls.Add(Me.chkVisible)
        Me.spcLayer.Panel1.Controls.Add(Me.dgvLayer)
        Me.spcLayer.Panel1.Controls.Add(Me.lblFilter)
        Me.spcLayer.Panel1.Controls.Add(Me.lblLayer)
        '
        'spcLayer.Panel2
        '
        Me.spcLayer.Panel2.Controls.Add(Me.lblExclude)
        Me.spcLayer.Panel2.Controls.Add(Me.dgvExclude)
        Me.spcLayer.Size = New System.Drawing.Size(522, 453)
        Me.spcLayer.SplitterDistance = 223
        Me.spcLayer.TabIndex = 42
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Location = New System.Drawing.Point(66, 199)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(170, 20)
        Me.txtFilter.TabIndex = 2
        Me.txtFilter.Text = "*"
        '
        'chkVisible
        '
        Me.chkVisible.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkVisible.Checked = True
        Me.chkVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVisible.Location = New System.Drawing.Point(252, 200)
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.Size = New System.Drawing.Size(75, 19)
        Me.chkVisible.TabIndex = 0
        Me.chkVisible.Tag = "2284"
        Me.chkVisible.Text = "Sichtbar"
        Me.chkVisible.UseVisualStyleBackColor = True
        '
        'dgvLayer
        '
        Me.dgvLayer.AllowUserToAddRows = False
        Me.dgvLayer.AllowUserToDeleteRows = False
        Me.dgvLayer.AllowUserToOrderColumns = True
        Me.dgvLayer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLayer.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvLayer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvLayer.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvLayer.ButtonHeightStrain = -2
        Me.dgvLayer.ButtonMovementX = -1
        Me.dgvLayer.ButtonMovementY = -1
        Me.dgvLayer.CellButtonTag = ""
        Me.dgvLayer.CellButtonText = "..."
        Me.dgvLayer.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvLayer.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvLayer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLayer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLayer, Me.colOnOff, Me.colFreeze, Me.colLock, Me.colColor, Me.colLinetype, Me.colDescription})
        Me.dgvLayer.DeleteRowByKey = False
        Me.dgvLayer.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvLayer.ErrorLabel = Nothing
        Me.dgvLayer.ErrorLabelMovementX = 0
        Me.dgvLayer.ErrorLabelMovementY = 2
        Me.dgvLayer.ErrorType = False
        Me.dgvLayer.FilterColumn = 0
        Me.dgvLayer.FilterPictureBox = Nothing
        Me.dgvLayer.FilterPictureMovementX = -2
        Me.dgvLayer.FilterPictureMovementY = 1
        Me.dgvLayer.ForeColorReadOnly = System.Drawing.SystemColors.InactiveCaptionText
        Me.dgvLayer.GroupedColor = False
        Me.dgvLayer.Location = New System.Drawing.Point(0, 21)
        Me.dgvLayer.Name = "dgvLayer"
        Me.dgvLayer.RowHeadersVisible = False
        Me.dgvLayer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLayer.Size = New System.Drawing.Size(522, 175)
        Me.dgvLayer.SqlLines = Nothing
        Me.dgvLayer.TabIndex = 0
        Me.dgvLayer.ValidatingRow = False
        '
        'colLayer
        '
        Me.colLayer.AllowedBlank = True
        Me.colLayer.AllowedNull = True
        Me.colLayer.AutoTextAlign = True
        Me.colLayer.ButtonHeight = 0
        Me.colLayer.ButtonTag = ""
        Me.colLayer.ButtonText = "..."
        Me.colLayer.ButtonToolTipText = ""
        Me.colLayer.ButtonWidth = 26
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colLayer.DefaultCellStyle = DataGridViewCellStyle1
        Me.colLayer.DialogDefaultPath = ""
        Me.colLayer.DialogDescription = "Ordner wählen"
        Me.colLayer.DialogFileName = ""
        Me.colLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colLayer.DialogTag = ""
        Me.colLayer.DialogTitle = "Datei wählen"
        Me.colLayer.HeaderText = "Layer"
        Me.colLayer.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colLayer.InvalidChar = ""
        Me.colLayer.InvalidCharTag = ""
        Me.colLayer.MaxLength = 32767
        Me.colLayer.MaxValue = Nothing
        Me.colLayer.MinValue = Nothing
        Me.colLayer.Name = "colLayer"
        Me.colLayer.ReadOnly = True
        Me.colLayer.RessoureTag = "2287"
        Me.colLayer.ShowButton = False
        Me.colLayer.ShowDialog = True
        Me.colLayer.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colLayer.Width = 135
        '
        'colOnOff
        '
        Me.colOnOff.AllowedNull = True
        Me.colOnOff.HeaderText = "Ein"
        Me.colOnOff.Name = "colOnOff"
        Me.colOnOff.ReadOnly = True
        Me.colOnOff.RessoureTag = "2288"
        Me.colOnOff.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colOnOff.Width = 45
        '
        'colFreeze
        '
        Me.colFreeze.AllowedNull = True
        Me.colFreeze.HeaderText = "Frieren"
        Me.colFreeze.Name = "colFreeze"
        Me.colFreeze.ReadOnly = True
        Me.colFreeze.RessoureTag = "2289"
        Me.colFreeze.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colFreeze.Width = 45
        '
        'colLock
        '
        Me.colLock.AllowedNull = True
        Me.colLock.HeaderText = "Sperre"
        Me.colLock.Name = "colLock"
        Me.colLock.ReadOnly = True
        Me.colLock.RessoureTag = "2293"
        Me.colLock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colLock.Width = 45
        '
        'colColor
        '
        Me.colColor.AllowedBlank = True
        Me.colColor.AllowedNull = True
        Me.colColor.AutoTextAlign = True
        Me.colColor.ButtonHeight = 0
        Me.colColor.ButtonTag = ""
        Me.colColor.ButtonText = "..."
        Me.colColor.ButtonToolTipText = ""
        Me.colColor.ButtonWidth = 26
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colColor.DefaultCellStyle = DataGridViewCellStyle2
        Me.colColor.DialogDefaultPath = ""
        Me.colColor.DialogDescription = "Ordner wählen"
        Me.colColor.DialogFileName = ""
        Me.colColor.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colColor.DialogTag = ""
        Me.colColor.DialogTitle = "Datei wählen"
        Me.colColor.HeaderText = "Farbe"
        Me.colColor.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colColor.InvalidChar = ""
        Me.colColor.InvalidCharTag = ""
        Me.colColor.MaxLength = 32767
        Me.colColor.MaxValue = Nothing
        Me.colColor.MinValue = Nothing
        Me.colColor.Name = "colColor"
        Me.colColor.ReadOnly = True
        Me.colColor.RessoureTag = "2290"
        Me.colColor.ShowButton = False
        Me.colColor.ShowDialog = True
        Me.colColor.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.colColor.Width = 45
        '
        'colLinetype
        '
        Me.colLinetype.AllowedBlank = True
        Me.colLinetype.AllowedNull = True
        Me.colLinetype.AutoTextAlign = True
        Me.colLinetype.ButtonHeight = 0
        Me.colLinetype.ButtonTag = ""
        Me.colLinetype.ButtonText = "..."
        Me.colLinetype.ButtonToolTipText = ""
        Me.colLinetype.ButtonWidth = 26
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colLinetype.DefaultCellStyle = DataGridViewCellStyle3
        Me.colLinetype.DialogDefaultPath = ""
        Me.colLinetype.DialogDescription = "Ordner wählen"
        Me.colLinetype.DialogFileName = ""
        Me.colLinetype.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colLinetype.DialogTag = ""
        Me.colLinetype.DialogTitle = "Datei wählen"
        Me.colLinetype.HeaderText = "Linientyp"
        Me.colLinetype.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colLinetype.InvalidChar = ""
        Me.colLinetype.InvalidCharTag = ""
        Me.colLinetype.MaxLength = 32767
        Me.colLinetype.MaxValue = Nothing
        Me.colLinetype.MinValue = Nothing
        Me.colLinetype.Name = "colLinetype"
        Me.colLinetype.ReadOnly = True
        Me.colLinetype.RessoureTag = "2291"
        Me.colLinetype.ShowButton = False
        Me.colLinetype.ShowDialog = True
        Me.colLinetype.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'colDescription
        '
        Me.colDescription.AllowedBlank = True
        Me.colDescription.AllowedNull = True
        Me.colDescription.AutoTextAlign = True
        Me.colDescription.ButtonHeight = 0
        Me.colDescription.ButtonTag = ""
        Me.colDescription.ButtonText = "..."
        Me.colDescription.ButtonToolTipText = ""
        Me.colDescription.ButtonWidth = 26
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colDescription.DefaultCellStyle = DataGridViewCellStyle4
        Me.colDescription.DialogDefaultPath = ""
        Me.colDescription.DialogDescription = "Ordner wählen"
        Me.colDescription.DialogFileName = ""
        Me.colDescription.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.colDescription.DialogTag = ""
        Me.colDescription.DialogTitle = "Datei wählen"
        Me.colDescription.HeaderText = "Beschreibung"
        Me.colDescription.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.colDescription.InvalidChar = ""
        Me.colDescription.InvalidCharTag = ""
        Me.colDescription.MaxLength = 32767
        Me.colDescription.MaxValue = Nothing
        Me.colDescription.MinValue = Nothing
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.RessoureTag = "2292"
        Me.colDescription.ShowButton = False
        Me.colDescription.ShowDialog = True
        Me.colDescription.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'lblFilter
        '
        Me.lblFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFilter.Location = New System.Drawing.Point(3, 202)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(62, 16)
        Me.lblFilter.TabIndex = 1
        Me.lblFilter.Tag = "2283"
        Me.lblFilter.Text = "Layerfilter:"
        '
        'lblLayer
        '
        Me.lblLayer.Location = New System.Drawing.Point(3, 4)
        Me.lblLayer.Name = "lblLayer"
        Me.lblLayer.Size = New System.Drawing.Size(265, 16)
        Me.lblLayer.TabIndex = 1
        Me.lblLayer.Tag = "2281"
        Me.lblLayer.Text = "Layerauswahl:"
        '
        'lblExclude
        '
        Me.lblExclude.Location = New System.Drawing.Point(2, 4)
        Me.lblExclude.Name = "lblExclude"
        Me.lblExclude.Size = New System.Drawing.Size(265, 16)
        Me.lblExclude.TabIndex = 2
        Me.lblExclude.Tag = "2282"
        Me.lblExclude.Text = "Auszuschließende Layer:"
        '
        'dgvExclude
        '
        Me.dgvExclude.AllowDrop = True
        Me.dgvExclude.AllowUserToAddRows = False
        Me.dgvExclude.AllowUserToOrderColumns = True
        Me.dgvExclude.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvExclude.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvExclude.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvExclude.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvExclude.ButtonHeightStrain = -2
        Me.dgvExclude.ButtonMovementX = -1
        Me.dgvExclude.ButtonMovementY = -1
        Me.dgvExclude.CellButtonTag = ""
        Me.dgvExclude.CellButtonText = "..."
        Me.dgvExclude.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvExclude.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvExclude.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExclude.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ExtendedDataGridViewTextBoxColumn1, Me.ExtendedDataGridViewCheckBoxColumn1, Me.ExtendedDataGridViewCheckBoxColumn2, Me.ExtendedDataGridViewCheckBoxColumn3, Me.ExtendedDataGridViewTextBoxColumn2, Me.ExtendedDataGridViewTextBoxColumn3, Me.ExtendedDataGridViewTextBoxColumn4})
        Me.dgvExclude.DeleteRowByKey = True
        Me.dgvExclude.ErrorLabel = Nothing
        Me.dgvExclude.ErrorLabelMovementX = 0
        Me.dgvExclude.ErrorLabelMovementY = 2
        Me.dgvExclude.ErrorType = False
        Me.dgvExclude.FilterColumn = 0
        Me.dgvExclude.FilterPictureBox = Nothing
        Me.dgvExclude.FilterPictureMovementX = -2
        Me.dgvExclude.FilterPictureMovementY = 1
        Me.dgvExclude.ForeColorReadOnly = System.Drawing.SystemColors.InactiveCaptionText
        Me.dgvExclude.GroupedColor = False
        Me.dgvExclude.Location = New System.Drawing.Point(0, 21)
        Me.dgvExclude.MultiSelect = False
        Me.dgvExclude.Name = "dgvExclude"
        Me.dgvExclude.RowHeadersWidth = 24
        Me.dgvExclude.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExclude.Size = New System.Drawing.Size(522, 205)
        Me.dgvExclude.SqlLines = Nothing
        Me.dgvExclude.TabIndex = 1
        Me.dgvExclude.ValidatingRow = False
        '
        'ExtendedDataGridViewTextBoxColumn1
        '
        Me.ExtendedDataGridViewTextBoxColumn1.AllowedBlank = False
        Me.ExtendedDataGridViewTextBoxColumn1.AllowedNull = False
        Me.ExtendedDataGridViewTextBoxColumn1.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn1.ButtonWidth = 26
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.ExtendedDataGridViewTextBoxColumn1.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn1.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn1.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn1.HeaderText = "Layer"
        Me.ExtendedDataGridViewTextBoxColumn1.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn1.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn1.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn1.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn1.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn1.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn1.Name = "ExtendedDataGridViewTextBoxColumn1"
        Me.ExtendedDataGridViewTextBoxColumn1.RessoureTag = "2287"
        Me.ExtendedDataGridViewTextBoxColumn1.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn1.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn1.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.ExtendedDataGridViewTextBoxColumn1.Width = 135
        '
        'ExtendedDataGridViewCheckBoxColumn1
        '
        Me.ExtendedDataGridViewCheckBoxColumn1.AllowedNull = True
        Me.ExtendedDataGridViewCheckBoxColumn1.HeaderText = "Ein"
        Me.ExtendedDataGridViewCheckBoxColumn1.Name = "ExtendedDataGridViewCheckBoxColumn1"
        Me.ExtendedDataGridViewCheckBoxColumn1.ReadOnly = True
        Me.ExtendedDataGridViewCheckBoxColumn1.RessoureTag = "2288"
        Me.ExtendedDataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ExtendedDataGridViewCheckBoxColumn1.Width = 45
        '
        'ExtendedDataGridViewCheckBoxColumn2
        '
        Me.ExtendedDataGridViewCheckBoxColumn2.AllowedNull = True
        Me.ExtendedDataGridViewCheckBoxColumn2.HeaderText = "Frieren"
        Me.ExtendedDataGridViewCheckBoxColumn2.Name = "ExtendedDataGridViewCheckBoxColumn2"
        Me.ExtendedDataGridViewCheckBoxColumn2.ReadOnly = True
        Me.ExtendedDataGridViewCheckBoxColumn2.RessoureTag = "2289"
        Me.ExtendedDataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ExtendedDataGridViewCheckBoxColumn2.Width = 45
        '
        'ExtendedDataGridViewCheckBoxColumn3
        '
        Me.ExtendedDataGridViewCheckBoxColumn3.AllowedNull = True
        Me.ExtendedDataGridViewCheckBoxColumn3.HeaderText = "Sperre"
        Me.ExtendedDataGridViewCheckBoxColumn3.Name = "ExtendedDataGridViewCheckBoxColumn3"
        Me.ExtendedDataGridViewCheckBoxColumn3.ReadOnly = True
        Me.ExtendedDataGridViewCheckBoxColumn3.RessoureTag = "2293"
        Me.ExtendedDataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ExtendedDataGridViewCheckBoxColumn3.Width = 45
        '
        'ExtendedDataGridViewTextBoxColumn2
        '
        Me.ExtendedDataGridViewTextBoxColumn2.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn2.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn2.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn2.ButtonWidth = 26
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle6
        Me.ExtendedDataGridViewTextBoxColumn2.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn2.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn2.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn2.HeaderText = "Farbe"
        Me.ExtendedDataGridViewTextBoxColumn2.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn2.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn2.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn2.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn2.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn2.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn2.Name = "ExtendedDataGridViewTextBoxColumn2"
        Me.ExtendedDataGridViewTextBoxColumn2.ReadOnly = True
        Me.ExtendedDataGridViewTextBoxColumn2.RessoureTag = "2290"
        Me.ExtendedDataGridViewTextBoxColumn2.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn2.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn2.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.ExtendedDataGridViewTextBoxColumn2.Width = 45
        '
        'ExtendedDataGridViewTextBoxColumn3
        '
        Me.ExtendedDataGridViewTextBoxColumn3.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn3.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn3.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn3.ButtonWidth = 26
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle7
        Me.ExtendedDataGridViewTextBoxColumn3.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn3.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn3.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn3.HeaderText = "Linientyp"
        Me.ExtendedDataGridViewTextBoxColumn3.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn3.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn3.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn3.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn3.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn3.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn3.Name = "ExtendedDataGridViewTextBoxColumn3"
        Me.ExtendedDataGridViewTextBoxColumn3.ReadOnly = True
        Me.ExtendedDataGridViewTextBoxColumn3.RessoureTag = "2291"
        Me.ExtendedDataGridViewTextBoxColumn3.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn3.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn3.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'ExtendedDataGridViewTextBoxColumn4
        '
        Me.ExtendedDataGridViewTextBoxColumn4.AllowedBlank = True
        Me.ExtendedDataGridViewTextBoxColumn4.AllowedNull = True
        Me.ExtendedDataGridViewTextBoxColumn4.AutoTextAlign = True
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonHeight = 0
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonText = "..."
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonToolTipText = ""
        Me.ExtendedDataGridViewTextBoxColumn4.ButtonWidth = 26
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ExtendedDataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle8
        Me.ExtendedDataGridViewTextBoxColumn4.DialogDefaultPath = ""
        Me.ExtendedDataGridViewTextBoxColumn4.DialogDescription = "Ordner wählen"
        Me.ExtendedDataGridViewTextBoxColumn4.DialogFileName = ""
        Me.ExtendedDataGridViewTextBoxColumn4.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.ExtendedDataGridViewTextBoxColumn4.DialogTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.DialogTitle = "Datei wählen"
        Me.ExtendedDataGridViewTextBoxColumn4.HeaderText = "Beschreibung"
        Me.ExtendedDataGridViewTextBoxColumn4.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.ExtendedDataGridViewTextBoxColumn4.InvalidChar = ""
        Me.ExtendedDataGridViewTextBoxColumn4.InvalidCharTag = ""
        Me.ExtendedDataGridViewTextBoxColumn4.MaxLength = 32767
        Me.ExtendedDataGridViewTextBoxColumn4.MaxValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn4.MinValue = Nothing
        Me.ExtendedDataGridViewTextBoxColumn4.Name = "ExtendedDataGridViewTextBoxColumn4"
        Me.ExtendedDataGridViewTextBoxColumn4.ReadOnly = True
        Me.ExtendedDataGridViewTextBoxColumn4.RessoureTag = "2292"
        Me.ExtendedDataGridViewTextBoxColumn4.ShowButton = False
        Me.ExtendedDataGridViewTextBoxColumn4.ShowDialog = True
        Me.ExtendedDataGridViewTextBoxColumn4.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        '
        'cmdDelLayer
        '
        Me.cmdDelLayer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelLayer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelLayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelLayer.Enabled = False
        Me.cmdDelLayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelLayer.Location = New System.Drawing.Point(538, 173)
        Me.cmdDelLayer.Name = "cmdDelLayer"
        Me.cmdDelLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelLayer.Size = New System.Drawing.Size(85, 25)
        Me.cmdDelLayer.TabIndex = 41
        Me.cmdDelLayer.Tag = "2286"
        Me.cmdDelLayer.Text = "Entfernen"
        Me.cmdDelLayer.UseVisualStyleBackColor = False
        '
        'cmdAddLayer
        '
        Me.cmdAddLayer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddLayer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddLayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddLayer.Enabled = False
        Me.cmdAddLayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddLayer.Location = New System.Drawing.Point(538, 142)
        Me.cmdAddLayer.Name = "cmdAddLayer"
        Me.cmdAddLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddLayer.Size = New System.Drawing.Size(85, 25)
        Me.cmdAddLayer.TabIndex = 41
        Me.cmdAddLayer.Tag = "2285"
        Me.cmdAddLayer.Text = "Hinzufügen"
        Me.cmdAddLayer.UseVisualStyleBackColor = False
        '
        'frmLegendenLayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 468)
        Me.Controls.Add(Me.spcLayer)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.cmdAddLayer)
        Me.Controls.Add(Me.cmdDelLayer)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1500, 1250)
        Me.MinimumSize = New System.Drawing.Size(400, 340)
        Me.Name = "frmLegendenLayer"
        Me.Tag = "2280"
        Me.Text = "Auswahl Layer"
        Me.spcLayer.Panel1.ResumeLayout(False)
        Me.spcLayer.Panel1.PerformLayout()
        Me.spcLayer.Panel2.ResumeLayout(False)
        CType(Me.spcLayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcLayer.ResumeLayout(False)
        CType(Me.dgvLayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvExclude, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdSpeichern As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Friend WithEvents spcLayer As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvLayer As Belnotor.Applications.Controls.ExtendedDataGridView
    Friend WithEvents dgvExclude As Belnotor.Applications.Controls.ExtendedDataGridView
    Public WithEvents cmdDelLayer As System.Windows.Forms.Button
    Public WithEvents cmdAddLayer As System.Windows.Forms.Button
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents lblLayer As System.Windows.Forms.Label
    Friend WithEvents lblExclude As System.Windows.Forms.Label
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents colLayer As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents colOnOff As Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
    Friend WithEvents colFreeze As Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
    Friend WithEvents colLock As Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
    Friend WithEvents colColor As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents colLinetype As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents colDescription As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn1 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewCheckBoxColumn1 As Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
    Friend WithEvents ExtendedDataGridViewCheckBoxColumn2 As Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
    Friend WithEvents ExtendedDataGridViewCheckBoxColumn3 As Belnotor.Applications.Controls.ExtendedDataGridViewCheckBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn2 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn3 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents ExtendedDataGridViewTextBoxColumn4 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
End Class
