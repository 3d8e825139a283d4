''' <summary>
''' Groups folder paths, their sizes, default profile details and a version as public fields that
''' start empty; sizes are strings, except FolderSize.
''' </summary>
Public Class IceDragonClass
    ''' <summary>
    ''' FolderSize is the only numeric size field and starts at zero.
    ''' </summary>
    Public FolderSize As Double = 0
    Public ProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public DefaultProfile As String = ""
    Public DefaultProfileString As String = ""
    Public DefaultProfileFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
    Public Version As String = ""
End Class
