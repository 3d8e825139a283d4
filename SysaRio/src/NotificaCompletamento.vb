''' <summary>
''' Messages at the end of a backup or restore job.
''' </summary>
Module NotificaCompletamento
    ''' <summary>
    ''' Tells the user that the job is complete with a popup that closes by itself.
    ''' </summary>
    Public Sub text_complete()
        Dim Notifica As New ToastNotification(conSoftwareName, var_lingua_complete, My.Resources.logo150_2024)
        Notifica.Show()
    End Sub
End Module
