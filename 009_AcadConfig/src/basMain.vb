' Starts the configuration tool by building the form, setting its captions and attaching to a
' running AutoCAD. If none is found, it asks whether to launch one. Without an AutoCAD object the
' process ends at once; otherwise the form runs modally and the process ends when it closes.
Imports System.Windows.Forms
Imports Autodesk
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Module basMain

    Public Sub Main()

        Dim configForm As frmMain

        Try
            configForm = New frmMain
            Dim result As Boolean = False
            result = configForm.InitConfigData
            result = configForm.VbInitAcadObjects(False)
            If configForm.AcadApp Is Nothing Then
                ' AutoCAD auf dem Rechner nicht gestartet!
                ' erst starten, Dokument and Window-Manipulating...
                Dim answer As DialogResult
                answer = MessageBox.Show("Zur Konfiguration muss AutoCAD gestartet werden!" + vbNewLine + "AutoCAD jetzt starten?", _
                                         "AutoCAD konfigurieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If answer = DialogResult.Yes Then
                    result = configForm.VbInitAcadObjects(True)
                End If
            End If
            ' This is reached with no AutoCAD object when the user declined the launch or the
            ' start failed; End terminates the whole process, so the form is never shown.
            If configForm.AcadApp Is Nothing Then
                End
            End If
            configForm.ShowDialog()
            configForm = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        End
    End Sub

End Module
