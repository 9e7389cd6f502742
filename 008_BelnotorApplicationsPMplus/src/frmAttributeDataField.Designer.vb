<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttributeDataField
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttributeDataField))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.spcSelect = New System.Windows.Forms.SplitContainer()
        Me.lstAttributes = New Belnotor.Applications.Controls.ExtendedListView()
        Me.Attributes = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstDatafields = New Belnotor.Applications.Controls.ExtendedListView()
        Me.Datafields = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Datatype = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.grpFieldType = New System.Windows.Forms.GroupBox()
        Me.grpFormat = New System.Windows.Forms.GroupBox()
        Me.lblTextFormat = New System.Windows.Forms.Label()
        Me.lblDateFormat = New System.Windows.Forms.Label()
        Me.lblNumFormat = New System.Windows.Forms.Label()
        Me.cboDateFormat = New Belnotor.Applications.Controls.ExtendedFormatComboBox()
        Me.cboTextFormat = New Belnotor.Applications.Controls.ExtendedFormatComboBox()
        Me.cboNumFormat = New Belnotor.Applications.Controls.ExtendedFormatComboBox()
        Me.grpParams = New System.Windows.Forms.GroupBox()
        Me.cboOperatr = New System.Windows.Forms.ComboBox()
        Me.optOr = New System.Windows.Forms.RadioButton()
        Me.optAnd = New System.Windows.Forms.RadioButton()
        Me.optType1 = New System.Windows.Forms.RadioButton()
        Me.optType0 = New System.Windows.Forms.RadioButton()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.cmdHelp = New System.Windows.Forms.Button()
        CType(Me.spcSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcSelect.Panel1.SuspendLayout()
        Me.spcSelect.Panel2.SuspendLayout()
        Me.spcSelect.SuspendLayout()
        Me.grpFieldType.SuspendLayout()
        Me.grpFormat.SuspendLayout()
        Me.grpParams.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(297, 341)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.Tag = "6305"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(384, 341)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 18
        Me.cmdAbbruch.Tag = "6306"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'spcSelect
        '
        Me.spcSelect.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcSelect.Location = New System.Drawing.Point(10, 34)
        Me.spcSelect.Name = "spcSelect"
        '
        'spcSelect.Panel1
        '
        Me.spcSelect.Panel1.Controls.Add(Me.lstAttributes)
        '
        'spcSelect.Panel2
        '
        Me.spcSelect.Panel2.Controls.Add(Me.lstDatafields)
        Me.spcSelect.Size = New System.Drawing.Size(545, 204)
        Me.spcSelect.SplitterDistance = 253
        Me.spcSelect.TabIndex = 23
        '
        'lstAttributes
        '
        Me.lstAttributes.AllowColumnReorder = True
        Me.lstAttributes.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstAttributes.ColorLight = System.Drawing.SystemColors.Window
        Me.lstAttributes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Attributes})
        Me.lstAttributes.CorrectionLength = 0
        Me.lstAttributes.CorrectionX = 0
        Me.lstAttributes.CorrectionY = 0
        Me.lstAttributes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAttributes.FullRowSelect = True
        Me.lstAttributes.HideSelection = False
        Me.lstAttributes.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Right
        Me.lstAttributes.LabelEdit = True
        Me.lstAttributes.Location = New System.Drawing.Point(0, 0)
        Me.lstAttributes.MultiSelect = False
        Me.lstAttributes.Name = "lstAttributes"
        Me.lstAttributes.Size = New System.Drawing.Size(253, 204)
        Me.lstAttributes.TabIndex = 0
        Me.lstAttributes.UniqueItemText = False
        Me.lstAttributes.UseCompatibleStateImageBehavior = False
        Me.lstAttributes.View = System.Windows.Forms.View.Details
        '
        'Attributes
        '
        Me.Attributes.Tag = "6310"
        Me.Attributes.Width = 200
        '
        'lstDatafields
        '
        Me.lstDatafields.AllowColumnReorder = True
        Me.lstDatafields.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstDatafields.ColorLight = System.Drawing.SystemColors.Window
        Me.lstDatafields.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Datafields, Me.Datatype})
        Me.lstDatafields.CorrectionLength = 0
        Me.lstDatafields.CorrectionX = 0
        Me.lstDatafields.CorrectionY = 0
        Me.lstDatafields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDatafields.FullRowSelect = True
        Me.lstDatafields.HideSelection = False
        Me.lstDatafields.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Right
        Me.lstDatafields.LabelEdit = True
        Me.lstDatafields.Location = New System.Drawing.Point(0, 0)
        Me.lstDatafields.MultiSelect = False
        Me.lstDatafields.Name = "lstDatafields"
        Me.lstDatafields.Size = New System.Drawing.Size(288, 204)
        Me.lstDatafields.TabIndex = 0
        Me.lstDatafields.UniqueItemText = False
        Me.lstDatafields.UseCompatibleStateImageBehavior = False
        Me.lstDatafields.View = System.Windows.Forms.View.Details
        '
        'Datafields
        '
        Me.Datafields.Tag = "6311"
        Me.Datafields.Width = 144
        '
        'Datatype
        '
        Me.Datatype.Tag = "6312"
        Me.Datatype.Width = 79
        '
        'grpFieldType
        '
        Me.grpFieldType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFieldType.Controls.Add(Me.grpFormat)
        Me.grpFieldType.Controls.Add(Me.grpParams)
        Me.grpFieldType.Controls.Add(Me.optType1)
        Me.grpFieldType.Controls.Add(Me.optType0)
        Me.grpFieldType.Location = New System.Drawing.Point(10, 244)
        Me.grpFieldType.Name = "grpFieldType"
        Me.grpFieldType.Size = New System.Drawing.Size(545, 81)
        Me.grpFieldType.TabIndex = 24
        Me.grpFieldType.TabStop = False
        Me.grpFieldType.Tag = "6301"
        Me.grpFieldType.Text = "GroupBox1"
        '
        'grpFormat
        '
        Me.grpFormat.Controls.Add(Me.lblTextFormat)
        Me.grpFormat.Controls.Add(Me.lblDateFormat)
        Me.grpFormat.Controls.Add(Me.lblNumFormat)
        Me.grpFormat.Controls.Add(Me.cboDateFormat)
        Me.grpFormat.Controls.Add(Me.cboTextFormat)
        Me.grpFormat.Controls.Add(Me.cboNumFormat)
        Me.grpFormat.Location = New System.Drawing.Point(223, 12)
        Me.grpFormat.Name = "grpFormat"
        Me.grpFormat.Size = New System.Drawing.Size(276, 57)
        Me.grpFormat.TabIndex = 165
        Me.grpFormat.TabStop = False
        Me.grpFormat.Tag = "6313"
        Me.grpFormat.Text = "GroupBox1"
        Me.grpFormat.Visible = False
        '
        'lblTextFormat
        '
        Me.lblTextFormat.Location = New System.Drawing.Point(17, 24)
        Me.lblTextFormat.Name = "lblTextFormat"
        Me.lblTextFormat.Size = New System.Drawing.Size(86, 19)
        Me.lblTextFormat.TabIndex = 165
        Me.lblTextFormat.Tag = "6318"
        Me.lblTextFormat.Text = "Textformat:"
        Me.lblTextFormat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDateFormat
        '
        Me.lblDateFormat.Location = New System.Drawing.Point(17, 24)
        Me.lblDateFormat.Name = "lblDateFormat"
        Me.lblDateFormat.Size = New System.Drawing.Size(86, 19)
        Me.lblDateFormat.TabIndex = 165
        Me.lblDateFormat.Tag = "6314"
        Me.lblDateFormat.Text = "Datumsformat:"
        Me.lblDateFormat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNumFormat
        '
        Me.lblNumFormat.Location = New System.Drawing.Point(17, 24)
        Me.lblNumFormat.Name = "lblNumFormat"
        Me.lblNumFormat.Size = New System.Drawing.Size(86, 19)
        Me.lblNumFormat.TabIndex = 165
        Me.lblNumFormat.Tag = "6316"
        Me.lblNumFormat.Text = "Zahlenformat:"
        Me.lblNumFormat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboDateFormat
        '
        Me.cboDateFormat.DisplayMember = "Text"
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.InputType = Belnotor.Applications.Controls.ExtendedFormatComboBox.ValueType.Date
        Me.cboDateFormat.ItemBlankText = "#"
        Me.cboDateFormat.ItemTags = "9060;;9000;;9001;;9002;;9003;;9004;;9005;"
        Me.cboDateFormat.ItemValues = ""
        Me.cboDateFormat.Location = New System.Drawing.Point(109, 21)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(140, 21)
        Me.cboDateFormat.TabIndex = 164
        Me.cboDateFormat.Tag = "6315"
        Me.cboDateFormat.ValueMember = "Value"
        '
        'cboTextFormat
        '
        Me.cboTextFormat.DisplayMember = "Text"
        Me.cboTextFormat.FormattingEnabled = True
        Me.cboTextFormat.InputType = Belnotor.Applications.Controls.ExtendedFormatComboBox.ValueType.Text
        Me.cboTextFormat.ItemBlankText = "#"
        Me.cboTextFormat.ItemTags = "9060;;9040;;9041;;9042;;9043;;9044;"
        Me.cboTextFormat.ItemValues = ""
        Me.cboTextFormat.Location = New System.Drawing.Point(109, 21)
        Me.cboTextFormat.Name = "cboTextFormat"
        Me.cboTextFormat.Size = New System.Drawing.Size(140, 21)
        Me.cboTextFormat.TabIndex = 164
        Me.cboTextFormat.Tag = "6319"
        Me.cboTextFormat.ValueMember = "Value"
        '
        'cboNumFormat
        '
        Me.cboNumFormat.DisplayMember = "Text"
        Me.cboNumFormat.FormattingEnabled = True
        Me.cboNumFormat.InputType = Belnotor.Applications.Controls.ExtendedFormatComboBox.ValueType.Text
        Me.cboNumFormat.ItemBlankText = "#"
        Me.cboNumFormat.ItemTags = "9060;;9020;;9021;;9022;;9023;"
        Me.cboNumFormat.ItemValues = ""
        Me.cboNumFormat.Location = New System.Drawing.Point(109, 21)
        Me.cboNumFormat.Name = "cboNumFormat"
        Me.cboNumFormat.Size = New System.Drawing.Size(140, 21)
        Me.cboNumFormat.TabIndex = 164
        Me.cboNumFormat.Tag = "6317"
        Me.cboNumFormat.ValueMember = "Value"
        '
        'grpParams
        '
        Me.grpParams.Controls.Add(Me.cboOperatr)
        Me.grpParams.Controls.Add(Me.optOr)
        Me.grpParams.Controls.Add(Me.optAnd)
        Me.grpParams.Location = New System.Drawing.Point(223, 12)
        Me.grpParams.Name = "grpParams"
        Me.grpParams.Size = New System.Drawing.Size(249, 57)
        Me.grpParams.TabIndex = 2
        Me.grpParams.TabStop = False
        Me.grpParams.Tag = "6307"
        Me.grpParams.Text = "GroupBox1"
        '
        'cboOperatr
        '
        Me.cboOperatr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperatr.FormattingEnabled = True
        Me.cboOperatr.Items.AddRange(New Object() {"=", ">", ">=", "<", "<=", "<>"})
        Me.cboOperatr.Location = New System.Drawing.Point(169, 20)
        Me.cboOperatr.Name = "cboOperatr"
        Me.cboOperatr.Size = New System.Drawing.Size(51, 21)
        Me.cboOperatr.TabIndex = 3
        '
        'optOr
        '
        Me.optOr.AutoSize = True
        Me.optOr.Location = New System.Drawing.Point(89, 21)
        Me.optOr.Name = "optOr"
        Me.optOr.Size = New System.Drawing.Size(36, 17)
        Me.optOr.TabIndex = 2
        Me.optOr.Text = "Or"
        Me.optOr.UseVisualStyleBackColor = True
        '
        'optAnd
        '
        Me.optAnd.AutoSize = True
        Me.optAnd.Checked = True
        Me.optAnd.Location = New System.Drawing.Point(21, 21)
        Me.optAnd.Name = "optAnd"
        Me.optAnd.Size = New System.Drawing.Size(44, 17)
        Me.optAnd.TabIndex = 2
        Me.optAnd.TabStop = True
        Me.optAnd.Text = "And"
        Me.optAnd.UseVisualStyleBackColor = True
        '
        'optType1
        '
        Me.optType1.AutoSize = True
        Me.optType1.Location = New System.Drawing.Point(21, 48)
        Me.optType1.Name = "optType1"
        Me.optType1.Size = New System.Drawing.Size(131, 17)
        Me.optType1.TabIndex = 0
        Me.optType1.Tag = "6303"
        Me.optType1.Text = "Datenfeld zur Filterung"
        Me.optType1.UseVisualStyleBackColor = True
        '
        'optType0
        '
        Me.optType0.AutoSize = True
        Me.optType0.Checked = True
        Me.optType0.Location = New System.Drawing.Point(21, 21)
        Me.optType0.Name = "optType0"
        Me.optType0.Size = New System.Drawing.Size(157, 17)
        Me.optType0.TabIndex = 0
        Me.optType0.TabStop = True
        Me.optType0.Tag = "6302"
        Me.optType0.Text = "Ausgabe über Block-Attribut"
        Me.optType0.UseVisualStyleBackColor = True
        '
        'txtLabel
        '
        Me.txtLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabel.Location = New System.Drawing.Point(11, 12)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.ReadOnly = True
        Me.txtLabel.Size = New System.Drawing.Size(544, 20)
        Me.txtLabel.TabIndex = 26
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(471, 341)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 27
        Me.cmdHelp.Tag = "403"
        Me.cmdHelp.Text = "&Hilfe"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'frmAttributeDataField
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 377)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.grpFieldType)
        Me.Controls.Add(Me.spcSelect)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(580, 375)
        Me.Name = "frmAttributeDataField"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "6300"
        Me.Text = "frmAttributeDataField"
        Me.spcSelect.Panel1.ResumeLayout(False)
        Me.spcSelect.Panel2.ResumeLayout(False)
        CType(Me.spcSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcSelect.ResumeLayout(False)
        Me.grpFieldType.ResumeLayout(False)
        Me.grpFieldType.PerformLayout()
        Me.grpFormat.ResumeLayout(False)
        Me.grpParams.ResumeLayout(False)
        Me.grpParams.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Friend WithEvents spcSelect As System.Windows.Forms.SplitContainer
    Friend WithEvents lstAttributes As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents lstDatafields As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents Attributes As System.Windows.Forms.ColumnHeader
    Friend WithEvents Datafields As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpFieldType As System.Windows.Forms.GroupBox
    Friend WithEvents optType1 As System.Windows.Forms.RadioButton
    Friend WithEvents optType0 As System.Windows.Forms.RadioButton
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents Datatype As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpParams As System.Windows.Forms.GroupBox
    Friend WithEvents optOr As System.Windows.Forms.RadioButton
    Friend WithEvents optAnd As System.Windows.Forms.RadioButton
    Friend WithEvents cboOperatr As System.Windows.Forms.ComboBox
    Friend WithEvents cboDateFormat As Belnotor.Applications.Controls.ExtendedFormatComboBox
    Friend WithEvents cboNumFormat As Belnotor.Applications.Controls.ExtendedFormatComboBox
    Friend WithEvents cboTextFormat As Belnotor.Applications.Controls.ExtendedFormatComboBox
    Friend WithEvents grpFormat As System.Windows.Forms.GroupBox
    Friend WithEvents lblDateFormat As System.Windows.Forms.Label
    Friend WithEvents lblNumFormat As System.Windows.Forms.Label
    Friend WithEvents lblTextFormat As System.Windows.Forms.Label
    Public WithEvents cmdHelp As System.Windows.Forms.Button
End Class
