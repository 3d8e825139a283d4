' Stand-in for one framework call Mono gets wrong here (compiled only on non-Windows hosts): Mono
' 6.8's shell execute never starts the desktop's opener, so in the three places that open an
' address, a folder or a downloaded file with Process.Start, the name Process stands for this
' opener, which hands the target to xdg-open as the shell would.
Friend Class AperturaDesktop
    Public Shared Function Start(fileName As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
    End Function
End Class

Partial Class Backup_Restore
    Private Class Process
        Inherits AperturaDesktop
    End Class
End Class

Partial Class Lingua
    Private Class Process
        Inherits AperturaDesktop
    End Class
End Class

Partial Module updates
    Private Class Process
        Inherits AperturaDesktop
    End Class
End Module
