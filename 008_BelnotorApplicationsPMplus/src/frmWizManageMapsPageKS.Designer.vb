<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmWizManageMapsPageKS
	Inherits System.Windows.Forms.Form
#Region "Vom Windows Form-Designer generierter Code"

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	''' <summary>
	''' Required by the Windows Form Designer
	''' </summary>
	Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows-Formular-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows-Formular-Designer möglich.  Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizManageMapsPageKS))
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.imgAligList = New System.Windows.Forms.ImageList(Me.components)
		Me.cmdZoom = New System.Windows.Forms.Button()
		Me.dgvMaps = New Belnotor.Applications.Controls.ExtendedDataGridView()
		Me.mapref = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
		Me.maplayout = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
		Me.mapviewport = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
		Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
		Me.cmdDeleteAll = New System.Windows.Forms.Button()
		CType(Me.dgvMaps, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'imgAligList
		'
		Me.imgAligList.ImageStream = CType(resources.GetObject("imgAligList.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imgAligList.TransparentColor = System.Drawing.Color.Transparent
		Me.imgAligList.Images.SetKeyName(0, "Hochformat.ico")
		Me.imgAligList.Images.SetKeyName(1, "Querformat.ico")
		'
		'cmdZoom
		'
		Me.cmdZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdZoom.BackColor = System.Drawing.SystemColors.Control
		Me.cmdZoom.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZoom.Enabled = False
		Me.cmdZoom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZoom.Location = New System.Drawing.Point(9, 358)
		Me.cmdZoom.Name = "cmdZoom"
		Me.cmdZoom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZoom.Size = New System.Drawing.Size(84, 25)
		Me.cmdZoom.TabIndex = 209
		Me.cmdZoom.Tag = "4548"
		Me.cmdZoom.Text = "Zoom Karte"
		Me.cmdZoom.UseVisualStyleBackColor = False
		'
		'dgvMaps
		'
		Me.dgvMaps.AllowUserToAddRows = False
		Me.dgvMaps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvMaps.BackgroundColor = System.Drawing.SystemColors.Menu
		Me.dgvMaps.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.dgvMaps.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dgvMaps.ButtonHeightStrain = -2
		Me.dgvMaps.ButtonMovementX = -1
		Me.dgvMaps.ButtonMovementY = -1
		Me.dgvMaps.CellButtonTag = ""
		Me.dgvMaps.CellButtonText = "..."
		Me.dgvMaps.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
		Me.dgvMaps.ColorLight = System.Drawing.SystemColors.Window
		Me.dgvMaps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvMaps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mapref, Me.maplayout, Me.mapviewport})
		Me.dgvMaps.DeleteRowByKey = False
		Me.dgvMaps.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.dgvMaps.ErrorLabel = Nothing
		Me.dgvMaps.ErrorLabelMovementX = 0
		Me.dgvMaps.ErrorLabelMovementY = 2
		Me.dgvMaps.ErrorType = False
		Me.dgvMaps.FilterColumn = 0
		Me.dgvMaps.FilterPictureBox = Nothing
		Me.dgvMaps.FilterPictureMovementX = -2
		Me.dgvMaps.FilterPictureMovementY = 1
		Me.dgvMaps.ForeColorReadOnly = System.Drawing.SystemColors.ControlText
		Me.dgvMaps.Location = New System.Drawing.Point(234, 81)
		Me.dgvMaps.MultiSelect = False
		Me.dgvMaps.Name = "dgvMaps"
		Me.dgvMaps.RowTemplate.Height = 20
		Me.dgvMaps.Size = New System.Drawing.Size(303, 255)
		Me.dgvMaps.TabIndex = 210
		'
		'mapref
		'
		Me.mapref.AllowedBlank = True
		Me.mapref.AllowedNull = True
		Me.mapref.AutoTextAlign = True
		Me.mapref.ButtonHeight = 0
		Me.mapref.ButtonTag = ""
		Me.mapref.ButtonText = "..."
		Me.mapref.ButtonToolTipText = ""
		Me.mapref.ButtonWidth = 26
		Me.mapref.DataPropertyName = "mapref"
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
		Me.mapref.DefaultCellStyle = DataGridViewCellStyle4
		Me.mapref.DialogDescription = "Ordner wählen"
		Me.mapref.DialogFilter = "Alle Dateien (*.*)|*.*"
		Me.mapref.DialogTag = ""
		Me.mapref.DialogTitle = "Datei wählen"
		Me.mapref.HeaderText = "Handle"
		Me.mapref.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
		Me.mapref.InvalidChar = ""
		Me.mapref.InvalidCharTag = ""
		Me.mapref.MaxLength = 32767
		Me.mapref.MaxValue = Nothing
		Me.mapref.MinValue = Nothing
		Me.mapref.Name = "mapref"
		Me.mapref.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.mapref.RessoureTag = "4545"
		Me.mapref.ShowButton = False
		Me.mapref.ShowDialog = True
		Me.mapref.Visible = False
		'
		'maplayout
		'
		Me.maplayout.AllowedBlank = True
		Me.maplayout.AllowedNull = True
		Me.maplayout.AutoTextAlign = True
		Me.maplayout.ButtonHeight = 0
		Me.maplayout.ButtonTag = ""
		Me.maplayout.ButtonText = "..."
		Me.maplayout.ButtonToolTipText = ""
		Me.maplayout.ButtonWidth = 32
		Me.maplayout.DataPropertyName = "maplayout"
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
		Me.maplayout.DefaultCellStyle = DataGridViewCellStyle5
		Me.maplayout.DialogDescription = "Ordner wählen"
		Me.maplayout.DialogFilter = "Alle Dateien (*.*)|*.*"
		Me.maplayout.DialogTag = ""
		Me.maplayout.DialogTitle = "Datei wählen"
		Me.maplayout.HeaderText = "Kartenlayout"
		Me.maplayout.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
		Me.maplayout.InvalidChar = ""
		Me.maplayout.InvalidCharTag = ""
		Me.maplayout.MaxLength = 32767
		Me.maplayout.MaxValue = Nothing
		Me.maplayout.MinimumWidth = 25
		Me.maplayout.MinValue = Nothing
		Me.maplayout.Name = "maplayout"
		Me.maplayout.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.maplayout.RessoureTag = "4544"
		Me.maplayout.ShowButton = False
		Me.maplayout.ShowDialog = True
		Me.maplayout.Width = 125
		'
		'mapviewport
		'
		Me.mapviewport.AllowedBlank = True
		Me.mapviewport.AllowedNull = True
		Me.mapviewport.AutoTextAlign = True
		Me.mapviewport.ButtonHeight = 0
		Me.mapviewport.ButtonTag = ""
		Me.mapviewport.ButtonText = "..."
		Me.mapviewport.ButtonToolTipText = ""
		Me.mapviewport.ButtonWidth = 26
		Me.mapviewport.DataPropertyName = "mapviewport"
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
		Me.mapviewport.DefaultCellStyle = DataGridViewCellStyle6
		Me.mapviewport.DialogDescription = "Ordner wählen"
		Me.mapviewport.DialogFilter = "Alle Dateien (*.*)|*.*"
		Me.mapviewport.DialogTag = ""
		Me.mapviewport.DialogTitle = "Datei wählen"
		Me.mapviewport.HeaderText = "Planfenster"
		Me.mapviewport.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
		Me.mapviewport.InvalidChar = ""
		Me.mapviewport.InvalidCharTag = ""
		Me.mapviewport.MaxLength = 32767
		Me.mapviewport.MaxValue = Nothing
		Me.mapviewport.MinimumWidth = 22
		Me.mapviewport.MinValue = Nothing
		Me.mapviewport.Name = "mapviewport"
		Me.mapviewport.RessoureTag = "4543"
		Me.mapviewport.ShowButton = False
		Me.mapviewport.ShowDialog = True
		Me.mapviewport.Width = 125
		'
		'WizardControl
		'
		Me.WizardControl.BackButtonTag = "4001"
		Me.WizardControl.BackButtonText = "< &Zurück"
		Me.WizardControl.BackJumpPage = 0
		Me.WizardControl.ButtonValue = CType(0, Short)
		Me.WizardControl.CancelButtonTag = "4003"
		Me.WizardControl.CancelButtonText = "&Abbrechen"
		Me.WizardControl.CloseButtonTag = ""
		Me.WizardControl.DescriptionTag = "4542"
		Me.WizardControl.DescriptionText = "Beschreibung"
		Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
		Me.WizardControl.EnabledBackButton = True
		Me.WizardControl.EnabledCancelButton = True
		Me.WizardControl.EnabledHelpButton = True
		Me.WizardControl.EnabledNextButton = False
		Me.WizardControl.EnabledRepeatButton = True
		Me.WizardControl.EnabledSaveButton = True
		Me.WizardControl.FormCaption = "Parameter"
		Me.WizardControl.FormReturnValue = 0
		Me.WizardControl.HelpButtonTag = "4000"
		Me.WizardControl.HelpButtonText = "&Hilfe"
		Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizmanagemaps
		Me.WizardControl.HelpKey = 0
		Me.WizardControl.InfoTag = Nothing
		Me.WizardControl.InfoText = "Zusammenfassung"
		Me.WizardControl.Location = New System.Drawing.Point(0, 0)
		Me.WizardControl.Name = "WizardControl"
		Me.WizardControl.NextButtonTag = "4002"
		Me.WizardControl.NextButtonText = "&Weiter >"
		Me.WizardControl.NextJumpPage = 0
		Me.WizardControl.PageTypeValue = Belnotor.Applications.PMplus.Wizard.WizardpageControl.PageType.Wizard
		Me.WizardControl.ProgressBarCustomText = Nothing
		Me.WizardControl.ProgressBarHeight = 16
		Me.WizardControl.ProgressBarTextColor = System.Drawing.Color.Black
		Me.WizardControl.ProgressBarTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.WizardControl.ProgressBarTextPositionY = 3.0R
		Me.WizardControl.ProtocolBottom = 11
		Me.WizardControl.ProtocolLeft = 11
		Me.WizardControl.RepeatButtonTag = "4018"
		Me.WizardControl.RepeatButtonText = "Vorgang wiederholen"
		Me.WizardControl.SaveButtonTag = "401"
		Me.WizardControl.SaveButtonText = "Protokoll"
		Me.WizardControl.ShowHelpButton = True
		Me.WizardControl.ShowPicture = False
		Me.WizardControl.ShowProgressBar = False
		Me.WizardControl.ShowProgressBarText = True
		Me.WizardControl.ShowProtocol = False
		Me.WizardControl.ShowRepeatButton = False
		Me.WizardControl.ShowResultinfo = False
		Me.WizardControl.ShowSaveButton = False
		Me.WizardControl.Size = New System.Drawing.Size(559, 392)
		Me.WizardControl.TabIndex = 0
		Me.WizardControl.TitleTag = "4541"
		Me.WizardControl.TitleText = "Titel"
		Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
		'
		'cmdDeleteAll
		'
		Me.cmdDeleteAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdDeleteAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeleteAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeleteAll.Enabled = False
		Me.cmdDeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeleteAll.Location = New System.Drawing.Point(99, 358)
		Me.cmdDeleteAll.Name = "cmdDeleteAll"
		Me.cmdDeleteAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeleteAll.Size = New System.Drawing.Size(84, 25)
		Me.cmdDeleteAll.TabIndex = 209
		Me.cmdDeleteAll.Tag = "4610"
		Me.cmdDeleteAll.Text = "Alle löschen"
		Me.cmdDeleteAll.UseVisualStyleBackColor = False
		'
		'frmWizManageMapsPageKS
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(559, 392)
		Me.Controls.Add(Me.cmdDeleteAll)
		Me.Controls.Add(Me.cmdZoom)
		Me.Controls.Add(Me.dgvMaps)
		Me.Controls.Add(Me.WizardControl)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(575, 430)
		Me.Name = "frmWizManageMapsPageKS"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "4540"
		Me.Text = "Assistent - Layouts verwalten"
		CType(Me.dgvMaps, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents WizardControl As Belnotor.Applications.PMplus.Wizard.WizardpageControl
	Friend WithEvents imgAligList As System.Windows.Forms.ImageList
	Public WithEvents cmdZoom As System.Windows.Forms.Button
	Friend WithEvents dgvMaps As Belnotor.Applications.Controls.ExtendedDataGridView
	Friend WithEvents mapref As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
	Friend WithEvents maplayout As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
	Friend WithEvents mapviewport As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
	Public WithEvents cmdDeleteAll As System.Windows.Forms.Button
#End Region
End Class
