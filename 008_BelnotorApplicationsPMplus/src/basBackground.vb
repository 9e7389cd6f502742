Option Strict Off
Module basBackground

    Private m_bgWorker As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Returns True only when the worker could not be started. The form is built in the background,
    ''' and this call does not wait for it.
    ''' </summary>
    Public Function StartOptionWorker() As Boolean
        StartOptionWorker = False
        ' Mono's Windows Forms and GDI+ are not safe for a form built on a second thread beside the
        ' dialogs of the CAD thread (native crash): there the form is built when it is opened.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Return False
        Try
            ' NOTE: asynchronous call of optionen, because performance
            m_bgWorker = New System.ComponentModel.BackgroundWorker
            AddHandler m_bgWorker.DoWork, AddressOf th_DoWork
            AddHandler m_bgWorker.RunWorkerCompleted, AddressOf th_Completed
            m_bgWorker.RunWorkerAsync()
        Catch exc As Exception
            StartOptionWorker = True
        End Try
    End Function

    Private Sub th_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            ' Only the construction is wanted: the instance is dropped and any exception is
            ' ignored.
            Dim fmo As New frmOptionen
        Catch
        End Try
    End Sub

    Private Sub th_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        m_bgWorker = Nothing
    End Sub

End Module
