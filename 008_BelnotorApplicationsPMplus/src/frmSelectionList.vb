' A modal dialog with a checkable list that the caller fills with columns and keyed rows before
' showing it. Callers add columns and items, optionally pick a column to stretch, then call
' ShowForm, which loads the resource texts, sets the OK button state and blocks until the dialog
' closes. Afterwards ReturnValue gives 1 for OK, 0 for Cancel or -1 otherwise, and GetSelectedKeys
' lists the keys of the checked rows.
Imports Belnotor.Applications.PMplus.Common

Public Class frmSelectionList

    Dim m_resMan      As Common.Resource

    ''' <summary>
    ''' Stays -1 if the dialog is closed by some other way than the two buttons.
    ''' </summary>
    Private m_returnValue      As Integer = -1
    Private m_distanceBorder   As Integer = 5
    ''' <summary>
    ''' -1 means no column stretches; SetAutoColumnWith ignores any index outside the current column
    ''' range.
    ''' </summary>
    Private m_columnAutoWidth  As Integer = -1

    Public Property ReturnValue() As Integer
        Get
            ReturnValue = m_returnValue
        End Get
        Set(value As Integer)
            m_returnValue = Value
        End Set
    End Property

    Public Property ColumnAutoWidth() As Integer
        Get
            ColumnAutoWidth = m_columnAutoWidth
        End Get

        Set(value As Integer)
            m_columnAutoWidth = Value
            ' Setting this before the columns exist does nothing, because the index is out of
            ' range; the width is also recomputed after every ResizeEnd.
            SetAutoColumnWith()
        End Set
    End Property

    Public Property DistanceBorder() As Integer
        Get
            DistanceBorder = m_distanceBorder
        End Get
        Set(value As Integer)
            m_distanceBorder = Value
        End Set
    End Property

    ''' <summary>
    ''' The resource ids are stored as text in the Tag of the form and both buttons before
    ''' GetFormResStrings(Me) runs; the caller reads the outcome from ReturnValue after the modal
    ''' ShowDialog returns.
    ''' </summary>
    Public Function ShowForm(ByVal resTitle As Integer, ByVal resButtonOK As Integer, ByVal resButtonCancel As Integer) As Boolean
        Try
            'Res lesen
            If m_resMan Is Nothing Then m_resMan = New Common.Resource(basMain.Config.Language)
            Tag = resTitle.ToString
            cmdOK.Tag = resButtonOK.ToString
            cmdCancel.Tag = resButtonCancel.ToString
            cmsMenu.SetResValues(m_resMan.StrResManager)

            'Ressourcen lesen
            GetFormResStrings(Me)

            'Enable/Disable Button verwalten
            EnabledButton()

            Me.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
    End Function

    Public Function AddListViewColumn(ByVal colName As String, ByVal itmText As String) As Boolean
        ' A tag or width of -1 leaves the Tag unset and keeps the default column width.
        AddListViewColumn = AddListViewColumn(colName, itmText, -1, -1, HorizontalAlignment.Left)
    End Function

    Public Function AddListViewColumn(ByVal colName As String, ByVal itmText As String, ByVal itmTag As Integer) As Boolean
        AddListViewColumn = AddListViewColumn(colName, itmText, itmTag, -1, HorizontalAlignment.Left)
    End Function

    ''' <summary>
    ''' Returns True when adding failed and False on success.
    ''' </summary>
    Public Function AddListViewColumn(ByVal colName As String, ByVal itmText As String, ByVal itmTag As Integer, ByVal itmWidth As Integer, ByVal itmAlignment As HorizontalAlignment) As Boolean
        Dim bError As Boolean = False
        Try
            Dim colX As ColumnHeader = lvSelectionData.Columns.Add(itmText )
            colX.Name = colName
            If itmTag >= 0 Then colX.Tag = itmTag.ToString
            colX.TextAlign = itmAlignment
            If itmWidth >= 0 Then colX.Width = itmWidth
        Catch
            bError = True
        End Try
        AddListViewColumn = bError
    End Function

    Public Function AddListViewItem(ByVal itmKey As String, ByVal itmText As String) As Boolean
        Dim bError As Boolean = False
        Try
            Dim itmX As ListViewItem = lvSelectionData.Items.Add(itmText)
            itmX.Name = itmKey
        Catch
            bError = True
        End Try
        AddListViewItem = bError
    End Function

    Public Function AddListViewItem(ByVal itmKey As String, ByVal itmTexts As List(Of String)) As Boolean
        Dim bError As Boolean = False
        Try
            ' The first string is the main item text and the rest become subitems in order; an
            ' empty list throws and makes the method return True.
            Dim itmX As ListViewItem = lvSelectionData.Items.Add(itmTexts(0))
            itmX.Name = itmKey 
            If itmTexts.Count > 1 Then
                For cnt As Integer = 1 To itmTexts.Count - 1 Step 1
                    itmX.SubItems.Add(itmTexts(cnt))
                Next
            End If
        Catch
            bError = True
        End Try
        AddListViewItem = bError
    End Function

    Public Function GetSelectedKeys() As List(Of String)
        Dim keyList As New List(Of String)
        ' Uses checked items, not highlighted ones, in the order CheckedItems gives.
        For Each itmSelected As ListViewItem In lvSelectionData.CheckedItems
            keyList.Add(itmSelected.Name)
        Next
        GetSelectedKeys = keyList
    End Function

    Private Function EnabledButton() As Boolean
        ' OK is enabled only while at least one row is checked.
        If lvSelectionData.CheckedItems.Count > 0 Then
            cmdOK.Enabled = True
        Else
            cmdOK.Enabled = False
        End If
    End Function

    Private Function SetAutoColumnWith() As Boolean
        Try
            ' Example: list width 500, border 5, other columns 100 and 150 wide, so the stretch
            ' column gets 500 - 5 - 250 = 245.
            If m_columnAutoWidth >= 0 And m_columnAutoWidth < lvSelectionData.Columns.Count Then
                Dim ColWidth As Integer = 0
                Dim iCnt As Integer = 0
                For Each colX As ColumnHeader In lvSelectionData.Columns
                    If iCnt <> m_columnAutoWidth Then
                        ColWidth += colX.Width
                    End If
                    iCnt += 1
                Next
                lvSelectionData.Columns(m_columnAutoWidth).Width = lvSelectionData.Width - m_distanceBorder - ColWidth
            End If
        Catch
        End Try
        ' Always returns False, and any exception above is swallowed.
        SetAutoColumnWith = False
    End Function

#Region "Events"

    Private Sub cmdOK_Click(eSender As Object, e As EventArgs) Handles cmdOK.Click
        ' 1 marks OK; a value of 0 from Cancel lets the caller tell the two apart.
        m_returnValue = 1
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(eSender As Object, e As EventArgs) Handles cmdCancel.Click
        m_returnValue = 0
        Me.Close()
    End Sub

    Private Sub frmSelectionList_ResizeEnd(eSender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        SetAutoColumnWith()
    End Sub

    Private Sub lvSelectionData_ItemChecked(eSender As Object, e As Windows.Forms.ItemCheckedEventArgs) Handles lvSelectionData.ItemChecked
        EnabledButton()
    End Sub

    Private Sub tsmSelectAll_Click(eSender As Object, e As EventArgs) Handles tsmSelectAll.Click
        For Each itmX As ListViewItem In lvSelectionData.Items
            itmX.Checked = True
        Next
        EnabledButton()
    End Sub

    Private Sub tsmSelectionReverse_Click(eSender As Object, e As EventArgs) Handles tsmSelectionReverse.Click
        For Each itmX As ListViewItem In lvSelectionData.Items
            ' Each toggle raises ItemChecked, so the OK state is refreshed per item as well as
            ' once after the loop.
            If itmX.Checked = True Then
                itmX.Checked = False
            Else
                itmX.Checked = True
            End If
        Next
        EnabledButton()
    End Sub

#End Region

End Class
