' PLACEHOLDER: declarations only, so the program builds; replaced by the work of its issue.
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
