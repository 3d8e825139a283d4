' PLACEHOLDER (removed by the optimization work): declarations only, so the program builds.
Public Class GoogleChromeClass
    Public ApplicationCacheFolder As String = ""
    Public ApplicationCacheFolderSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public CrashReportsFolder As String = ""
    Public CrashReportsSize As String = ""
    Public DefaultProfileFolder As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public MediaCacheFolder As String = ""
    Public MediaCacheFolderSize As String = ""
    Public MiniDumpsFolder As String = ""
    Public MiniDumpsSize As String = ""
    Public ProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public TelemetryFolder As String = ""
    Public TelemetryFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
    Public Version As String = ""
End Class
Public Class GoogleChromeCanaryClass
    Public ApplicationCacheFolder As String = ""
    Public ApplicationCacheFolderSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public CrashReportsFolder As String = ""
    Public CrashReportsSize As String = ""
    Public DefaultProfileFolder As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public MediaCacheFolder As String = ""
    Public MediaCacheFolderSize As String = ""
    Public MiniDumpsFolder As String = ""
    Public MiniDumpsSize As String = ""
    Public ProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public TelemetryFolder As String = ""
    Public TelemetryFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
    Public Version As String = ""
End Class
Public Class DragonClass
    Public ApplicationCacheFolder As String = ""
    Public ApplicationCacheFolderSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public CrashReportsFolder As String = ""
    Public CrashReportsSize As String = ""
    Public DefaultProfileFolder As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public MediaCacheFolder As String = ""
    Public MediaCacheFolderSize As String = ""
    Public MiniDumpsFolder As String = ""
    Public MiniDumpsSize As String = ""
    Public ProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public TelemetryFolder As String = ""
    Public TelemetryFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
    Public Version As String = ""
End Class
Public Class MaxthonClass
    Public ApplicationCacheFolder As String = ""
    Public ApplicationCacheFolderSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public CrashReportsFolder As String = ""
    Public CrashReportsSize As String = ""
    Public DefaultProfileFolder As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public MediaCacheFolder As String = ""
    Public MediaCacheFolderSize As String = ""
    Public MiniDumpsFolder As String = ""
    Public MiniDumpsSize As String = ""
    Public ProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public TelemetryFolder As String = ""
    Public TelemetryFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
    Public Version As String = ""
End Class
Public Class PaleMoonClass
    Public ApplicationCacheFolder As String = ""
    Public ApplicationCacheFolderSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public CrashReportsFolder As String = ""
    Public CrashReportsSize As String = ""
    Public DefaultProfileFolder As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public MediaCacheFolder As String = ""
    Public MediaCacheFolderSize As String = ""
    Public MiniDumpsFolder As String = ""
    Public MiniDumpsSize As String = ""
    Public ProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public TelemetryFolder As String = ""
    Public TelemetryFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
    Public Version As String = ""
End Class
Public Class FirefoxClass
    Public ApplicationCacheFolder As String = ""
    Public ApplicationCacheFolderSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public CrashReportsFolder As String = ""
    Public CrashReportsSize As String = ""
    Public DefaultProfileFolder As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public MediaCacheFolder As String = ""
    Public MediaCacheFolderSize As String = ""
    Public MiniDumpsFolder As String = ""
    Public MiniDumpsSize As String = ""
    Public ProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public TelemetryFolder As String = ""
    Public TelemetryFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
    Public Version As String = ""
End Class
Public Class ThunderbirdClass
    Public ApplicationCacheFolder As String = ""
    Public ApplicationCacheFolderSize As String = ""
    Public BookmarkbackupsFolder As String = ""
    Public BookmarkbackupsSize As String = ""
    Public CacheFolder As String = ""
    Public CacheFolderSize As String = ""
    Public CrashReportsFolder As String = ""
    Public CrashReportsSize As String = ""
    Public DefaultProfileFolder As String = ""
    Public LocalProfileFolder As String = ""
    Public LocalProfileFolderSize As String = ""
    Public MediaCacheFolder As String = ""
    Public MediaCacheFolderSize As String = ""
    Public MiniDumpsFolder As String = ""
    Public MiniDumpsSize As String = ""
    Public ProfileFolder As String = ""
    Public ProfileFolderSize As String = ""
    Public TelemetryFolder As String = ""
    Public TelemetryFolderSize As String = ""
    Public ThumbnailFolder As String = ""
    Public ThumbnailFolderSize As String = ""
    Public Version As String = ""
End Class
Public Class optimization
    Public Function AVGSecureBrowserOptimizazion(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function AvastSecureBrowserOptimizazion(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function AviraSecureBrowserOptimizazion(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function CatsxpOptimization(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function ComodoDragonOptimization(ByVal Path As String) As DragonClass
        Return New DragonClass
    End Function
    Public Function EpicOptimization(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function FloorPOptimization(ByVal Path As String) As FirefoxClass
        Return New FirefoxClass
    End Function
    Public Function GoogleChromeCanaryOptimization(ByVal Path As String) As GoogleChromeCanaryClass
        Return New GoogleChromeCanaryClass
    End Function
    Public Function GoogleChromeOptimization(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function LibreWolfOptimization(ByVal Path As String) As FirefoxClass
        Return New FirefoxClass
    End Function
    Public Function MaxthonOptimization(ByVal Path As String) As MaxthonClass
        Return New MaxthonClass
    End Function
    Public Function MercuryOptimization(ByVal Path As String) As FirefoxClass
        Return New FirefoxClass
    End Function
    Public Function MicrosoftEdgeOptimization(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function MullvadBrowserOptimization(ByVal Path As String) As FirefoxClass
        Return New FirefoxClass
    End Function
    Public Function NaverWhaleOptimization(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function NortonPrivateBrowserOptimizazion(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function PaleMoonOptimization(ByVal Path As String) As PaleMoonClass
        Return New PaleMoonClass
    End Function
    Public Function SRWareIronOptimizazion(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function SupermiumOptimization(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function ThoriumOptimization(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function ThunderbirdOptimization(ByVal Path As String) As ThunderbirdClass
        Return New ThunderbirdClass
    End Function
    Public Function UngoogledChromiumOptimization(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function VivaldiOptimization(ByVal Path As String) As GoogleChromeClass
        Return New GoogleChromeClass
    End Function
    Public Function ZenBrowserOptimization(ByVal Path As String) As FirefoxClass
        Return New FirefoxClass
    End Function
End Class
