' Stand-in for one framework member Mono gets wrong here (compiled only on non-Windows hosts): Mono
' 6.8's shell execute never starts the desktop's opener, so Process.Start of an address, a folder or
' a document hands it to xdg-open directly, as the shell would. Everything else is the real Process.
Public Class Process
    Inherits System.Diagnostics.Process

    Public Overloads Shared Function Start(fileName As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
    End Function
End Class
