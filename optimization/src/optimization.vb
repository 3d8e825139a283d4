''' <summary>
''' For each browser of the Ottimizza window: the version of its executable in the install folder
''' it is given (the ..._path setting), its per-user profile folders, the folders that can be
''' emptied and each size as text ("0 Bytes" when a folder is empty or missing). The profile
''' folders are the ones the program's modules back up, under ApplicationData and
''' LocalApplicationData.
''' </summary>
Public Class optimization
    Private ReadOnly Roaming As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private ReadOnly Local As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

    Public Function GoogleChromeOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "chrome.exe", Local & "\Google\Chrome\User Data")
    End Function

    Public Function GoogleChromeCanaryOptimization(ByVal Path As String) As GoogleChromeCanaryClass
        Return Chromium(Of GoogleChromeCanaryClass)(Path, "chrome.exe", Local & "\Google\Chrome SxS\User Data")
    End Function

    Public Function VivaldiOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "vivaldi.exe", Local & "\Vivaldi\User Data")
    End Function

    Public Function EpicOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "epic.exe", Local & "\Epic Privacy Browser\User Data")
    End Function

    Public Function NaverWhaleOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "whale.exe", Local & "\Naver\Naver Whale\User Data")
    End Function

    Public Function MicrosoftEdgeOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "msedge.exe", Local & "\Microsoft\Edge\User Data")
    End Function

    Public Function SupermiumOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "chrome.exe", Local & "\Supermium\User Data")
    End Function

    Public Function ThoriumOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "thorium.exe", Local & "\Thorium\User Data")
    End Function

    Public Function UngoogledChromiumOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "chrome.exe", Local & "\Chromium\User Data")
    End Function

    Public Function NortonPrivateBrowserOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "NortonBrowser.exe", Local & "\Norton\Browser\User Data")
    End Function

    Public Function CatsxpOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "catsxp.exe", Local & "\Catsxp\User Data")
    End Function

    Public Function AvastSecureBrowserOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "AvastBrowser.exe", Local & "\AVAST Software\Browser\User Data")
    End Function

    Public Function AVGSecureBrowserOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "AVGBrowser.exe", Local & "\AVG\Browser\User Data")
    End Function

    Public Function AviraSecureBrowserOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "AviraBrowser.exe", Local & "\Avira\Browser\User Data")
    End Function

    Public Function SRWareIronOptimization(ByVal Path As String) As GoogleChromeClass
        Return Chromium(Of GoogleChromeClass)(Path, "chrome.exe", Local & "\Chromium\User Data")
    End Function

    Public Function ComodoDragonOptimization(ByVal Path As String) As DragonClass
        Dim Browser As New DragonClass
        Browser.Version = Versione(Path, "dragon.exe")
        Browser.LocalProfileFolder = Local & "\Comodo\Dragon\User Data"
        Browser.LocalProfileFolderSize = Dimensione(Browser.LocalProfileFolder)
        Browser.CacheFolder = Browser.LocalProfileFolder & "\Default\Cache"
        Browser.CacheFolderSize = Dimensione(Browser.CacheFolder)
        Return Browser
    End Function

    Public Function MaxthonOptimization(ByVal Path As String) As MaxthonClass
        Dim Browser As New MaxthonClass
        Browser.Version = Versione(Path, "Maxthon.exe")
        Browser.ProfileFolder = Local & "\Maxthon\Application\User Data"
        Browser.ProfileFolderSize = Dimensione(Browser.ProfileFolder)
        Browser.CacheFolder = Browser.ProfileFolder & "\Default\Cache"
        Browser.CacheFolderSize = Dimensione(Browser.CacheFolder)
        Return Browser
    End Function

    Public Function LibreWolfOptimization(ByVal Path As String) As FirefoxClass
        Return Firefox(Path, "librewolf.exe", "librewolf")
    End Function

    Public Function MullvadBrowserOptimization(ByVal Path As String) As FirefoxClass
        Return Firefox(Path, "mullvadbrowser.exe", "Mullvad\MullvadBrowser")
    End Function

    Public Function MercuryOptimization(ByVal Path As String) As FirefoxClass
        Return Firefox(Path, "mercury.exe", "mercury")
    End Function

    Public Function FloorPOptimization(ByVal Path As String) As FirefoxClass
        Return Firefox(Path, "floorp.exe", "Floorp")
    End Function

    Public Function ZenBrowserOptimization(ByVal Path As String) As FirefoxClass
        Return Firefox(Path, "zen.exe", "zen")
    End Function

    Public Function PaleMoonOptimization(ByVal Path As String) As PaleMoonClass
        Dim Browser As PaleMoonClass = Mozilla(Of PaleMoonClass)(Path, "palemoon.exe", "Moonchild Productions\Pale Moon")
        Browser.BookmarkbackupsFolder = Sotto(Browser.DefaultProfileFolder, "bookmarkbackups")
        Browser.BookmarkbackupsSize = Dimensione(Browser.BookmarkbackupsFolder)
        Browser.ThumbnailFolder = Sotto(Browser.LocalProfileFolder, "thumbnails")
        Browser.ThumbnailFolderSize = Dimensione(Browser.ThumbnailFolder)
        Return Browser
    End Function

    Public Function ThunderbirdOptimization(ByVal Path As String) As ThunderbirdClass
        Dim Browser As ThunderbirdClass = Mozilla(Of ThunderbirdClass)(Path, "thunderbird.exe", "Thunderbird")
        Browser.CrashReportsFolder = Roaming & "\Thunderbird\Crash Reports"
        Browser.CrashReportsSize = Dimensione(Browser.CrashReportsFolder)
        Browser.MiniDumpsFolder = Sotto(Browser.DefaultProfileFolder, "minidumps")
        Browser.MiniDumpsSize = Dimensione(Browser.MiniDumpsFolder)
        Browser.TelemetryFolder = Sotto(Browser.DefaultProfileFolder, "datareporting")
        Browser.TelemetryFolderSize = Dimensione(Browser.TelemetryFolder)
        Return Browser
    End Function

    ''' <summary>
    ''' Chromium layout: the "User Data" folder is the local profile and the default profile is its
    ''' "Default" subfolder, which holds Cache, Code Cache (shown as Application Cache) and GPUCache
    ''' (shown as Media Cache).
    ''' </summary>
    Private Function Chromium(Of T As New)(ByVal Percorso As String, ByVal Eseguibile As String, ByVal Cartella As String) As T
        Dim Browser As Object = New T
        Browser.Version = Versione(Percorso, Eseguibile)
        Browser.LocalProfileFolder = Cartella
        Browser.LocalProfileFolderSize = Dimensione(Cartella)
        Browser.CacheFolder = Cartella & "\Default\Cache"
        Browser.CacheFolderSize = Dimensione(Browser.CacheFolder)
        Browser.ApplicationCacheFolder = Cartella & "\Default\Code Cache"
        Browser.ApplicationCacheFolderSize = Dimensione(Browser.ApplicationCacheFolder)
        Browser.MediaCacheFolder = Cartella & "\Default\GPUCache"
        Browser.MediaCacheFolderSize = Dimensione(Browser.MediaCacheFolder)
        Return Browser
    End Function

    ''' <summary>
    ''' Firefox layout: crash reports beside profiles.ini, bookmark backups and minidumps in the
    ''' default profile, cache and thumbnails in the local profile.
    ''' </summary>
    Private Function Firefox(ByVal Percorso As String, ByVal Eseguibile As String, ByVal Sottocartella As String) As FirefoxClass
        Dim Browser As FirefoxClass = Mozilla(Of FirefoxClass)(Percorso, Eseguibile, Sottocartella)
        Browser.CrashReportsFolder = Roaming & "\" & Sottocartella & "\Crash Reports"
        Browser.CrashReportsSize = Dimensione(Browser.CrashReportsFolder)
        Browser.BookmarkbackupsFolder = Sotto(Browser.DefaultProfileFolder, "bookmarkbackups")
        Browser.BookmarkbackupsSize = Dimensione(Browser.BookmarkbackupsFolder)
        Browser.MiniDumpsFolder = Sotto(Browser.DefaultProfileFolder, "minidumps")
        Browser.MiniDumpsSize = Dimensione(Browser.MiniDumpsFolder)
        Browser.ThumbnailFolder = Sotto(Browser.LocalProfileFolder, "thumbnails")
        Browser.ThumbnailFolderSize = Dimensione(Browser.ThumbnailFolder)
        Return Browser
    End Function

    ''' <summary>
    ''' Version, profiles and cache shared by the Mozilla-based classes. The default profile is the
    ''' one the [Install...] section of profiles.ini names, else the [Profile...] marked Default=1,
    ''' else the first; a relative profile lives under ApplicationData\Sottocartella and its local
    ''' profile under LocalApplicationData\Sottocartella, an absolute one is both. Without
    ''' profiles.ini or profiles every folder is empty.
    ''' </summary>
    Private Function Mozilla(Of T As New)(ByVal Percorso As String, ByVal Eseguibile As String, ByVal Sottocartella As String) As T
        Dim Browser As Object = New T
        Browser.Version = Versione(Percorso, Eseguibile)
        Dim Ini As String = Roaming & "\" & Sottocartella & "\profiles.ini"
        Dim Sezioni As New List(Of Dictionary(Of String, String))
        If File.Exists(Ini) Then
            For Each Riga As String In File.ReadAllLines(Ini).Select(Function(r) r.Trim())
                If Riga.StartsWith("[") Then
                    Sezioni.Add(New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{"[", Riga}})
                ElseIf Riga.Contains("=") AndAlso Sezioni.Count > 0 Then
                    Sezioni.Last()(Riga.Substring(0, Riga.IndexOf("="))) = Riga.Substring(Riga.IndexOf("=") + 1)
                End If
            Next
        End If
        Dim Profili = Sezioni.Where(Function(s) s("[").StartsWith("[Profile", StringComparison.OrdinalIgnoreCase) AndAlso s.ContainsKey("Path")).ToList()
        Dim Installazione = Sezioni.FirstOrDefault(Function(s) s("[").StartsWith("[Install", StringComparison.OrdinalIgnoreCase) AndAlso s.ContainsKey("Default"))
        Dim Profilo = Profili.FirstOrDefault(Function(p) Installazione IsNot Nothing AndAlso p("Path") = Installazione("Default"))
        If Profilo Is Nothing Then Profilo = Profili.FirstOrDefault(Function(p) p.ContainsKey("Default") AndAlso p("Default") = "1")
        If Profilo Is Nothing Then Profilo = Profili.FirstOrDefault()
        If Profilo IsNot Nothing Then
            If Profilo.ContainsKey("IsRelative") AndAlso Profilo("IsRelative") = "0" Then
                Browser.DefaultProfileFolder = Profilo("Path")
                Browser.LocalProfileFolder = Profilo("Path")
            Else
                Browser.DefaultProfileFolder = Roaming & "\" & Sottocartella & "\" & Profilo("Path").Replace("/", "\")
                Browser.LocalProfileFolder = Local & "\" & Sottocartella & "\" & Profilo("Path").Replace("/", "\")
            End If
        End If
        Browser.ProfileFolderSize = Dimensione(Browser.DefaultProfileFolder)
        Browser.LocalProfileFolderSize = Dimensione(Browser.LocalProfileFolder)
        Browser.CacheFolder = Sotto(Browser.LocalProfileFolder, "cache2")
        Browser.CacheFolderSize = Dimensione(Browser.CacheFolder)
        Return Browser
    End Function

    ''' <summary>
    ''' Subfolder Nome of Cartella, or an empty string when Cartella is empty, so a missing profile
    ''' never points at a folder of the drive root.
    ''' </summary>
    Private Function Sotto(ByVal Cartella As String, ByVal Nome As String) As String
        Return If(Cartella = "", "", Cartella & "\" & Nome)
    End Function

    ''' <summary>
    ''' File version of Eseguibile in the install folder Percorso, empty when the file is absent.
    ''' </summary>
    Private Function Versione(ByVal Percorso As String, ByVal Eseguibile As String) As String
        If String.IsNullOrEmpty(Percorso) OrElse Not File.Exists(Percorso & "\" & Eseguibile) Then Return ""
        Return If(Diagnostics.FileVersionInfo.GetVersionInfo(Percorso & "\" & Eseguibile).FileVersion, "")
    End Function

    ''' <summary>
    ''' Size of a folder and all its subfolders as text: "0 Bytes" when the folder is empty or
    ''' missing, else bytes up to 1 KB and then KB, MB, GB or TB rounded to two decimals. The
    ''' program's main window measures profile folders with it too.
    ''' </summary>
    Public Shared Function Dimensione(ByVal Cartella As String) As String
        Dim Totale As Long = 0
        If Cartella <> "" AndAlso Directory.Exists(Cartella) Then
            Try
                For Each f As String In Directory.EnumerateFiles(Cartella, "*", SearchOption.AllDirectories)
                    Totale += New FileInfo(f).Length
                Next
            Catch ex As Exception
            End Try
        End If
        Dim Unita As String() = {"Bytes", "KB", "MB", "GB", "TB"}
        Dim Valore As Double = Totale
        Dim i As Integer = 0
        While Valore >= 1024 AndAlso i < Unita.Length - 1
            Valore /= 1024
            i += 1
        End While
        Return If(i = 0, Totale & " Bytes", Math.Round(Valore, 2) & " " & Unita(i))
    End Function
End Class
