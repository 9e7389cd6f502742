' Each button, list, text box and context-menu event in this dialog is forwarded to the object
' held in m_cfrmAttributeDatabase, which does the actual work on data connections, their fields
' and the SQL filter. The form itself only saves its window settings on closing and loads its
' resource strings on load. Buttons and context-menu items with the same purpose call the same
' controller methods, so they behave identically.
Imports System.Windows.Forms
Imports Belnotor.Applications.Controls
Imports System.ComponentModel

Public Class frmAttributeDatabase
    ''' <summary>
    ''' Must be assigned before the form is shown, because the Load handler already calls through it
    ''' and a Nothing value would raise a NullReferenceException there.
    ''' </summary>
    Public m_cfrmAttributeDatabase As CfrmAttributeDatabase

    ''' <summary>
    ''' Runs on every close path, including the Cancel button and the window's close box, so
    ''' settings are saved either way.
    ''' </summary>
    Private Sub frmAttributeDatabase_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SaveFormsettings(Me)
    End Sub
    ''' <summary>
    ''' Resource strings are loaded first, then the controller sets the context menu texts.
    ''' </summary>
    Private Sub frmAttributeDatabase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetFormResStrings(Me)
        m_cfrmAttributeDatabase.SetContextMnuTexte()
    End Sub
    Private Sub cmdSelect_Click(sender As Object, e As EventArgs)
        m_cfrmAttributeDatabase.AddDataConnection()
    End Sub

    ''' <summary>
    ''' The form is closed only when SaveDataConnection returns False. When it returns True, the
    ''' dialog stays open.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If Not (m_cfrmAttributeDatabase.SaveDataConnection) Then
            m_cfrmAttributeDatabase.CloseForm()
        End If
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        m_cfrmAttributeDatabase.AddDataConnection()
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        m_cfrmAttributeDatabase.EditDataConnection()
    End Sub

    Private Sub cmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click
        m_cfrmAttributeDatabase.CloseForm()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        m_cfrmAttributeDatabase.DeleteDataConnection()
    End Sub

    ''' <summary>
    ''' Changing the selected connection refills the field data shown for it.
    ''' </summary>
    Private Sub lstDataConnection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDataConnection.SelectedIndexChanged
        m_cfrmAttributeDatabase.FillFieldData()
    End Sub

    ''' <summary>
    ''' Unlike OK, this ignores the result of SaveDataConnection and never closes the form.
    ''' </summary>
    Private Sub cmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdSpeichern.Click
        m_cfrmAttributeDatabase.SaveDataConnection()
    End Sub

    Private Sub cmdAddField_Click(sender As Object, e As EventArgs) Handles cmdAddField.Click
        m_cfrmAttributeDatabase.AddField()
    End Sub

    Private Sub cmdEditField_Click(sender As Object, e As EventArgs) Handles cmdEditField.Click
        m_cfrmAttributeDatabase.EditField()
    End Sub

    Private Sub cmdDeleteField_Click(sender As Object, e As EventArgs) Handles cmdDeleteField.Click
        m_cfrmAttributeDatabase.DeleteField()
    End Sub

    ''' <summary>
    ''' Only the enabled state is refreshed here, with no reload of data.
    ''' </summary>
    Private Sub lstDatafields_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDatafields.SelectedIndexChanged
        m_cfrmAttributeDatabase.EnabledControls()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so EnabledSqlTextbox should stay cheap.
    ''' </summary>
    Private Sub txtSQL_TextChanged(sender As Object, e As EventArgs) Handles txtSQL.TextChanged
        m_cfrmAttributeDatabase.EnabledSqlTextbox()
    End Sub

    Private Sub ExtendedComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmdGenerateSql_Click(sender As Object, e As EventArgs) Handles cmdGenerateSql.Click
        m_cfrmAttributeDatabase.GenerateSqlString()
    End Sub

    ''' <summary>
    ''' Validated fires only after the text box loses focus and validation succeeds, so the filter
    ''' text is stored once per edit, not on every change.
    ''' </summary>
    Private Sub txtSQL_Validated(sender As Object, e As EventArgs) Handles txtSQL.Validated
        m_cfrmAttributeDatabase.SaveSqlFilterText()
    End Sub

    Private Sub mnuNew_Click(sender As Object, e As EventArgs) Handles mnuNew.Click
        m_cfrmAttributeDatabase.AddDataConnection()
    End Sub

    Private Sub mnuEdit_Click(sender As Object, e As EventArgs) Handles mnuEdit.Click
        m_cfrmAttributeDatabase.EditDataConnection()
    End Sub

    Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click
        m_cfrmAttributeDatabase.DeleteDataConnection()
    End Sub

    Private Sub mnuAddField_Click(sender As Object, e As EventArgs) Handles mnuAddField.Click
        m_cfrmAttributeDatabase.AddField()
    End Sub

    Private Sub mnuEditField_Click(sender As Object, e As EventArgs) Handles mnuEditField.Click
        m_cfrmAttributeDatabase.EditField()
    End Sub

    Private Sub mnuDeleteField_Click(sender As Object, e As EventArgs) Handles mnuDeleteField.Click
        m_cfrmAttributeDatabase.DeleteField()
    End Sub

    ''' <summary>
    ''' Both context menus call the same method, which gets no hint of which menu is opening, and
    ''' the Opening event is never cancelled here.
    ''' </summary>
    Private Sub ctxDataConnection_Opening(sender As Object, e As CancelEventArgs) Handles ctxDataConnection.Opening
        m_cfrmAttributeDatabase.EnabledContextMnuItems()
    End Sub

    Private Sub ctxDatafields_Opening(sender As Object, e As CancelEventArgs) Handles ctxDatafields.Opening
        m_cfrmAttributeDatabase.EnabledContextMnuItems()
    End Sub
    ''' <summary>
    ''' The current SQL is tested by the controller's StartDataTest.
    ''' </summary>
    Private Sub cmdTestSql_Click(sender As Object, e As EventArgs) Handles cmdTestSql.Click
        m_cfrmAttributeDatabase.StartDataTest()
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        m_cfrmAttributeDatabase.ShowHLP()
    End Sub
End Class
