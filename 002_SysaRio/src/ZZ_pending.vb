' PLACEHOLDERS: declarations only, so the program builds; each is replaced by the work of its issue.
Partial Module ottimizzazione
    Public Sub AzzeraDati()
    End Sub
    Public Sub ScansionaPaleMoon()
    End Sub
End Module
Public Class Ottimizza
    Inherits Form
    Public listSoftwareInfo As New ListBox
    Public listSoftwareOptimization As New CheckedListBox
End Class
Public Class PluginScanner
    Inherits Form
    Public lstPlugins As New ListView
End Class
Public Class ProfileSwitcher
    Inherits Form
End Class
Module Module_7Zip
    Public Sub Intro7Zip(ByVal SoftwareName As String, ByVal Filename As String, ByVal SoftwareFolder As String)
    End Sub
End Module
Partial Module thunderbird
    Public Function OttieniInfoSistema() As String
        Return ""
    End Function
    Private Sub SortOutputHandler(sendingProcess As Object, outLine As DataReceivedEventArgs)
    End Sub
End Module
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
Namespace Global.resources
    Public Class resources
        Public Function CaricaBandiera(ByVal Codice As String) As Image
            Return Nothing
        End Function
    End Class
End Namespace
