' Lets the user pick one or more layouts from a checked list view, with optional filtering, and
' report which ones were confirmed. The caller hands over layout details through
' AddLayoutListItems before the form loads, because the Load handler passes the stored
' m_layoutList and the portrait and landscape label texts to FillLayoutList. After the form
' closes, the caller reads SelectMode to tell a confirmation from a cancel, and
' GetSelectedLayoutRefs to get the names of the checked items. A lazily created filter manager
' narrows the visible rows, and stripe colouring is reapplied after each filter change.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Public Class frmLayoutSelection

    ''' <summary>
    ''' Becomes True only through the OK button or a double-click on the list, so closing by Cancel
    ''' or the window frame leaves it False.
    ''' </summary>
    Private m_selectMode As Boolean = False

#Region "Properties"

    ''' <summary>
    ''' Gets or sets if in the form the ok button or cancel was pressed
    ''' </summary>
    Public Property SelectMode() As Boolean
        Get
            Return m_selectMode
        End Get
        Set(ByVal Value As Boolean)
            m_selectMode = Value
        End Set
    End Property

#End Region

#Region "Membervariables"
    ''' <summary>
    ''' Filled by AddLayoutListItems and read only when the form loads, so it stays Nothing if that
    ''' call is skipped or throws.
    ''' </summary>
    Private m_layoutList As Dictionary(Of String, PMplus.Common.LayoutItem) = Nothing
    ''' <summary>
    ''' Created on the first filter click and then reused, so filter settings carry over between
    ''' openings of the filter dialog.
    ''' </summary>
    Private m_filterMng As PMplus.frmFilterManager
#End Region

    Private Sub frmLayoutSelection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetFormResStrings(Me)
        FillLayoutList(Me.lvLayouts, m_layoutList, Me.cmsLayouts, Me.lblPortrait.Text, Me.lblLandscape.Text, True)

    End Sub


    Private Sub frmLayoutSelection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including OK, Cancel and double-click.
        SaveFormsettings(Me)
    End Sub

    Private Sub cmdAbbruch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        m_selectMode = True
        Me.Close()
    End Sub

    Private Sub ctlLayout_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lvLayouts_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvLayouts.ItemChecked
        ' Keeps OK usable only while at least one layout is checked; the select-all and reverse
        ' buttons also pass through here, because each Checked change raises this event.
        If Me.lvLayouts.CheckedItems.Count > 0 Then
            Me.cmdOK.Enabled = True
        Else
            Me.cmdOK.Enabled = False
        End If
    End Sub

#Region "Functions"

    ''' <summary>
    ''' Adds the layouts to select from into the form
    ''' </summary>
    ''' <param name="layoutDetailList">Dictionary containing the layoutref as key and as value a list with the layout details</param>
    ''' <returns>boolean indicating success or failure</returns>
    Public Function AddLayoutListItems(ByVal layoutDetailList As Dictionary(Of String, List(Of String))) As Boolean
        Dim funcrc As Boolean = False
        Try
            ' The portrait and landscape label texts are passed in so the built items use the
            ' form's localized wording.
            m_layoutList = AddLayoutItems(layoutDetailList, lblPortrait.Text, lblLandscape.Text)
        Catch ex As Exception
            funcrc = True
        End Try

        Return funcrc
    End Function

    ''' <summary>
    ''' Returns the references of the selected layouts
    ''' </summary>
    ''' <returns>liste of layoutrefs</returns>
    Public Function GetSelectedLayoutRefs() As List(Of String)
        Dim resultList As New List(Of String)

        Try
            ' Walks every item in the list view, not just the selected rows, and returns each
            ' checked item's Name as its layout reference.
            For Each item As ListViewItem In lvLayouts.Items
                If item.Checked Then
                    resultList.Add(item.Name)
                End If
            Next
        Catch ex As Exception
            ' On an exception the caller gets Nothing rather than a partial list.
            resultList = Nothing
        End Try

        Return resultList
    End Function

#End Region

#Region "Eventhandling"

    Private Sub lvLayouts_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lvLayouts.DoubleClick
        ' Treats a double-click like OK, whether or not any item is checked.
        m_selectMode = True
        Me.Close()
    End Sub

    Private Sub lvLayouts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvLayouts.SelectedIndexChanged

    End Sub

    Private Sub cmdFilter_OnFilterButtonClicked(sender As Object, e As EventArgs) Handles cmdFilter.OnFilterButtonClicked
        If IsNothing(m_filterMng) Then
            m_filterMng = New frmFilterManager

            ' Column information is taken from the list view once, when the manager is first
            ' built.
            m_filterMng.CtlFilter.GenerateDataColInfoByListview(Me.lvLayouts, True)
            m_filterMng.CtlFilter.FillFieldComboByDictionary()
            m_filterMng.CtlFilter.SetDefaultFilterItem(0, String.Empty, "=")
        End If

        m_filterMng.ShowDialog()
        ' Nothing changes if the filter dialog was not confirmed.
        If m_filterMng.QueryButtonResult Then
            ' An empty SqlText means the user cleared all conditions, so the filter is removed
            ' instead of applied.
            If m_filterMng.CtlFilter.SqlText <> String.Empty Then
                cmdFilter.FilterState = True

                m_filterMng.CtlFilter.FilteredListviewItems(Me.lvLayouts)
            Else
                cmdFilter.FilterState = False
                cmdFilter.Enabled = True
                m_filterMng.CtlFilter.FilteredListviewItems(Me.lvLayouts, False)
            End If
        End If
        ' Reapplied after filtering, since showing or hiding rows disturbs the alternating row
        ' colours.
        lvLayouts.AddStripColor()
    End Sub

    Private Sub cmdFilter_OnStateButtonClicked(sender As Object, e As EventArgs) Handles cmdFilter.OnStateButtonClicked
        ' Before any filter has been defined, the state button has nothing to apply or remove.
        If Not IsNothing(m_filterMng) Then
            If cmdFilter.FilterState Then
                m_filterMng.CtlFilter.FilteredListviewItems(Me.lvLayouts)
            Else
                m_filterMng.CtlFilter.FilteredListviewItems(Me.lvLayouts, False)
            End If
            lvLayouts.AddStripColor()
        End If
    End Sub


#End Region

#Region "Private Methods & Eventhhandler"
    Private Sub m_cmdSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_cmdSelectAll.Click
        Dim lvilItem As ListViewItem

        For Each lvilItem In Me.lvLayouts.Items
            lvilItem.Checked = True
        Next
    End Sub

    Private Sub m_cmdReverseSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_cmdReverseSelection.Click
        Dim lvilItem As ListViewItem

        For Each lvilItem In Me.lvLayouts.Items
            ' Flips each item's own check state, so with checks on items 1 and 3 of 3, only item 2
            ' stays checked.
            If lvilItem.Checked = True Then
                lvilItem.Checked = False
            Else
                lvilItem.Checked = True
            End If
        Next
    End Sub

#End Region

End Class
