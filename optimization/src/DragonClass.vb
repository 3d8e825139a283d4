''' <summary>
''' Folders and sizes of Comodo Dragon.
''' Every path and size starts as an empty string, so a new instance holds no Nothing values.
''' </summary>
Public Class DragonClass
    Public Version As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
End Class
