' Checks the configured plotter and plot style against what the CAD application reports, then
' clears the settings that can no longer be used. It raises one warning covering everything that
' is missing, and also shows the warning for an incorrect option ID. Both functions share one
' Resource for dialog texts, created by whichever function runs first. Each returns True when an
' exception is caught.
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Common

Module basConfig

    ''' <summary>
    ''' Created lazily and kept for later dialogs.
    ''' </summary>
    Private m_res As Resource

    Public Function ValidateCurrentConfig() As Boolean

        ValidateCurrentConfig = False

        Try
            Dim plotterNotExiste As Boolean = False
            Dim plotstyleNotExiste As Boolean = False
            ' The paper format depends on the plotter, so it is emptied when no plotter is set or
            ' the set plotter is missing. The plotter name itself stays, so the warning can list
            ' it.
            If Def.Optionen.Plotter <> String.Empty Then
                If Not AcadObj.IsPlotterExists(Def.Optionen.Plotter) Then
                    plotterNotExiste = True
                    Def.Optionen.Papierformat = String.Empty
                End If
            Else
                Def.Optionen.Papierformat = String.Empty
            End If
            If Def.Optionen.Plotstil <> String.Empty Then
                ' An unknown plot style is removed from the options.
                If Not AcadObj.IsPlotStyleExists(Def.Optionen.Plotstil) Then
                    plotstyleNotExiste = True
                    Def.Optionen.Plotstil = String.Empty
                End If
            End If

            ' Both findings go into one warning dialog. The plotter text is appended with NewLine
            ' and the plot style text with BlankLine, so a single OK acknowledges both.
            If plotterNotExiste Or plotstyleNotExiste Then
                If m_res Is Nothing Then
                    m_res = New Resource(String.Empty)
                End If
                Dim dlg As New ExtendedDialog
                dlg.SetDialogTags(1396, 1395, 1402)
                dlg.SetResValues(m_res.StrResManager)
                ' The info label's resource text and tooltip are filled in with the option name.
                m_res.ReplaceResStringsByControl(Def.Optionen.Option, dlg.LabelInfo)
                m_res.SetReplaceToolTipByControl(Def.Optionen.Option, dlg.LabelInfo, String.Empty)
                If plotterNotExiste Then
                    Dim addTxtLst As List(Of String) = New List(Of String)
                    addTxtLst.Add(Def.Optionen.Plotter)
                    addTxtLst.Add(Def.Optionen.Option)
                    dlg.SetRichTextBoxResValues(m_res.StrResManager, 1398, addTxtLst, Controls.ExtendedDialog.AddTextType.NewLine)
                End If
                If plotstyleNotExiste Then
                    Dim addTxtLst As List(Of String) = New List(Of String)
                    addTxtLst.Add(Def.Optionen.Plotstil)
                    addTxtLst.Add(Def.Optionen.Option)
                    dlg.SetRichTextBoxResValues(m_res.StrResManager, 1399, addTxtLst, Controls.ExtendedDialog.AddTextType.BlankLine)
                End If
                dlg.ShowDialogForm(Controls.ExtendedDialog.DialogType.Warning, Controls.ExtendedDialog.ButtonsType.OK, False, Nothing)
                dlg = Nothing
            End If

        Catch exc As Exception
            Return True
        End Try

    End Function

    ''' <summary>
    ''' With questionDlg, the dialog has two buttons with ButtonB focused and returns ButtonBValue.
    ''' Otherwise it shows one button (OK) and returns True when it was confirmed. An exception also
    ''' returns True, so True does not always come from the dialog.
    ''' </summary>
    Public Function DialogInCorrectOptionId(ByVal questionDlg As Boolean) As Boolean

        DialogInCorrectOptionId = False
        Try
            ' Lazy creation mirrors ValidateCurrentConfig, so either function may be called first.
            If m_res Is Nothing Then
                m_res = New Resource(String.Empty)
            End If

            Dim dlg As New ExtendedDialog
            dlg.ButtonAValue = False
            ' The question form adds a second question icon at Top 75, uses OK/Cancel and focuses
            ' ButtonB.
            If questionDlg Then
                dlg.SetDialogTags(1403, 1406, 1404, 1402)
                dlg.SetSecondPicIcon(ExtendedDialog.DialogType.Question)
                dlg.PictureBoxIcon2.Visible = True
                dlg.PictureBoxIcon2.Top = 75
                dlg.SetFocusedButton(dlg.ButtonB)
                dlg.ShowDialogForm(ExtendedDialog.DialogType.Warning, ExtendedDialog.ButtonsType.OKCancel, False, m_res.StrResManager)
                DialogInCorrectOptionId = dlg.ButtonBValue
            Else
                dlg.SetDialogTags(1403, 1405, 1404, 1402)
                dlg.ShowDialogForm(Controls.ExtendedDialog.DialogType.Warning, Controls.ExtendedDialog.ButtonsType.OK, False, m_res.StrResManager)
                ' The single OK is ButtonB: confirming the warning lets the caller offer the list.
                DialogInCorrectOptionId = dlg.ButtonBValue
            End If
            dlg = Nothing

        Catch exc As Exception
            Return True
        End Try

    End Function

End Module
