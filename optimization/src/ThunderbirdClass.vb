''' <summary>
''' Folders and sizes of Mozilla Thunderbird.
''' Every path and size starts as an empty string, so a new instance holds no Nothing values.
''' </summary>
Public Class ThunderbirdClass
    Public Version As String = ""
    Public DefaultProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public CrashReportsFolder As String = ""
    Public CrashReportsSize As String = ""
    Public MiniDumpsFolder As String = ""
    Public MiniDumpsSize As String = ""
    Public TelemetryFolder As String = ""
    Public TelemetryFolderSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
End Class
