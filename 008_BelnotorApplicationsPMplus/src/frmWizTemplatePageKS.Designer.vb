<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizTemplatePageKS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizTemplatePageKS))
        Me.lblLayout = New System.Windows.Forms.Label()
        Me.imgAligList = New System.Windows.Forms.ImageList(Me.components)
        Me.cboLayout = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.lstViewports = New Belnotor.Applications.Controls.ExtendedListView()
        Me.Bezeichnung = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Massstab = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AreaModel = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AreaLayout = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Winkel = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblPView = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblLayout
        '
        Me.lblLayout.BackColor = System.Drawing.SystemColors.Control
        Me.lblLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLayout.Location = New System.Drawing.Point(163, 85)
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLayout.Size = New System.Drawing.Size(65, 17)
        Me.lblLayout.TabIndex = 141
        Me.lblLayout.Tag = "4505"
        Me.lblLayout.Text = "Layout:"
        Me.lblLayout.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgAligList
        '
        Me.imgAligList.ImageStream = CType(resources.GetObject("imgAligList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAligList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgAligList.Images.SetKeyName(0, "Hochformat.ico")
        Me.imgAligList.Images.SetKeyName(1, "Querformat.ico")
        '
        'cboLayout
        '
        Me.cboLayout.AllowedBlank = True
        Me.cboLayout.AllowedNull = True
        Me.cboLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLayout.BackColor = System.Drawing.SystemColors.Window
        Me.cboLayout.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLayout.ButtonDistanceLeft = 3
        Me.cboLayout.ButtonDistanceTop = -3
        Me.cboLayout.ButtonHeight = 26
        Me.cboLayout.ButtonTag = ""
        Me.cboLayout.ButtonText = "Durchsuchen ..."
        Me.cboLayout.ButtonToolTipText = ""
        Me.cboLayout.ButtonWidth = 100
        Me.cboLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLayout.DeleteKeyText = ""
        Me.cboLayout.DeleteKeyValue = Nothing
        Me.cboLayout.DeleteTextValue = False
        Me.cboLayout.DialogDescription = "Ordner wählen"
        Me.cboLayout.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLayout.DialogTag = ""
        Me.cboLayout.DialogTitle = "Datei wählen"
        Me.cboLayout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLayout.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboLayout.InvalidChar = ""
        Me.cboLayout.InvalidCharTag = "7001"
        Me.cboLayout.Location = New System.Drawing.Point(234, 81)
        Me.cboLayout.MaxValue = Nothing
        Me.cboLayout.MinValue = Nothing
        Me.cboLayout.Name = "cboLayout"
        Me.cboLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLayout.ShowButton = False
        Me.cboLayout.ShowDialog = True
        Me.cboLayout.Size = New System.Drawing.Size(303, 21)
        Me.cboLayout.Sorted = True
        Me.cboLayout.TabIndex = 140
        Me.cboLayout.Tag = "4506"
        Me.cboLayout.TotalWidth = 406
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
        Me.WizardControl.DescriptionTag = "4382"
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
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wiztemplate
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
        Me.WizardControl.TitleTag = "4381"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'lstViewports
        '
        Me.lstViewports.AllowColumnReorder = True
        Me.lstViewports.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstViewports.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstViewports.ColorLight = System.Drawing.SystemColors.Window
        Me.lstViewports.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Bezeichnung, Me.Massstab, Me.AreaModel, Me.AreaLayout, Me.Winkel})
        Me.lstViewports.CorrectionLength = -4
        Me.lstViewports.CorrectionX = 21
        Me.lstViewports.CorrectionY = 68
        Me.lstViewports.FullRowSelect = True
        Me.lstViewports.HideSelection = False
        Me.lstViewports.ItemToolTipNamePosition = Belnotor.Applications.Controls.ExtendedListView.PositionType.Left
        Me.lstViewports.LabelEdit = True
        Me.lstViewports.Location = New System.Drawing.Point(234, 117)
        Me.lstViewports.MultiSelect = False
        Me.lstViewports.Name = "lstViewports"
        Me.lstViewports.ShowItemToolTips = True
        Me.lstViewports.Size = New System.Drawing.Size(303, 193)
        Me.lstViewports.TabIndex = 206
        Me.lstViewports.UniqueItemText = False
        Me.lstViewports.UseCompatibleStateImageBehavior = False
        Me.lstViewports.View = System.Windows.Forms.View.Details
        '
        'Bezeichnung
        '
        Me.Bezeichnung.Tag = "4500"
        Me.Bezeichnung.Text = "Bezeichnung"
        Me.Bezeichnung.Width = 128
        '
        'Massstab
        '
        Me.Massstab.Tag = "4501"
        Me.Massstab.Text = "Maßstab"
        '
        'AreaModel
        '
        Me.AreaModel.Tag = "4502"
        Me.AreaModel.Text = "Plangröße"
        '
        'AreaLayout
        '
        Me.AreaLayout.Tag = "4503"
        Me.AreaLayout.Text = "Fenstergröße "
        '
        'Winkel
        '
        Me.Winkel.Tag = "4504"
        Me.Winkel.Text = "Winkel"
        '
        'lblPView
        '
        Me.lblPView.BackColor = System.Drawing.SystemColors.Control
        Me.lblPView.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPView.Location = New System.Drawing.Point(150, 117)
        Me.lblPView.Name = "lblPView"
        Me.lblPView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPView.Size = New System.Drawing.Size(78, 17)
        Me.lblPView.TabIndex = 141
        Me.lblPView.Tag = "4507"
        Me.lblPView.Text = "Planfenster:"
        Me.lblPView.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmWizTemplatePageKS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.lstViewports)
        Me.Controls.Add(Me.lblPView)
        Me.Controls.Add(Me.lblLayout)
        Me.Controls.Add(Me.cboLayout)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizTemplatePageKS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4070"
        Me.Text = "Assistent - Vorlage wählen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardControl As Belnotor.Applications.PMplus.Wizard.WizardpageControl
    Public WithEvents lblLayout As System.Windows.Forms.Label
    Public WithEvents cboLayout As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents imgAligList As System.Windows.Forms.ImageList
    Friend WithEvents lstViewports As Belnotor.Applications.Controls.ExtendedListView
    Friend WithEvents Bezeichnung As System.Windows.Forms.ColumnHeader
    Friend WithEvents Massstab As System.Windows.Forms.ColumnHeader
    Friend WithEvents AreaModel As System.Windows.Forms.ColumnHeader
    Friend WithEvents AreaLayout As System.Windows.Forms.ColumnHeader
    Friend WithEvents Winkel As System.Windows.Forms.ColumnHeader
    Public WithEvents lblPView As System.Windows.Forms.Label
End Class
