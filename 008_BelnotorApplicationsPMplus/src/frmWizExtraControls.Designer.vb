<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizExtraControls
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizExtraControls))
        Me.imgListNavigator = New System.Windows.Forms.ImageList(Me.components)
        Me.ctlNavigatorLabels = New Belnotor.Applications.Controls.ExtendedNavigatorControl()
        Me.lvNavigatorListView = New Belnotor.Applications.Controls.ExtendedNavigatorListView()
        Me.SuspendLayout()
        '
        'imgListNavigator
        '
        Me.imgListNavigator.ImageStream = CType(resources.GetObject("imgListNavigator.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListNavigator.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListNavigator.Images.SetKeyName(0, "Sel_0.ico")
        Me.imgListNavigator.Images.SetKeyName(1, "Sel_1.ico")
        Me.imgListNavigator.Images.SetKeyName(2, "Sel_3.ico")
        Me.imgListNavigator.Images.SetKeyName(3, "Sel_2.ico")
        '
        'ctlNavigatorLabels
        '
        Me.ctlNavigatorLabels.ActiveIcon = Nothing
        Me.ctlNavigatorLabels.ActivePage = 0
        Me.ctlNavigatorLabels.DisabledIcon = Nothing
        Me.ctlNavigatorLabels.IconLeft = 0
        Me.ctlNavigatorLabels.IconSize = New System.Drawing.Size(16, 16)
        Me.ctlNavigatorLabels.IconTop = 5
        Me.ctlNavigatorLabels.ItemDistance = 17
        Me.ctlNavigatorLabels.ItemLeft = 5
        Me.ctlNavigatorLabels.ItemTextColor = System.Drawing.SystemColors.ControlText
        Me.ctlNavigatorLabels.ItemTop = 8
        Me.ctlNavigatorLabels.LinkLabelList = CType(resources.GetObject("ctlNavigatorLabels.LinkLabelList"), System.Collections.Generic.Dictionary(Of Integer, String))
        Me.ctlNavigatorLabels.Location = New System.Drawing.Point(119, 39)
        Me.ctlNavigatorLabels.Name = "ctlNavigatorLabels"
        Me.ctlNavigatorLabels.PageIndexList = CType(resources.GetObject("ctlNavigatorLabels.PageIndexList"), System.Collections.Generic.Dictionary(Of Integer, Integer))
        Me.ctlNavigatorLabels.ShowIcons = False
        Me.ctlNavigatorLabels.Size = New System.Drawing.Size(155, 175)
        Me.ctlNavigatorLabels.StandardIcon = Nothing
        Me.ctlNavigatorLabels.TabIndex = 1
        '
        'lvNavigatorListView
        '
        Me.lvNavigatorListView.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvNavigatorListView.ActiveItemIndex = -1
        Me.lvNavigatorListView.ActivePageNr = -1
        Me.lvNavigatorListView.AutoBold = True
        Me.lvNavigatorListView.AutoClose = False
        Me.lvNavigatorListView.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lvNavigatorListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvNavigatorListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvNavigatorListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvNavigatorListView.HotTracking = True
        Me.lvNavigatorListView.HoverSelection = True
        Me.lvNavigatorListView.Location = New System.Drawing.Point(48, 26)
        Me.lvNavigatorListView.MultiSelect = False
        Me.lvNavigatorListView.Name = "lvNavigatorListView"
        Me.lvNavigatorListView.RowHeight = 17.5R
        Me.lvNavigatorListView.Size = New System.Drawing.Size(130, 62)
        Me.lvNavigatorListView.SmallImageList = Me.imgListNavigator
        Me.lvNavigatorListView.TabIndex = 0
        Me.lvNavigatorListView.Tag = "4030"
        Me.lvNavigatorListView.UseCompatibleStateImageBehavior = False
        Me.lvNavigatorListView.View = System.Windows.Forms.View.Details
        '
        'frmWizExtraControls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 297)
        Me.Controls.Add(Me.ctlNavigatorLabels)
        Me.Controls.Add(Me.lvNavigatorListView)
        Me.Name = "frmWizExtraControls"
        Me.Text = "frmWizExtraControls"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgListNavigator As System.Windows.Forms.ImageList
    Public WithEvents lvNavigatorListView As Belnotor.Applications.Controls.ExtendedNavigatorListView
    Public WithEvents ctlNavigatorLabels As Belnotor.Applications.Controls.ExtendedNavigatorControl
End Class
