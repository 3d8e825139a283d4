''' <summary>
''' Holds two public routines that take a file path; both bodies are empty.
''' </summary>
Module Commenti_Proprieta_File

    Public Sub LeggiCommentiFile(ByVal PercorsoFile As String)
    End Sub

    Public Sub ScriviCommentoFile(ByVal PercorsoFile As String, ByVal Software As String)
    End Sub

End Module
