' Runs a modal dialog that renames one entry of a list of designations. The caller first calls
' InitFormData to set the caption, fill the combo with the existing names and preselect the
' current one, and then shows the form. Typing in the text box enables OK only for non-empty names
' outside ProtectedValues. OK accepts the name only if it matches no combo entry. After closing,
' the caller reads ReturnValue, CurrentDesignation and NewDesignation.
Imports Belnotor.Applications.Controls

Public Class frmRenameDesignation

#Region "Private Fields"

    ''' <summary>
    ''' The result is 1 when a new name was accepted, and -1 after any other close.
    ''' </summary>
    Private m_returnValue As Integer = -1
    Private m_resMan As Common.Resource
    Private m_protectedValues As List(Of String) = Nothing

#End Region

#Region "Properties"

    Public ReadOnly Property ReturnValue() As Integer
        Get
            Return m_returnValue
        End Get
    End Property

    Public ReadOnly Property NewDesignation() As String
        Get
            Return txtDesignation.Text
        End Get
    End Property

    Public ReadOnly Property CurrentDesignation() As String
        Get
            Return cboDesignations.Text
        End Get
    End Property

    Public Property ProtectedValues() As List(Of String)
        Get
            Return m_protectedValues
        End Get
        Set(ByVal value As List(Of String))
            m_protectedValues = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Returns True when an exception occurred, not on success. The designation is preselected only
    ''' if it is one of the items.
    ''' </summary>
    Public Function InitFormData(ByVal caption As String, ByVal items As List(Of String), ByVal designation As String) As Boolean

        Dim bError As Boolean = False

        Try

            If m_resMan Is Nothing Then
                m_resMan = New Common.Resource(Config.Language)
            End If

            Me.Text = caption

            With cboDesignations
                .Items.Clear()
                .Items.AddRange(items.ToArray())

                If .Items.Contains(designation) Then
                    .Text = designation
                End If
            End With

        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppTitle)
            bError = True
        End Try

        Return bError

    End Function

#End Region

#Region "Control Events"

    ''' <summary>
    ''' The protected-name check ignores case, so with "Default" protected, typing "default"
    ''' disables OK. A Nothing list is replaced by an empty one, so any non-empty text then enables
    ''' OK.
    ''' </summary>
    Private Sub txtDesignation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.TextChanged

        If Not txtDesignation.Text = String.Empty Then
            If IsNothing(m_protectedValues) Then
                m_protectedValues = New List(Of String)
            End If

            If Not m_protectedValues.Contains(txtDesignation.Text, StringComparer.OrdinalIgnoreCase) Then
                cmdOK.Enabled = True
            Else
                cmdOK.Enabled = False
            End If
        Else
            cmdOK.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Also compares against every combo entry, ignoring case. On a duplicate name the dialog stays
    ''' open.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If Not (From item As String In (From item In cboDesignations.Items.Cast(Of Object)() Select CType(item, String))
                Select item).ToList().Contains(txtDesignation.Text, StringComparer.OrdinalIgnoreCase) Then
            m_returnValue = 1
            Me.Close()

        Else
            ' m_resMan is created only in InitFormData, so this branch needs that call to have run
            ' first.
            Dim dlg As New ExtendedMessageBox(m_resMan.StrResManager)
            dlg.MsgBox(ExtendedMessageBox.MessageType.Error, 2492)
            m_returnValue = 0
        End If
    End Sub

    Private Sub cmdAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click
        Me.Close()
    End Sub

    Private Sub frmRenameDesignation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GetFormResStrings(Me)
    End Sub

    Private Sub frmRenameDesignation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The 0 set on a rejected name, or a close through Cancel, ends as -1.
        If m_returnValue <> 1 Then
            m_returnValue = -1
        End If
        SaveFormsettings(Me)
    End Sub
#End Region


End Class
