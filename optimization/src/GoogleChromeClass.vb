''' <summary>
''' Folders and sizes of Google Chrome and the Chromium-based browsers that share its profile layout.
''' Every path and size starts as an empty string, so a new instance holds no Nothing values.
''' </summary>
Public Class GoogleChromeClass
    Public Version As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public ApplicationCacheFolder As String = ""
    Public ApplicationCacheFolderSize As String = ""
    Public MediaCacheFolder As String = ""
    Public MediaCacheFolderSize As String = ""
End Class
