''' <summary>
''' Copies one source layout onto each of a list of target layout names and logs each result in the
''' wizard page's protocol box, ending as soon as a copy is reported as failed or the user cancels.
''' The caller fills SourceLayoutName and TargetLayoutNames before the form closes. Closing with the
''' Weiter button runs GenerateLayouts, which locks the wizard buttons and ControlBox while it
''' works. On failure or an exception it unlocks them and sets the wizard's close mode to Cancel.
''' </summary>
Public Class frmWizAddLayoutProtocol


    Public m_cfrmAddLayouts As CfrmAddLayouts
    ''' <summary>
    ''' This layout is copied onto every name in TargetLayoutNames.
    ''' </summary>
    Public SourceLayoutName As String
    ''' <summary>
    ''' If this is Nothing, GenerateLayouts throws and its Catch branch resets the wizard. An empty
    ''' list logs nothing and leaves the controls as they are.
    ''' </summary>
    Public TargetLayoutNames As List(Of String)

    ''' <summary>
    ''' Loading the form unlocks every wizard button and the ControlBox, so a new run never starts
    ''' with the locked state a previous generation left.
    ''' </summary>
    Private Sub frmWizAddLayoutProtocol_Load(sender As Object, e As EventArgs) Handles Me.Load
        GetFormResStrings(Me)
        WizardpageControlProto.EnabledBackButton = True
        WizardpageControlProto.EnabledNextButton = True
        WizardpageControlProto.EnabledCancelButton = True
        WizardpageControlProto.EnabledHelpButton = True
        Me.ControlBox = True
    End Sub

    ''' <summary>
    ''' If ButtonValue reads Abbrechen after generation, the close is cancelled so the protocol
    ''' stays visible.
    ''' </summary>
    Private Sub frmWizAddLayoutProtocol_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormsettings(Me)
        If WizardpageControlProto.ButtonValue = PageButtons.Weiter Then
            GenerateLayouts()
            If WizardpageControlProto.ButtonValue = PageButtons.Abbrechen Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only from the Catch branch. Every other path ends without Return, so the result
    ''' is the default False, which FormClosing ignores.
    ''' </summary>
    Public Function GenerateLayouts() As Boolean
        Try

            Dim bCanceledLayoutCreate As Boolean = False
            Dim iCountLayouts As Integer = 0
            Dim iCountLayoutsOld As Integer = 0
            Dim oRichtext As New Common.Ritchtext
            If TargetLayoutNames.Count > 0 Then
                oRichtext.RichTextBoxControl = WizardpageControlProto.ProtocolRichTextBox
                oRichtext.GotoEnd(True)
                oRichtext.AddFormatedTextLine("", True, False)
                oRichtext.AddFormatedTextLine(lblStart.Text, True, True)
                WizardpageControlProto.EnabledBackButton = False
                WizardpageControlProto.EnabledNextButton = False
                WizardpageControlProto.EnabledCancelButton = False
                WizardpageControlProto.EnabledHelpButton = False
                Me.ControlBox = False
                ' MsgFilter.bCanceled is checked before each copy and is the only way the user can
                ' stop the loop. The Finally block removes the filter even if a copy throws.
                Dim MsgFilter As New Common.MyMessageFilter(Config.Language)
                Application.AddMessageFilter(MsgFilter)
                Try
                WizardpageControlProto.ShowProgressBar = True
                WizardpageControlProto.ProtocolProgressBar.Minimum = 0
                WizardpageControlProto.ProtocolProgressBar.Value = iCountLayoutsOld
                For Each sTargetLayoutName As String In TargetLayoutNames
                    ' Pumping messages here keeps the form responsive and lets the filter see
                    ' input between copies.
                    Application.DoEvents()
                    If Not MsgFilter.bCanceled And Not bCanceledLayoutCreate Then
                        ' A True result from CopyLayout is logged as an error. It also sets
                        ' bCanceledLayoutCreate, so later iterations skip their copies.
                        If AcadObj.CopyLayout(SourceLayoutName, sTargetLayoutName) Then
                            bCanceledLayoutCreate = True
                            oRichtext.AddFormatedTextLine("Layout: " & sTargetLayoutName & " " & lblError.Text, True, True, False, False, Color.DarkRed)
                        Else
                            oRichtext.AddFormatedTextLine("Layout: " & sTargetLayoutName & " " & lblOk.Text, True, True)
                        End If
                        iCountLayouts += 1
                        ' The percentage is rounded with CInt. With three targets, the values are
                        ' 33, 67 and 100, and the bar is only written when the value changes.
                        iCountLayoutsOld = CInt(iCountLayouts / TargetLayoutNames.Count * 100)
                        If iCountLayoutsOld <> WizardpageControlProto.ProtocolProgressBar.Value Then
                            WizardpageControlProto.ProtocolProgressBar.Value = iCountLayoutsOld
                        End If
                    End If
                Next
                Finally
                    Application.RemoveMessageFilter(MsgFilter)
                End Try
            End If
            ' Stopping early restores the buttons, except Next, and the ControlBox, and sets the
            ' wizard's close mode to Cancel.
            If bCanceledLayoutCreate Then
                oRichtext.AddFormatedTextLine("", True, False)
                oRichtext.AddFormatedTextLine(lblCancel.Text, True, True, False, True, Color.DarkOrange)
                WizardpageControlProto.EnabledBackButton = True
                WizardpageControlProto.EnabledHelpButton = True
                WizardpageControlProto.EnabledCancelButton = True
                Me.ControlBox = True
                WizardpageControlProto.ButtonValue = 0
                PMplus.Wizard.WizardBase.CloseMode = PMplus.Wizard.WizardBase.PageCloseMode.Cancel
                PMplus.Wizard.WizardBase.FormReturnValue = 0
            End If

        Catch ex As Exception
            ' Any exception, including a missing target list, is shown to the user before the same
            ' restore steps run.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            WizardpageControlProto.EnabledBackButton = True
            WizardpageControlProto.EnabledHelpButton = True
            WizardpageControlProto.EnabledCancelButton = True
            Me.ControlBox = True
            WizardpageControlProto.ButtonValue = 0
            PMplus.Wizard.WizardBase.CloseMode = PMplus.Wizard.WizardBase.PageCloseMode.Cancel
            PMplus.Wizard.WizardBase.FormReturnValue = 0
            Return True
        End Try

    End Function

End Class
