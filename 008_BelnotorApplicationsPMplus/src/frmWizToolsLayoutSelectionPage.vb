' A wizard page that lists the drawing's layouts as checkable items and hands back the names of
' the checked ones. On first load it queries layout details, builds a keyed item dictionary and
' fills the list view. Buttons and context-menu entries check all items or invert the check state.
' A filter dialog is created on first use and then kept, and its condition is applied or removed
' from the list view.
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Wizard


Public Class frmWizToolsLayoutSelectionPage
#Region "Declarations"
    Private m_navctl As ExtendedNavigatorControl
    ''' <summary>
    ''' Stays Nothing until the first load builds it from the layout details.
    ''' </summary>
    Private m_layoutList As Dictionary(Of String, LayoutItem) = Nothing
    ''' <summary>
    ''' Set after the first fill, so the layout query and list fill run at most once per form
    ''' instance.
    ''' </summary>
    Private m_fillList As Boolean = False
    ''' <summary>
    ''' Created on the first filter click and reused afterwards, so the entered condition survives
    ''' between dialog openings.
    ''' </summary>
    Private m_filterMng As frmFilterManager
#End Region


#Region "Instanciated"
    Public Sub New()
        'Wir stellen sicher, dass die Eigenschaft InitializeComponent() aufgerufen wird
        InitializeComponent()
    End Sub
#End Region


#Region "Form and Control"
    Private Sub frmWizLayoutPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        basRessourcen.GetFormResStrings(Me, 1)
        If m_fillList = False Then
            Dim items As Dictionary(Of String, List(Of String)) = basMain.AcadObj.LayoutDetailList(Nothing)

            ' The portrait and landscape label texts have already been localized by the resource
            ' call above, so the items are built with translated orientation captions.
            m_layoutList = basFunctions.AddLayoutItems(items, lblPortrait.Text, lblLandscape.Text)
            basFunctions.FillLayoutList(lvLayouts, m_layoutList, cmsLayouts, lblPortrait.Text, lblLandscape.Text, True)
            m_fillList = True
        End If
    End Sub

    Public Function InitData() As Boolean
    End Function


    Private Sub frmWizLayoutPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
     Handles MyBase.FormClosing
        Try
            ' Any error while saving the form settings is swallowed so that closing is never
            ' blocked.
            basRessourcen.SaveFormsettings(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmWizLayoutPage_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    Private Function EnabledNavItems(ByVal mode As Boolean) As Boolean
        Try
            If m_navctl Is Nothing Then
                ' The navigator control is looked up on the first call and cached for later calls.
                m_navctl = WizardBase.GetNavigatorControlByForm(Me)
            End If
            If mode = True Then
                m_navctl.EnabledLinkLabelItems(True)
                ' After enabling every link item, item 8 is disabled again when no stamp exists or
                ' the stamp has no attributes.
                If basWizard.CadLayout.StempelExists = False Then
                    m_navctl.EnabledLinkLabelItems(False, 8)
                Else
                    If basWizard.CadLayout.Stempel.AttributesExists = False Then
                        m_navctl.EnabledLinkLabelItems(False, 8)
                    End If
                End If
            Else
                m_navctl.EnabledLinkLabelItems(False, 3, 9)
            End If

        Catch ex As Exception
            ' An exception anywhere above makes the function return True.
            Return True
        End Try
    End Function
#End Region


#Region "Public Methods"
    ''' <summary>
    ''' Collects the Name of each checked item in list order. Returns an empty list when nothing is
    ''' checked and Nothing if an exception occurs.
    ''' </summary>
    Public Function GetSelectedLayoutRefs() As List(Of String)
        Try
            Dim list As New List(Of String)
            For Each item As ListViewItem In lvLayouts.Items
                If (item.Checked = True) Then
                    list.Add(item.Name)
                End If
            Next
            Return list
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

#End Region

#Region "Listview"
    Private Sub lvLayouts_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvLayouts.ItemChecked
        Dim checkedItemCount As Integer = lvLayouts.CheckedItems.Count
    End Sub


#End Region


#Region "Context menu"
    Private Sub m_cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAll.Click, m_cmdSelectAll.Click
        For Each item As ListViewItem In lvLayouts.Items
            item.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Flips each item, so with 2 of 5 items checked the other 3 end up checked.
    ''' </summary>
    Private Sub m_cmdReverseSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click, m_cmdReverseSelection.Click
        For Each item As ListViewItem In lvLayouts.Items
            If item.Checked Then
                item.Checked = False
            Else
                item.Checked = True
            End If
        Next
    End Sub
#End Region

#Region "Filter"
    Private Sub cmdFilter_OnFilterButtonClicked(sender As Object, e As EventArgs) Handles cmdFilter.OnFilterButtonClicked
        If IsNothing(m_filterMng) Then
            ' The filter columns are derived from the list view once, when the manager is first
            ' built.
            m_filterMng = New frmFilterManager

            m_filterMng.CtlFilter.GenerateDataColInfoByListview(lvLayouts, True)
            m_filterMng.CtlFilter.FillFieldComboByDictionary()
            m_filterMng.CtlFilter.SetDefaultFilterItem(0, String.Empty, "=")
        End If

        m_filterMng.ShowDialog()

        ' The filter state changes only when the dialog reports confirmation.
        If m_filterMng.QueryButtonResult Then
            ' An empty condition switches the filter off; that state change shows all rows again.
            If m_filterMng.CtlFilter.SqlText <> String.Empty Then
                cmdFilter.FilterState = True
                m_filterMng.CtlFilter.FilteredListviewItems(lvLayouts)
            Else
                cmdFilter.FilterState = False
            End If
            ' Stripe colors are reapplied after every filter change.
            lvLayouts.AddStripColor()
        End If
    End Sub

    Private Sub cmdFilter_OnStateButtonClicked(sender As Object, e As EventArgs) Handles cmdFilter.OnStateButtonClicked
        ' The state button does nothing until the filter dialog has been opened once.
        If Not IsNothing(m_filterMng) Then
            If cmdFilter.FilterState Then
                m_filterMng.CtlFilter.FilteredListviewItems(lvLayouts)
            Else
                m_filterMng.CtlFilter.FilteredListviewItems(lvLayouts, False)
            End If
            lvLayouts.AddStripColor()
        End If
    End Sub
#End Region

End Class
