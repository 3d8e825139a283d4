' PLACEHOLDER: declarations only, so the program builds; replaced by the work of its issue.
Namespace Global.resources
    Public Class resources
        Public Function CaricaBandiera(ByVal Codice As String) As Image
            Return Nothing
        End Function
    End Class
End Namespace
