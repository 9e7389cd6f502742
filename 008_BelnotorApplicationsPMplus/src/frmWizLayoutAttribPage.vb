' Shows the layout stamp's attribute values in a grid within a wizard and stores them in an
' attribute values file when the user moves forward. Load looks up the navigator control and fills
' the grid from the current stamp. FormClosing sets the wizard's close mode and chooses the
' previous page on Back, or saves the edited values on Forward. The last-values button loads the
' stored values back into the stamp. The forward path and the button share one lazily created
' AttributeValues object.
Option Explicit On

Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Data

''' <summary>
''' Assistentenseite zum Bearbeiten der Attributwerte des Layout-Stempels
''' </summary>
Public Class frmWizLayoutAttribPage
    ''' <summary>
    ''' Looked up only on the first Load; FormClosing needs it to check whether navigator item 7 is
    ''' enabled.
    ''' </summary>
    Private m_navctl As ExtendedNavigatorControl

    ''' <summary>
    ''' Handle of the stamp now shown in the grid; FillData compares it with the current stamp so
    ''' the grid is rebuilt only when the stamp changes.
    ''' </summary>
    Private m_currentStempelRef As String = String.Empty
    ''' <summary>
    ''' Created by whichever of FormClosing or cmdLastValues runs first, so that handler's
    ''' constructor arguments are the ones kept.
    ''' </summary>
    Private m_attribValues As AttributeValues = Nothing

    Private Sub frmWizLayoutObjPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Ressource zuordnen
        GetFormResStrings(Me, 1)

        If m_navctl Is Nothing Then
            m_navctl = Wizard.WizardBase.GetNavigatorControlByForm(Me)
        End If

        FillData()
    End Sub

    Private Sub frmWizLayoutObjPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Werte speichern
        SaveFormsettings(Me)

        Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Message
        Wizard.WizardBase.CloseQuestionTextTag = "1501"

        ' Seite zurück
        If WizardControl.ButtonValue = PageButtons.Zurueck Then
            ' Back goes to page 8 by default, but page 7 is chosen when navigator item 7 is
            ' disabled.
            Wizard.WizardBase.CurrentPage = 8

            If (m_navctl.IsItemEnabled(7) = False) Then
                Wizard.WizardBase.CurrentPage = 7
            End If
        End If

        ' Seite weiter
        If WizardControl.ButtonValue = PageButtons.Weiter Then

            ' Any error while saving is reported, but closing the page never stops on it.
            Try
                ' Attributwerte speichern
                CadLayout.Stempel.SaveAttribData()
                ' Read after SaveAttribData so the dictionary holds the edited values; it is
                ' stored under OptionsId for cmdLastValues to restore later.
                Dim newAttributeValues As Dictionary(Of String, String) = CadLayout.Stempel.GetAttributeDataTableDictionary()
                If (m_attribValues Is Nothing) Then
                    m_attribValues = New AttributeValues(m_dataApp.AttributeValuesFile(), FillAttributeList(GetResObject()), True)
                End If
                m_attribValues.SetAttributeValues(Def.Optionen.OptionsId, newAttributeValues)
                m_attribValues.WriteAttributeValues()
            Catch ex As System.Exception
                MsgBox(ex.Message)
            End Try

        End If
    End Sub

    Public Function InitData() As Boolean
        Try
            ' Spalten-Tags setzen
            Dim columnList As New List(Of String)
            columnList.Add("3300")
            columnList.Add("3301")
            dgvAttrib.SetColumnTagList(columnList)
        Catch ex As System.Exception
            MsgBox(ex.Message)
            ' Returns True only on failure; the normal path ends with the default False.
            Return True
        End Try
    End Function

    Private Function FillData() As Boolean
        Try
            ' Reloading the page with the same stamp handle keeps the grid as it is.
            If (m_currentStempelRef <> CadLayout.Stempel.Handle) Then
                If CadLayout.Stempel.ReadAttribDataTable(CadLayout) = False Then
                    dgvAttrib.DataSourceVisualization(CadLayout.Stempel.AttribDt)
                    ' Remembered only when ReadAttribDataTable returns False, so any other result
                    ' is read again on the next Load.
                    m_currentStempelRef = CadLayout.Stempel.Handle
                End If
            End If
        Catch ex As System.Exception
            Return True
        End Try
    End Function

    Private Sub dgvAttrib_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAttrib.CellContentClick

    End Sub

    Private Sub cmdLastValues_Click(sender As Object, e As EventArgs) Handles cmdLastValues.Click
        If (basWizard.CadLayout.Stempel IsNot Nothing) Then
            ' The stamp's current attributes are the keys; GetAttributeValues fills them from the
            ' values stored for OptionsId before they are written back into the stamp's table.
            Dim attributeValues As Dictionary(Of String, String) = basWizard.CadLayout.Stempel.GetAttributeDataDictionary
            If (m_attribValues Is Nothing) Then
                m_attribValues = New AttributeValues(basMain.m_dataApp.AttributeValuesFile(), FillAttributeList(GetResObject()))
            End If
            m_attribValues.GetAttributeValues(basMain.Def.Optionen.OptionsId, attributeValues)
            basWizard.CadLayout.Stempel.SetAttributeDataTableByDictionary(attributeValues)
        End If
    End Sub
End Class
