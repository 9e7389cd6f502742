' Collects one or more layer, layout or text style names from the user in a dialog. The caller
' first calls InitDataValues to set the mode, the resource source for captions and messages, and
' whether names are validated. Each OK or save click then runs AddItem. AddItem validates the
' text, optionally creates the element in the current drawing through AcadObj, and appends the
' name to the Designations list. OK closes the dialog only when AddItem reports no error, while
' save leaves it open so that several names can be gathered.
Imports Belnotor.Applications.PMplus.Common

Public Class frmAddBasisElement

    Public Enum BasisType
        Layer
        Layout
        Textstyle
    End Enum

    Private m_resMan As Common.Resource

    Private m_basisType As BasisType
    Private m_designations As New List(Of String)
    ''' <summary>
    ''' When False, AddItem skips the Utils.IsStringInvalid check, so any non-empty text is
    ''' accepted.
    ''' </summary>
    Private m_checkDesignation As Boolean = True

    ''' <summary>
    ''' Default message text, which InitDataValues replaces with the resource string 7002.
    ''' </summary>
    Private m_invalidDesignation As String = "Ungültige Eingabe!"

    Public Function InitDataValues(basisType As BasisType, checkDesignation As Boolean, resMan As Common.Resource, tagForm As Integer, tagDesignation As Integer, tagAddCad As Integer) As Boolean
        m_resMan = resMan
        m_basisType = basisType
        m_checkDesignation = checkDesignation

        m_invalidDesignation = m_resMan.GetResStringValue(7002)
        Me.Text = m_resMan.GetResStringValue(tagForm)
        lblDesignation.Text = m_resMan.GetResStringValue(tagDesignation) ' Bezeichnung
        chkAddIntoDoc.Text = m_resMan.GetResStringValue(tagAddCad) ' Element in aktueller Zeichnung anlegen

        Return False
    End Function


    WriteOnly Property Designation As String
        Set(value As String)
            txtDesignation.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list, so the caller sees every name accepted while the dialog was open,
    ''' each at most once.
    ''' </summary>
    ReadOnly Property Designations As List(Of String)
        Get
            Return m_designations
        End Get
    End Property

    ''' <summary>
    ''' Only emptiness is checked here, so text made of spaces still enables both buttons and is
    ''' left to AddItem's validation.
    ''' </summary>
    Private Sub txtDesignation_TextChanged(sender As Object, e As EventArgs) Handles txtDesignation.TextChanged
        Dim bAllDataValid As Boolean = True
        If txtDesignation.Text = String.Empty Then
            bAllDataValid = False
        End If

        cmdOK.Enabled = bAllDataValid
        cmdSpeichern.Enabled = bAllDataValid
    End Sub

    ''' <summary>
    ''' Returns True when validation fails or when AcadObj reports an error while creating the
    ''' element, and False otherwise.
    ''' </summary>
    Private Function AddItem() As Boolean
        Dim bError As Boolean = False
        If m_checkDesignation Then
            If Utils.IsStringInvalid(txtDesignation.Text) Then
                bError = True
                MsgBox(m_invalidDesignation, MsgBoxStyle.Exclamation)
            Else
                bError = False
            End If
        End If

        ' BasisType.Layout has no case here, so for layouts nothing is created in the drawing and
        ' bError stays False.
        If Not bError And chkAddIntoDoc.Checked Then
            Select Case m_basisType
                Case BasisType.Layer
                    bError = AcadObj.AddLayer(txtDesignation.Text)
                Case BasisType.Textstyle
                    bError = AcadObj.AddTextstyle(txtDesignation.Text)
            End Select

            If bError Then
                Dim messageBox As New Controls.ExtendedMessageBox(m_resMan.StrResManager)
                Select Case m_basisType
                    Case BasisType.Layer
                        messageBox.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Info, 5197)
                    Case BasisType.Textstyle
                        messageBox.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Info, 5198)
                End Select
            End If
        End If

        ' A valid name is recorded even when chkAddIntoDoc is unchecked, and a name already in the
        ' list is not added again.
        If (Not bError) AndAlso (Not m_designations.Contains(txtDesignation.Text)) Then
            m_designations.Add(txtDesignation.Text)
        End If

        Return bError
    End Function

    Private Sub cmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If Not AddItem() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The result is ignored, so the dialog stays open for further entries.
    ''' </summary>
    Private Sub cmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdSpeichern.Click
        AddItem()
    End Sub

End Class
