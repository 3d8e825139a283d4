''' <summary>
''' Folders and sizes of the Firefox-based browsers.
''' Every path and size starts as an empty string, so a new instance holds no Nothing values.
''' </summary>
Public Class FirefoxClass
    Public Version As String = ""
    Public DefaultProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public CrashReportsFolder As String = ""
    Public CrashReportsSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public MiniDumpsFolder As String = ""
    Public MiniDumpsSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
End Class
