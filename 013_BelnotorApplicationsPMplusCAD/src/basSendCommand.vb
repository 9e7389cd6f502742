''' <summary>
''' Sends command strings to the active AutoCAD document and polls the application state until
''' IsQuiescent reports idle, spinning without pause or timeout. Both functions return False on
''' success; on any exception they show the full exception text and return True.
''' </summary>
Module basSendCommand
    Public Function VbSendCommand(ByVal sCommand As String, ByVal waitForEnd As Boolean) As Boolean
        Try
            VbSendCommand = False
            AcadDoc.SendCommand(sCommand)
            Dim done = False
            If waitForEnd Then
                Do While Not done
                    done = AcadApp.GetAcadState.IsQuiescent
                Loop
            End If


        Catch ex As Exception
            MsgBox(ex.ToString)
            VbSendCommand = True
        End Try
    End Function

    Public Function VbWaitForAcadState() As Boolean
        Try
            VbWaitForAcadState = False

            Do While Not VbWaitForAcadState
                VbWaitForAcadState = AcadApp.GetAcadState.IsQuiescent
            Loop

        Catch ex As Exception
            MsgBox(ex.ToString)

            VbWaitForAcadState = True
        End Try
    End Function
End Module
