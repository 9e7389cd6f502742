''' <summary>
''' Shows a protocol of the layout changes entered on a frmWizLayoutProperties form and, when the
''' user closes with Weiter, applies them to each selected layout through basMain.AcadObj. The
''' caller must set LayoutList, SelectedLayRefs and FormLayoutProperties first, because every method
''' reads those fields without null checks. FillProtocol builds the summary and stores a generated
''' DesignationNew on each selected LayoutItem. UpdateLayoutByItem later passes that value on, so
''' FillProtocol has to run before the closing update whenever a new plan designation was entered.
''' The FormClosing handler runs UpdateLayouts and keeps the form open if that run ends in an error
''' or a cancel.
''' </summary>
Public Class frmWizLayoutPropertiesProtocol

    ''' <summary>
    ''' Layouts are visited in the dictionary's enumeration order, both for the protocol and for the
    ''' update, so numbering and progress follow that order.
    ''' </summary>
    Private m_layoutList As Dictionary(Of String, Common.LayoutItem) = Nothing
    ''' <summary>
    ''' Holds the handles of the layouts to change; a LayoutItem is processed only when its Handle
    ''' is in this list.
    ''' </summary>
    Private m_selLayRefs As List(Of String) = Nothing
    Private m_fLayProp As frmWizLayoutProperties

    Public Function ShowDialogByLocation(ByVal location As System.Drawing.Point) As Boolean
        If Not IsNothing(location) Then Me.Location = location
        Me.ShowDialog()

        ' The result is False in every case; the dialog's outcome is read through FormReturnValue
        ' instead.
        Return False
    End Function

    Public WriteOnly Property LayoutList() As Dictionary(Of String, Common.LayoutItem)
        Set(ByVal value As Dictionary(Of String, Common.LayoutItem))
            m_layoutList = value
        End Set
    End Property

    Public WriteOnly Property SelectedLayRefs() As List(Of String)
        Set(ByVal value As List(Of String))
            m_selLayRefs = value
        End Set
    End Property

    Public WriteOnly Property FormLayoutProperties() As frmWizLayoutProperties
        Set(ByVal value As frmWizLayoutProperties)
            m_fLayProp = value
        End Set
    End Property

    Public Property FormReturnValue() As Integer
        Get
            Return wizPageCtl.FormReturnValue
        End Get
        Set(ByVal Value As Integer)
            wizPageCtl.FormReturnValue = Value
        End Set
    End Property

#Region "Form events"

    Private Sub frmWizLayoutPropertiesProtocol_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Ressourcen einlesen
        basRessourcen.GetFormResStrings(Me)
    End Sub

    Private Sub frmWizLayoutPropertiesProtocol_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved before any update runs, so they are stored even when closing is
        ' cancelled below.
        basRessourcen.SaveFormsettings(Me)

        If wizPageCtl.ButtonValue = PageButtons.Weiter Then
            'Start Button
            UpdateLayouts()

            ' UpdateLayouts sets ButtonValue to 0 after an error or a cancel, so the value is
            ' checked again; if it now reads Abbrechen, closing is cancelled and the protocol
            ' stays visible.
            If wizPageCtl.ButtonValue = PageButtons.Abbrechen Then
                'Abbruch
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region "Subs & Functions"

    ''' <summary>
    ''' Returns True when an exception occurred and False on success. Each non-empty property adds
    ''' one line and counts toward numOfProp, so an empty selection yields resource text 1622
    ''' instead.
    ''' </summary>
    Public Function FillProtocol() As Boolean
        Dim internalError As Boolean = False

        Try
            Dim myrch As New Common.Ritchtext
            myrch.AddResTextValue(1620, True)
            myrch.AddLine()
            myrch.AddResTextValue(1621)
            myrch.AddLine()

            Dim numOfProp As Integer = 0
            Dim strAusrichtung As String = String.Empty

            If Not m_fLayProp.cboPlotter.Text = String.Empty Then
                myrch.AddResTextValue(1623, m_fLayProp.cboPlotter.Text)
                numOfProp += 1
            End If

            If Not m_fLayProp.cboFormat.Text = String.Empty Then
                myrch.AddResTextValue(1624, m_fLayProp.cboFormat.Text)
                numOfProp += 1
            End If

            If Not m_fLayProp.cboPlotstil.Text = String.Empty Then
                myrch.AddResTextValue(1625, m_fLayProp.cboPlotstil.Text)
                numOfProp += 1
            End If

            If m_fLayProp._optAusrichtung_0.Checked Then
                strAusrichtung = m_fLayProp._optAusrichtung_0.Text
            End If

            ' If both orientation options were checked, the second one's text wins because it is
            ' tested last.
            If m_fLayProp._optAusrichtung_1.Checked Then
                strAusrichtung = m_fLayProp._optAusrichtung_1.Text
            End If

            If Not strAusrichtung = String.Empty Then
                myrch.AddResTextValue(1626, strAusrichtung)
                numOfProp += 1
            End If

            If numOfProp = 0 Then
                myrch.AddResTextValue(1622, True)
            End If

            myrch.AddLine()
            myrch.AddResTextValue(1627)
            myrch.AddLine()

            ' Suffixes are compared in upper case. Example: existing "A", entry "Plan", three
            ' selected layouts give "Plan", "Plan (1)", "Plan (2)". addItemCount never resets, so
            ' every later layout starts its search from the last suffix used.
            If Not m_fLayProp.txtPlanBez.Text = String.Empty Then
                Dim lstExist As New List(Of String)
                Dim ltItem As Common.LayoutItem

                ' The selected layouts' own current names are in this list too, so a layout
                ' already named like the entry still receives a suffix.
                For Each ltItem In m_layoutList.Values
                    'Enthaelt alle vorhandenen Planbezeichnungen
                    lstExist.Add(ltItem.Designation.ToUpper)
                Next

                Dim addItemCount As Integer = 0
                Dim neuBez As String = m_fLayProp.txtPlanBez.Text

                For Each ltItem In m_layoutList.Values
                    'neue Planbezeichnung generieren
                    If m_selLayRefs.Contains(ltItem.Handle) Then

                        If addItemCount > 0 Then
                            neuBez = m_fLayProp.txtPlanBez.Text & " (" & addItemCount.ToString & ")"
                        End If

                        Do While lstExist.Contains(neuBez.ToUpper)
                            addItemCount += 1
                            neuBez = m_fLayProp.txtPlanBez.Text & " (" & addItemCount.ToString & ")"
                        Loop

                        ' Reserving the generated name here stops a later layout in this loop from
                        ' getting the same one.
                        lstExist.Add(neuBez.ToUpper)
                        ltItem.DesignationNew = neuBez

                        myrch.AddTextValue(ltItem.Designation & " => " & ltItem.DesignationNew, True)
                    End If
                Next

            Else
                For Each ltItem As Common.LayoutItem In m_layoutList.Values
                    'Planbezeichnung unveraendert
                    If m_selLayRefs.Contains(ltItem.Handle) Then myrch.AddTextValue(ltItem.Designation, True)
                Next
            End If

            wizPageCtl.ProtocolRichTextBox.Lines = myrch.GetStringLines

            ' The whole first line is selected and underlined. If no lines came back, Lines(0)
            ' throws and the Catch reports an error.
            Dim firstLineText As String = wizPageCtl.ProtocolRichTextBox.Lines(0)
            wizPageCtl.ProtocolRichTextBox.Select(0, firstLineText.Length)
            wizPageCtl.ProtocolRichTextBox.SelectionFont = _
                New Font(wizPageCtl.ProtocolRichTextBox.SelectionFont, FontStyle.Underline)

            myrch = Nothing

        Catch ex As Exception
            internalError = True
        End Try

        Return internalError

    End Function

    ''' <summary>
    ''' Appends progress to the existing protocol and calls UpdateLayoutByItem for each selected
    ''' layout. The navigation buttons and ControlBox are locked during the run. The message filter
    ''' is the only way to cancel, and its state is read through bCanceled. The empty Catch hides
    ''' any exception, and the result is False in every case.
    ''' </summary>
    Private Function UpdateLayouts() As Boolean
        Try
            Dim percent As Integer = 0
            Dim number As Integer = 0
            Dim uError As Boolean = False
            Dim myrch As New Common.Ritchtext
            myrch.RichTextBoxControl = wizPageCtl.ProtocolRichTextBox

            myrch.GotoEnd(True)
            myrch.AddFormatedTextLine("", True)
            myrch.AddFormatedTextLine(lblStart.Text, True, True)

            wizPageCtl.EnabledBackButton = False
            wizPageCtl.EnabledNextButton = False
            wizPageCtl.EnabledCancelButton = False
            wizPageCtl.EnabledHelpButton = False

            Me.ControlBox = False

            Dim bwMessageFilter As New Common.MyMessageFilter(basMain.Config.Language)
            Application.AddMessageFilter(bwMessageFilter)

            wizPageCtl.ShowProgressBar = True
            wizPageCtl.ProtocolProgressBar.Minimum = 0
            wizPageCtl.ProtocolProgressBar.Value = percent

            For Each ltItem As Common.LayoutItem In m_layoutList.Values
                ' Lets pending messages, and so the filter's cancel input and repaints, be handled
                ' between layouts.
                Application.DoEvents()

                ' After the first failure or a cancel, no further layouts are updated, but the
                ' loop still runs to the end so the progress bar keeps advancing.
                If m_selLayRefs.Contains(ltItem.Handle) And Not uError And Not bwMessageFilter.bCanceled Then
                    myrch.AddFormatedTextLine(lblLayout.Text & " " & ltItem.Designation, True, True)
                    uError = UpdateLayoutByItem(ltItem)
                    If uError Then
                        myrch.AddFormatedTextLine(lblError.Text & " " & ltItem.Designation, True, True, False, False, Color.DarkRed)
                    End If
                End If

                number = number + 1
                ' Progress counts every layout, not only the selected ones. With 4 layouts the bar
                ' goes 25, 50, 75, 100.
                percent = CInt((number / m_layoutList.Count) * 100)
                If Not percent = wizPageCtl.ProtocolProgressBar.Value Then wizPageCtl.ProtocolProgressBar.Value = percent
            Next

            wizPageCtl.ProtocolProgressBar.Value = 100
            Me.ControlBox = True

            If uError Or bwMessageFilter.bCanceled Then
                If bwMessageFilter.bCanceled Then myrch.AddFormatedTextLine(lblCancel.Text, True, True)
                wizPageCtl.EnabledBackButton = False
                wizPageCtl.EnabledNextButton = False
                wizPageCtl.EnabledCancelButton = True
                wizPageCtl.EnabledHelpButton = True

                ' Setting ButtonValue to 0 and CloseMode to Cancel is what makes the FormClosing
                ' handler keep the form open after a failed or cancelled run.
                wizPageCtl.ButtonValue = 0
                Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Cancel
                Wizard.WizardBase.FormReturnValue = 0
            Else
                myrch.AddFormatedTextLine(lblOk.Text, True, True)
            End If

            Application.RemoveMessageFilter(bwMessageFilter)
        Catch

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Returns True if the AcadObj call or reading the form throws. Properties left blank are
    ''' passed as empty strings, and orientation as -1. The new designation is used only when a plan
    ''' designation was entered, and it relies on FillProtocol having set DesignationNew.
    ''' </summary>
    Private Function UpdateLayoutByItem(ByVal ltItem As Common.LayoutItem) As Boolean
        Dim abError As Boolean = False
        Dim neueBez As String = String.Empty
        Dim plottername As String = String.Empty
        Dim paperformat As String = String.Empty
        Dim plotstilname As String = String.Empty
        Dim zeichnungsausrichtung As Integer = -1

        Try
            If Not m_fLayProp.cboPlotter.Text = String.Empty Then
                plottername = m_fLayProp.cboPlotter.Text
            End If

            If Not m_fLayProp.cboFormat.Text = String.Empty Then
                paperformat = m_fLayProp.cboFormat.Text
            End If

            If Not m_fLayProp.cboPlotstil.Text = String.Empty Then
                plotstilname = m_fLayProp.cboPlotstil.Text
            End If

            If m_fLayProp._optAusrichtung_0.Checked Then
                zeichnungsausrichtung = 0
            End If

            ' As in the protocol, the second option overrides the first when both are checked,
            ' giving 1.
            If m_fLayProp._optAusrichtung_1.Checked Then
                zeichnungsausrichtung = 1
            End If

            If Not m_fLayProp.txtPlanBez.Text = String.Empty Then
                neueBez = ltItem.DesignationNew
            End If

            basMain.AcadObj.UpdateLayoutByValues(ltItem.Handle, neueBez, plottername, paperformat, plotstilname, zeichnungsausrichtung)

        Catch
            abError = True
        End Try

        Return abError
    End Function

#End Region


End Class
