' PLACEHOLDER: declarations only, so the program builds; replaced by the work of its issue.
Namespace Global.migration
    Public Class migration
        Public StatoConversione As Integer
        Public Function LeggiCommentoBackup(ByVal File As String) As String
            Return ""
        End Function
        Public Sub MigrazioneBackupStessoEngine(ByVal Origine As String, ByVal Destinazione As String, ByVal BrowserDestinazione As String)
        End Sub
    End Class
End Namespace
