''' <summary>
''' Every test runs the program's own code with HOME in a temporary folder (Mono reads HOME once at
''' start, so the test command hands it to the test host) and with Xvfb's display.
''' </summary>
Module Ambiente
    Public ReadOnly Casa As String = Environment.GetEnvironmentVariable("HOME")

    ''' <summary>Makes a file (and its folders) under HOME and returns its full path.</summary>
    Public Function CreaFile(ByVal Relativo As String, Optional ByVal Contenuto As String = "dati") As String
        Dim Pieno As String = Path.Combine(Casa, Relativo)
        Directory.CreateDirectory(Path.GetDirectoryName(Pieno))
        File.WriteAllText(Pieno, Contenuto)
        Return Pieno
    End Function
End Module

''' <summary>Tests that share the program's default forms and settings run one at a time.</summary>
<CollectionDefinition("Programma", DisableParallelization:=True)>
Public Class ProgrammaCollection
End Class
