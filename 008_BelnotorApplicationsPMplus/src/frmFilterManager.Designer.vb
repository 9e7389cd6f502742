<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilterManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFilterManager))
        Me.CtlFilter = New Belnotor.Applications.Controls.ExtendedFilterControl()
        Me.SuspendLayout()
        '
        'CtlFilter
        '
        Me.CtlFilter.AutoToggleListType = False
        Me.CtlFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlFilter.ExistingSqlString = ""
        Me.CtlFilter.Location = New System.Drawing.Point(0, 0)
        Me.CtlFilter.Name = "CtlFilter"
        Me.CtlFilter.QueryButtonResult = Belnotor.Applications.Controls.ExtendedFilterControl.ButtonResult.Cancel
        Me.CtlFilter.QueryDataSorceType = Belnotor.Applications.Controls.ExtendedFilterControl.DataSorceType.None
        Me.CtlFilter.QueryDataTable = Nothing
        Me.CtlFilter.QueryDataView = Nothing
        Me.CtlFilter.QueryListType = Belnotor.Applications.Controls.ExtendedFilterControl.ListType.Extended
        Me.CtlFilter.QueryListViewItems = Nothing
        Me.CtlFilter.Size = New System.Drawing.Size(444, 152)
        Me.CtlFilter.SqlText = ""
        Me.CtlFilter.TabIndex = 0
        Me.CtlFilter.TagButtonAddGroup = ""
        Me.CtlFilter.TagButtonCalendar = ""
        Me.CtlFilter.TagButtonCancel = ""
        Me.CtlFilter.TagButtonDelete = ""
        Me.CtlFilter.TagButtonExtended = "1900"
        Me.CtlFilter.TagButtonHelp = ""
        Me.CtlFilter.TagButtonNew = ""
        Me.CtlFilter.TagButtonOk = ""
        Me.CtlFilter.TagButtonSingle = "1901"
        Me.CtlFilter.TagButtonUpdate = ""
        Me.CtlFilter.TagCheckboxNot = Nothing
        Me.CtlFilter.TagComboboxCompare = Nothing
        Me.CtlFilter.TagComboboxConnect = Nothing
        Me.CtlFilter.TagComboboxField = Nothing
        Me.CtlFilter.TagComboboxValue = Nothing
        Me.CtlFilter.TagGroupConnect = Nothing
        Me.CtlFilter.TagGroupFilter = Nothing
        Me.CtlFilter.TagGroupQuery = Nothing
        Me.CtlFilter.TagLabelFalse = Nothing
        Me.CtlFilter.TagLabelField = Nothing
        Me.CtlFilter.TagLabelTrue = Nothing
        Me.CtlFilter.TagLabelValue = Nothing
        Me.CtlFilter.TagListviewSqlString = Nothing
        Me.CtlFilter.VisibleToggleExtended = True
        '
        'frmFilterManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 152)
        Me.Controls.Add(Me.CtlFilter)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFilterManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmFilterExtended"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CtlFilter As Belnotor.Applications.Controls.ExtendedFilterControl
End Class
