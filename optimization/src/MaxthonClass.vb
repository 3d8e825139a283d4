''' <summary>
''' Folders and sizes of Maxthon.
''' Every path and size starts as an empty string, so a new instance holds no Nothing values.
''' </summary>
Public Class MaxthonClass
    Public Version As String = ""
    Public ProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
End Class
