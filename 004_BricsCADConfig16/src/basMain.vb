Module basMain

    ''' <summary>
    ''' Start wie in AcadConfig: BricsCAD suchen, sonst nach Rückfrage starten, dann den Dialog zeigen.
    ''' </summary>
    Public Sub Main()
        Try
            Dim configForm As New frmMain
            configForm.InitConfigData()
            configForm.VbInitAcadObjects(False)
            If configForm.AcadApp Is Nothing AndAlso
               MessageBox.Show("Zur Konfiguration muss BricsCAD gestartet werden!" & vbNewLine & "BricsCAD jetzt starten?",
                               "BricsCAD konfigurieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                configForm.VbInitAcadObjects(True)
            End If
            If configForm.AcadApp IsNot Nothing Then configForm.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Module
