' Final page of a layout wizard, which summarizes the layout held in basWizard.CadLayout and hands
' the user's choice back to it. On load the form gets its resource strings and the navigator
' control, sets the details checkbox from the viewport count, and writes a protocol of the layout
' into the wizard's shared rich text box. On closing it saves the form settings and acts on the
' button the wizard recorded. Back moves to the nearest enabled earlier page, and Next regenerates
' the layout and stores the checkbox state in AutoEditDetails.
Imports Belnotor.Applications.Controls

Public Class frmWizLayoutEndPage
    ' ***********************************************************************************
    '
    ' Dateiname:			frmWizLayoutEndPage.vb
    ' 
    ' Beschreibung:			Metaprojekte							
    '               wie Metaseminar
    '               Wizard Seite (Ende)
    '
    ' **********************************************************************************

    '-------------------------------
    ' Module Variablen 
    '--------------------------------
    Private m_navctl As ExtendedNavigatorControl

    '-------------------------------
    ' Events
    '--------------------------------
    Private Sub frmWizFDialogPage_Load( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Me.Load
        basRessourcen.GetFormResStrings(Me, 1)

        ' The navigator is looked up only once, and the closing handler uses it without a null
        ' check, so it relies on Load having run first.
        If m_navctl Is Nothing Then
            m_navctl = Wizard.WizardBase.GetNavigatorControlByForm(Me)
        End If

        FillData()
        GenerateProtocol()
    End Sub

    Private Sub frmWizFDialogPage_FormClosing( _
ByVal sender As System.Object, _
ByVal e As System.Windows.Forms.FormClosingEventArgs) _
Handles Me.FormClosing

        basRessourcen.SaveFormsettings(Me)
        ' Back from this page goes to the nearest enabled earlier page: attributes first, then
        ' blocks, then block. Navigator items are checked at PageNr - 1.
        If WizardControl.ButtonValue = PageButtons.Zurueck Then
            ' Example: if the Attribute item is disabled but Bloecke is enabled, the wizard goes
            ' back to Bloecke. If both are disabled it goes to Block without checking that item.
            Wizard.WizardBase.CurrentPage() = LayoutWizardPage.Attribute
            If Not m_navctl.IsItemEnabled(LayoutWizardPage.Attribute - 1) Then
                Wizard.WizardBase.CurrentPage() = LayoutWizardPage.Bloecke
                If Not m_navctl.IsItemEnabled(LayoutWizardPage.Bloecke - 1) Then
                    Wizard.WizardBase.CurrentPage() = LayoutWizardPage.Block
                End If
            End If
        End If
        If WizardControl.ButtonValue = PageButtons.Weiter Then
            ' The layout is regenerated before the viewport count is read, so the count reflects
            ' the regenerated layout.
            basWizard.CadLayout.RegenLayout(True)
            If basWizard.CadLayout.Viewports.Count > 0 Then
                basWizard.CadLayout.AutoEditDetails = chkDetails.Checked
            Else
                ' Without viewports the checkbox is ignored and details are never auto-edited.
                basWizard.CadLayout.AutoEditDetails = False
            End If
        End If
    End Sub

    Private Sub txtFData_TextChanged( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs)

    End Sub

    Private Sub frmWizFDialogPage_Shown( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles MyBase.Shown

    End Sub

    '--------------------------------------------
    ' Functions 
    '--------------------------------------------
    Private Function FillData() As Boolean
        ' ERGB becomes True only when an exception occurs, so True here means failure.
        Dim ERGB As Boolean = False

        Try
            If basWizard.CadLayout.Viewports.Count > 0 Then
                ' A checkbox that was disabled is switched on when it becomes enabled again, while
                ' one that is already enabled keeps the user's current choice.
                If chkDetails.Enabled = False Then chkDetails.Checked = True
                chkDetails.Enabled = True
            Else
                chkDetails.Checked = False
                chkDetails.Enabled = False
            End If
        Catch ex As Exception
            ERGB = True
        End Try

        Return ERGB
    End Function

    ''' <summary>
    ''' Builds the protocol line by line with resource-numbered texts, where a second number or
    ''' string is the value shown for that label. Exceptions are reported in a message box instead
    ''' of being passed to the caller.
    ''' </summary>
    Private Function GenerateProtocol() As Boolean
        Dim ERGB As Boolean

        Try
            Dim RichText As New Common.Ritchtext
            Dim strValue() As String
            Dim strEntry As String

            ' The same placeholder text is passed below to GetBlockName for the stamp and north
            ' arrow.
            basWizard.CadLayout.UnknownName = lblUnknown.Text

            '---------------
            '-Kopfdaten
            '----------------
            RichText.AddResTextValue(1600, True, False)
            RichText.AddLine()

            RichText.AddResTextValue(1601, basWizard.CadLayout.Bezeichnung & GetBlattInformationen)
            RichText.AddLine()

            ' Each of the three polyline checks pairs a label resource with 1616 or 1617,
            ' depending on whether that polyline exists. The legend counts as present if either
            ' legend polyline type exists.
            If basWizard.CadLayout.PolylineExists(CAD.CLayout.PolylineType.Viewports) Then
                RichText.AddResTextValue(1613, 1616)
            Else
                RichText.AddResTextValue(1613, 1617)
            End If
            If basWizard.CadLayout.PolylineExists(CAD.CLayout.PolylineType.Zeichnung) Then
                RichText.AddResTextValue(1614, 1616)
            Else
                RichText.AddResTextValue(1614, 1617)
            End If
            If basWizard.CadLayout.PolylineExists(CAD.CLayout.PolylineType.Legenden) = True _
              Or basWizard.CadLayout.PolylineExists(CAD.CLayout.PolylineType.Legenden_einzeln) = True Then
                RichText.AddResTextValue(1615, 1616)
            Else
                RichText.AddResTextValue(1615, 1617)
            End If
            RichText.AddLine()

            ' ---------------------
            ' Liste der Viewports
            ' ---------------------

            ' alle Kopien
            Dim Bez_ALLEKOPIEN As List(Of String) = basWizard.CadLayout.GetViewportNameList(False, True, True, " ")
            ' With two or more copies, the heading goes on its own line followed by one name per
            ' line. With exactly one copy, the list is fetched again with the third argument False
            ' and that single name is shown inline after the heading. With none, resource 1611 is
            ' shown.
            If Bez_ALLEKOPIEN.Count > 1 Then
                RichText.AddResTextValue(1602)
                RichText.AddLine()
                RichText.AddTextValues(Bez_ALLEKOPIEN)
            ElseIf Bez_ALLEKOPIEN.Count = 1 Then
                Bez_ALLEKOPIEN = basWizard.CadLayout.GetViewportNameList(False, True, False, " ")
                RichText.AddResTextValue(1602, Bez_ALLEKOPIEN(0))
            Else
                RichText.AddResTextValue(1602, 1611)
            End If

            ' Original-Kopien
            Dim Bez_ORIGINALKOPIEN As List(Of String) = basWizard.CadLayout.GetViewportNameList(True, False, True, " ")
            If Bez_ORIGINALKOPIEN.Count > 1 Then
                RichText.AddResTextValue(1603)
                RichText.AddLine()
                RichText.AddTextValues(Bez_ORIGINALKOPIEN)
            ElseIf Bez_ORIGINALKOPIEN.Count = 1 Then
                Bez_ORIGINALKOPIEN = basWizard.CadLayout.GetViewportNameList(True, False, False, " ")
                RichText.AddResTextValue(1603, Bez_ORIGINALKOPIEN(0))
            Else
                RichText.AddResTextValue(1603, 1612)
            End If
            RichText.AddLine()

            '--------------
            'Stempel
            '------------
            If Not basWizard.CadLayout.StempelExists Then
                RichText.AddResTextValue(1604, 1608)
            Else
                Dim strStempel As String
                strStempel = basWizard.CadLayout.Stempel.GetBlockName(lblUnknown.Text)

                If strStempel = String.Empty Then
                    RichText.AddResTextValue(1604, 1608)
                Else
                    RichText.AddResTextValue(1604, strStempel)
                End If
            End If

            '--------------
            'Nordpfeil
            '------------
            If Not basWizard.CadLayout.NordpfeileExists Then
                RichText.AddResTextValue(1605, 1609)
            Else
                Dim strNordpfeil As String
                strNordpfeil = basWizard.CadLayout.Nordpfeil.GetBlockName(lblUnknown.Text)

                If strNordpfeil = String.Empty Then
                    RichText.AddResTextValue(1605, 1609)
                Else
                    RichText.AddResTextValue(1605, strNordpfeil)
                End If
            End If

            '----------
            'Legende
            '----------
            If Not basWizard.CadLayout.LegendenExists Then
                RichText.AddResTextValue(1606, 1610)
            Else
                ' A single legend is read from the first list entry. An empty list would throw
                ' here, and that exception ends in the message box before the protocol is written.
                If basWizard.CadLayout.Legenden.Count() > 1 Then
                    RichText.AddResTextValue(1607)
                    RichText.AddLine()

                    Dim eList As List(Of String)
                    eList = basWizard.CadLayout.GetLegendenNameList(True, " ")
                    RichText.AddTextValues(eList)
                Else
                    Dim strLegende As String
                    Dim eList As List(Of String)
                    eList = basWizard.CadLayout.GetLegendenNameList(False, String.Empty)

                    strLegende = eList(0)

                    If strLegende = String.Empty Then
                        RichText.AddResTextValue(1606, 1610)
                    Else
                        RichText.AddResTextValue(1606, strLegende)
                    End If
                End If
            End If

            ' The finished protocol replaces whatever the shared protocol box held before.
            WizardControl.ProtocolRichTextBox.Lines = RichText.GetStringLines

            ' erste Zeile hervorheben
            strValue = WizardControl.ProtocolRichTextBox.Lines
            ' The first line, the heading from resource 1600, is underlined. Its characters are
            ' selected, for example Select(0, 20) for a 20-character heading, and a new font is
            ' derived from the current selection font.
            strEntry = strValue(0)
            WizardControl.ProtocolRichTextBox.Select(0, strEntry.Length)
            WizardControl.ProtocolRichTextBox.SelectionFont = _
                            New System.Drawing.Font( _
                            WizardControl.ProtocolRichTextBox.SelectionFont, FontStyle.Underline)

            RichText = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return ERGB
    End Function

    ''' <summary>
    ''' Returns a suffix of the form " (Format - X x Y mm)", for example " (A3 - 420 x 297 mm)" for
    ''' a paper size of 420 by 297. On any exception it returns an empty string, so the header shows
    ''' only the Bezeichnung.
    ''' </summary>
    Private Function GetBlattInformationen() As String
        Dim ERGB As String = String.Empty

        Try
            Dim pSize As CAD.CKoordinate
            pSize = basWizard.CadLayout.Papiergroesse

            Dim ZRahmen As CAD.CKoordinate
            ZRahmen = basWizard.CadLayout.Druckbereich

            Return " (" & basWizard.CadLayout.Format & " - " & pSize.StrX & " x " & pSize.StrY & " mm)"

        Catch ex As Exception
        End Try

        Return ERGB
    End Function

End Class
