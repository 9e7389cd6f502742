<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataConnection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataConnection))
        Me.imgListData = New System.Windows.Forms.ImageList(Me.components)
        Me.trvConnection = New System.Windows.Forms.TreeView()
        Me.lblDatasource = New System.Windows.Forms.Label()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.lblDatatable = New System.Windows.Forms.Label()
        Me.lblDataConnection = New System.Windows.Forms.Label()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtFind = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.SuspendLayout()
        '
        'imgListData
        '
        Me.imgListData.ImageStream = CType(resources.GetObject("imgListData.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListData.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListData.Images.SetKeyName(0, "SelectItem")
        Me.imgListData.Images.SetKeyName(1, "Datasource")
        Me.imgListData.Images.SetKeyName(2, "Dataserver")
        Me.imgListData.Images.SetKeyName(3, "Database")
        Me.imgListData.Images.SetKeyName(4, "Datatable")
        '
        'trvConnection
        '
        Me.trvConnection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.trvConnection.ImageIndex = 0
        Me.trvConnection.ImageList = Me.imgListData
        Me.trvConnection.Location = New System.Drawing.Point(12, 28)
        Me.trvConnection.Name = "trvConnection"
        Me.trvConnection.SelectedImageIndex = 0
        Me.trvConnection.ShowNodeToolTips = True
        Me.trvConnection.Size = New System.Drawing.Size(460, 245)
        Me.trvConnection.TabIndex = 0
        '
        'lblDatasource
        '
        Me.lblDatasource.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDatasource.AutoSize = True
        Me.lblDatasource.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDatasource.Location = New System.Drawing.Point(20, 295)
        Me.lblDatasource.Name = "lblDatasource"
        Me.lblDatasource.Size = New System.Drawing.Size(25, 13)
        Me.lblDatasource.TabIndex = 198
        Me.lblDatasource.Tag = "6100"
        Me.lblDatasource.Text = "Info"
        Me.lblDatasource.Visible = False
        '
        'lblServer
        '
        Me.lblServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblServer.AutoSize = True
        Me.lblServer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblServer.Location = New System.Drawing.Point(51, 295)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(25, 13)
        Me.lblServer.TabIndex = 198
        Me.lblServer.Tag = "6101"
        Me.lblServer.Text = "Info"
        Me.lblServer.Visible = False
        '
        'lblDatabase
        '
        Me.lblDatabase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDatabase.Location = New System.Drawing.Point(82, 295)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(25, 13)
        Me.lblDatabase.TabIndex = 198
        Me.lblDatabase.Tag = "6102"
        Me.lblDatabase.Text = "Info"
        Me.lblDatabase.Visible = False
        '
        'lblDatatable
        '
        Me.lblDatatable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDatatable.AutoSize = True
        Me.lblDatatable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDatatable.Location = New System.Drawing.Point(113, 295)
        Me.lblDatatable.Name = "lblDatatable"
        Me.lblDatatable.Size = New System.Drawing.Size(25, 13)
        Me.lblDatatable.TabIndex = 198
        Me.lblDatatable.Tag = "6103"
        Me.lblDatatable.Text = "Info"
        Me.lblDatatable.Visible = False
        '
        'lblDataConnection
        '
        Me.lblDataConnection.AutoSize = True
        Me.lblDataConnection.Location = New System.Drawing.Point(12, 9)
        Me.lblDataConnection.Name = "lblDataConnection"
        Me.lblDataConnection.Size = New System.Drawing.Size(36, 13)
        Me.lblDataConnection.TabIndex = 199
        Me.lblDataConnection.Tag = "6001"
        Me.lblDataConnection.Text = "Daten"
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.Location = New System.Drawing.Point(127, 283)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(25, 25)
        Me.cmdFind.TabIndex = 210
        Me.cmdFind.Tag = "6021"
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 288)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 208
        Me.Label1.Tag = "6020"
        Me.Label1.Text = "Suche:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(304, 283)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 207
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(391, 283)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 206
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Enabled = False
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(217, 283)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 205
        Me.cmdOK.Tag = "6010"
        Me.cmdOK.Text = "&Wählen"
        Me.cmdOK.UseVisualStyleBackColor = False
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
        Me.txtFind.DefaultNumericValue = 0.0R
        Me.txtFind.DialogDescription = "Ordner wählen"
        Me.txtFind.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtFind.DialogTag = ""
        Me.txtFind.DialogTitle = "Datei wählen"
        Me.txtFind.ErrorTag = ""
        Me.txtFind.ErrorText = "Ungültiger Wert!"
        Me.txtFind.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtFind.InvalidChar = ""
        Me.txtFind.InvalidCharTag = ""
        Me.txtFind.Location = New System.Drawing.Point(65, 285)
        Me.txtFind.MaxValue = CType(Nothing, System.Nullable(Of Long))
        Me.txtFind.MinValue = CType(Nothing, System.Nullable(Of Long))
        Me.txtFind.Name = "txtFind"
        Me.txtFind.ShowButton = False
        Me.txtFind.ShowDialog = True
        Me.txtFind.Size = New System.Drawing.Size(62, 20)
        Me.txtFind.TabIndex = 209
        Me.txtFind.TotalWidth = 165
        '
        'frmDataConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 317)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.txtFind)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblDataConnection)
        Me.Controls.Add(Me.lblDatatable)
        Me.Controls.Add(Me.lblDatabase)
        Me.Controls.Add(Me.lblServer)
        Me.Controls.Add(Me.lblDatasource)
        Me.Controls.Add(Me.trvConnection)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 300)
        Me.Name = "frmDataConnection"
        Me.Tag = "6000"
        Me.Text = "frmDataConnections"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imgListData As System.Windows.Forms.ImageList
    Friend WithEvents trvConnection As System.Windows.Forms.TreeView
    Friend WithEvents lblDatasource As System.Windows.Forms.Label
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents lblDatatable As System.Windows.Forms.Label
    Friend WithEvents lblDataConnection As System.Windows.Forms.Label
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents txtFind As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
End Class
