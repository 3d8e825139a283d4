''' <summary>
''' Folders and sizes of Pale Moon.
''' Every path and size starts as an empty string, so a new instance holds no Nothing values.
''' </summary>
Public Class PaleMoonClass
    Public Version As String = ""
    Public DefaultProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
End Class
