Imports System.IO

''' <summary>
''' Per-user profile folder of every built-in module, the version of a program and the size of a
''' folder as the main window shows them.
''' </summary>
Module varModuli
    Private ReadOnly Roaming As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private ReadOnly Local As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
    ''' <summary>
    ''' Tied to the Desktop rather than to Roaming or Local. It matches only a Tor Browser unpacked
    ''' straight onto the Desktop. It also matches the "%DESKTOP%\Tor Browser\Browser" entry in
    ''' TrovaPercorsoEseguibile.
    ''' </summary>
    Public ReadOnly TorBrowserFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\Tor Browser\Browser\TorBrowser\Data\Browser"
    Public ReadOnly uTorrentFolder As String = Roaming & "\uTorrent"
    Public ReadOnly MozillaThunderbirdFolder As String = Roaming & "\Thunderbird"
    ''' <summary>
    ''' The Roaming half of the Thunderbird data sits in MozillaThunderbirdFolder and the Local half
    ''' here. Betterbird below has the same split.
    ''' </summary>
    Public ReadOnly MozillaThuderbirdLocalFolder As String = Local & "\Thunderbird"
    Public ReadOnly MozillaSeaMonkeyFolder As String = Roaming & "\Mozilla\SeaMonkey"
    Public ReadOnly MozillaFirefoxFolder As String = Roaming & "\Mozilla\Firefox"
    Public ReadOnly OperaFolder As String = Roaming & "\Opera"
    Public ReadOnly OperaNewFolder As String = Roaming & "\Opera Software"
    ''' <summary>
    ''' This path lies inside OperaNewFolder, so anything that walks OperaNewFolder also reaches the
    ''' Opera GX profile.
    ''' </summary>
    Public ReadOnly OperaGXFolder As String = Roaming & "\Opera Software\Opera GX Stable"
    Public ReadOnly WaterfoxFolder As String = Roaming & "\Waterfox"
    Public ReadOnly MaxthonFolder As String = Local & "\Maxthon\Application\User Data"
    Public ReadOnly LunascapeFolder As String = Roaming & "\Phoebe"
    Public ReadOnly YandexFolder As String = Local & "\Yandex\YandexBrowser\User Data"
    Public ReadOnly EpicFolder As String = Local & "\Epic Privacy Browser\User Data"
    Public ReadOnly ComodoDragonFolder As String = Local & "\Comodo\Dragon\User Data"
    Public ReadOnly GoogleChromeCanaryFolder As String = Local & "\Google\Chrome SxS\User Data"
    Public ReadOnly GoogleChromeFolder As String = Local & "\Google\Chrome\User Data"
    Public ReadOnly VivaldiFolder As String = Local & "\Vivaldi\User Data"
    Public ReadOnly FilezillaFolder As String = Roaming & "\FileZilla"
    Public ReadOnly MidoriFolder As String = Local & "\midori"
    Public ReadOnly SlimJetFolder As String = Local & "\Slimjet\User Data"
    Public ReadOnly PaleMoonFolder As String = Roaming & "\Moonchild Productions\Pale Moon"
    ''' <summary>
    ''' Resolves to exactly the same path as UngoogledFolder, "Local\Chromium\User Data". The two
    ''' names therefore refer to one folder on disk.
    ''' </summary>
    Public ReadOnly SrWareIronFolder As String = Local & "\Chromium\User Data"
    Public ReadOnly BraveFolder As String = Local & "\BraveSoftware\Brave-Browser\User Data"
    Public ReadOnly BasiliskFolder As String = Roaming & "\Moonchild Productions\Basilisk"
    Public ReadOnly qBittorentFolder As String = Roaming & "\qBittorrent"
    Public ReadOnly eMClientFolder As String = Roaming & "\eM Client"
    Public ReadOnly CocCocBrowserFolder As String = Local & "\CocCoc\Browser\User Data"
    Public ReadOnly CentBrowserFolder As String = Local & "\CentBrowser\User Data"
    Public ReadOnly EdgeChromiumFolder As String = Local & "\Microsoft\Edge\User Data"
    Public ReadOnly EdgeChromiumBetaFolder As String = Local & "\Microsoft\Edge Beta\User Data"
    Public ReadOnly MicrosoftEdgeCanaryFolder As String = Local & "\Microsoft\Edge SxS\User Data"
    Public ReadOnly URBrowserFolder As String = Local & "\UR Browser\User Data"
    Public ReadOnly IridiumBrowserFolder As String = Local & "\Iridium\User Data"
    Public ReadOnly CCleanerBrowserFolder As String = Local & "\CCleaner Browser\User Data"
    Public ReadOnly CapcutFolder As String = Local & "\CapCut\User Data"
    Public ReadOnly LibreWolfFolder As String = Roaming & "\librewolf"
    Public ReadOnly NaverWhaleFolder As String = Local & "\Naver\Naver Whale\User Data"
    Public ReadOnly OEClassicFolder As String = Local & "\OEClassic"
    Public ReadOnly SupermiumFolder As String = Local & "\Supermium\User Data"
    Public ReadOnly MullvadBrowserFolder As String = Roaming & "\Mullvad\MullvadBrowser"
    Public ReadOnly SleipnirFolder As String = Roaming & "\Fenrir Inc\Sleipnir5"
    Public ReadOnly ThoriumFolder As String = Local & "\Thorium\User Data"
    Public ReadOnly MercuryFolder As String = Roaming & "\mercury"
    Public ReadOnly BetterbirdFolder As String = Roaming & "\Betterbird"
    Public ReadOnly BetterbirdLocalFolder As String = Local & "\Betterbird"
    Public ReadOnly FloorPFolder As String = Roaming & "\Floorp"
    Public ReadOnly UngoogledFolder As String = Local & "\Chromium\User Data"
    Public ReadOnly NortonPrivateBrowserFolder As String = Local & "\Norton\Browser\User Data"
    Public ReadOnly CatsxpFolder As String = Local & "\Catsxp\User Data"
    Public ReadOnly AvastSecureBrowserFolder As String = Local & "\AVAST Software\Browser\User Data"
    Public ReadOnly AVGSecureBrowserFolder As String = Local & "\AVG\Browser\User Data"
    Public ReadOnly AviraSecureBrowserFolder As String = Local & "\Avira\Browser\User Data"
    Public ReadOnly ZenBrowserFolder As String = Roaming & "\zen"
    Public ReadOnly RayBrowserFolder As String = Local & "\Ray\User Data"
    Public ReadOnly PerplexityCometFolder As String = Local & "\Perplexity\Comet\User Data"
    Public ReadOnly FalkonFolder As String = Local & "\falkon"

    ''' <summary>
    ''' Version of the executable at PercorsoEseguibile, empty when the file is absent.
    ''' </summary>
    Public Function TrovaVersioneSoftware(ByVal PercorsoEseguibile As String) As String
        ' Checked before GetVersionInfo because that call throws on a missing file. Nothing, ""
        ' and paths that do not exist all give "" instead of an exception. For example, the
        ' fallback path from TrovaPercorsoEseguibile for a program that is not installed lands
        ' here and yields "".
        If String.IsNullOrEmpty(PercorsoEseguibile) OrElse Not File.Exists(PercorsoEseguibile) Then Return ""
        Dim Versione As String = FileVersionInfo.GetVersionInfo(PercorsoEseguibile).FileVersion
        ' FileVersion is Nothing when the executable carries no version resource. If(Versione, "")
        ' keeps the "empty when unknown" rule for that case too.
        Return If(Versione, "")
    End Function

    ''' <summary>
    ''' Size of a folder and all its subfolders as text ("0 Bytes" when missing or empty), counted
    ''' on a worker thread.
    ''' </summary>
    Public Function CalcolaDimensioniCartellaThread(ByVal Cartella As String) As String
        ' Reading .Result blocks the caller until the count ends, so the folder walk runs on a
        ' thread-pool thread while the calling thread still waits. An exception inside Dimensione
        ' reaches the caller wrapped in an AggregateException rather than as itself.
        Return Task.Run(Function() optimization.optimization.Dimensione(Cartella)).Result
    End Function

    ''' <summary>
    ''' Full path of a program's executable from its name: the first of its usual install folders
    ''' that holds it, else the first of them. Where a ..._path setting exists for the program, that
    ''' setting is filled with the folder. Unknown names give an empty string.
    ''' </summary>
    Public Function TrovaPercorsoEseguibile(ByVal NomeSoftware As String) As String
        ' Every Case sets all three values, and Case Else returns early. Cartelle is therefore
        ' never Nothing once the Select ends, and Cartelle(0) always exists.
        Dim Impostazione As String = "", Eseguibile As String = "", Cartelle As String() = Nothing
        ' ToLower makes the match ignore case, so "Google Chrome" or "Microsoft Edge" from
        ' var.BrowserChrome hits its lower-case label. A Nothing name throws here before any case
        ' is tried.
        Select Case NomeSoftware.ToLower()
            ' The order of Cartelle is the search order: a per-user install under %APPLOCAL% wins
            ' over Program Files. Each entry is passed through PercorsoCompleto before File.Exists
            ' tests it.
            Case "google chrome" : Impostazione = "chrome_path" : Eseguibile = "chrome.exe" : Cartelle = {"%APPLOCAL%\Google\Chrome\Application", "%PROGRAMFILES%\Google\Chrome\Application", "%PROGRAMFILES86%\Google\Chrome\Application"}
            Case "google chrome canary" : Impostazione = "canary_path" : Eseguibile = "chrome.exe" : Cartelle = {"%APPLOCAL%\Google\Chrome SxS\Application"}
            Case "comodo dragon" : Impostazione = "dragon_path" : Eseguibile = "dragon.exe" : Cartelle = {"%PROGRAMFILES86%\Comodo\Dragon", "%PROGRAMFILES%\Comodo\Dragon"}
            Case "epic privacy browser" : Impostazione = "epic_path" : Eseguibile = "epic.exe" : Cartelle = {"%APPLOCAL%\Epic Privacy Browser\Application"}
            ' An empty Impostazione means no ..._path setting exists for this program, so the
            ' assignment to My.Settings is skipped.
            Case "mozilla firefox" : Impostazione = "" : Eseguibile = "firefox.exe" : Cartelle = {"%PROGRAMFILES%\Mozilla Firefox", "%PROGRAMFILES86%\Mozilla Firefox"}
            Case "maxthon" : Impostazione = "maxthon_path" : Eseguibile = "Maxthon.exe" : Cartelle = {"%APPLOCAL%\Maxthon\Application", "%PROGRAMFILES86%\Maxthon\Bin"}
            Case "opera" : Impostazione = "" : Eseguibile = "opera.exe" : Cartelle = {"%APPLOCAL%\Programs\Opera", "%PROGRAMFILES%\Opera", "%PROGRAMFILES86%\Opera"}
            Case "palemoon" : Impostazione = "palemoon_path" : Eseguibile = "palemoon.exe" : Cartelle = {"%PROGRAMFILES%\Pale Moon", "%PROGRAMFILES86%\Pale Moon"}
            Case "tor browser" : Impostazione = "" : Eseguibile = "firefox.exe" : Cartelle = {"%DESKTOP%\Tor Browser\Browser"}
            Case "vivaldi" : Impostazione = "vivaldi_path" : Eseguibile = "vivaldi.exe" : Cartelle = {"%APPLOCAL%\Vivaldi\Application", "%PROGRAMFILES%\Vivaldi\Application", "%PROGRAMFILES86%\Vivaldi\Application"}
            Case "mozilla thunderbird" : Impostazione = "thunderbird_path" : Eseguibile = "thunderbird.exe" : Cartelle = {"%PROGRAMFILES%\Mozilla Thunderbird", "%PROGRAMFILES86%\Mozilla Thunderbird"}
            ' Chrome, Chrome Canary, SRWare Iron, Supermium and Ungoogled Chromium all look for
            ' chrome.exe. Only the folder list tells them apart, so a chrome.exe found in a listed
            ' folder counts for whichever name was asked.
            Case "srware iron" : Impostazione = "srwareiron_path" : Eseguibile = "chrome.exe" : Cartelle = {"%PROGRAMFILES%\SRWare Iron (64-Bit)", "%PROGRAMFILES86%\SRWare Iron"}
            Case "microsoft edge" : Impostazione = "edgechromium_path" : Eseguibile = "msedge.exe" : Cartelle = {"%PROGRAMFILES86%\Microsoft\Edge\Application", "%PROGRAMFILES%\Microsoft\Edge\Application"}
            Case "librewolf" : Impostazione = "LibreWolf_path" : Eseguibile = "librewolf.exe" : Cartelle = {"%PROGRAMFILES%\LibreWolf"}
            Case "naver whale" : Impostazione = "NaverWhale_path" : Eseguibile = "whale.exe" : Cartelle = {"%PROGRAMFILES%\Naver\Naver Whale\Application", "%APPLOCAL%\Naver\Naver Whale\Application"}
            Case "supermium" : Impostazione = "Supermium_path" : Eseguibile = "chrome.exe" : Cartelle = {"%PROGRAMFILES%\Supermium", "%APPLOCAL%\Supermium\Application"}
            Case "mullvad browser" : Impostazione = "MullvadBrowser_path" : Eseguibile = "mullvadbrowser.exe" : Cartelle = {"%APPLOCAL%\Mullvad\MullvadBrowser\Release"}
            Case "thorium" : Impostazione = "Thorium_path" : Eseguibile = "thorium.exe" : Cartelle = {"%APPLOCAL%\Thorium\Application"}
            Case "mercury" : Impostazione = "Mercury_path" : Eseguibile = "mercury.exe" : Cartelle = {"%PROGRAMFILES%\Mercury"}
            Case "floorp" : Impostazione = "FloorP_path" : Eseguibile = "floorp.exe" : Cartelle = {"%PROGRAMFILES%\Ablaze Floorp", "%PROGRAMFILES%\Floorp"}
            Case "ungoogled chromium" : Impostazione = "UngoogledChromium_path" : Eseguibile = "chrome.exe" : Cartelle = {"%APPLOCAL%\Chromium\Application", "%PROGRAMFILES%\Chromium\Application"}
            Case "norton private browser" : Impostazione = "NortonPrivateBrowser_path" : Eseguibile = "NortonBrowser.exe" : Cartelle = {"%PROGRAMFILES%\Norton\Browser\Application", "%PROGRAMFILES86%\Norton\Browser\Application"}
            Case "catsxp" : Impostazione = "Catsxp_path" : Eseguibile = "catsxp.exe" : Cartelle = {"%APPLOCAL%\Catsxp\Application"}
            Case "avast secure browser" : Impostazione = "AvastSecureBrowser_path" : Eseguibile = "AvastBrowser.exe" : Cartelle = {"%PROGRAMFILES%\AVAST Software\Browser\Application", "%PROGRAMFILES86%\AVAST Software\Browser\Application"}
            Case "avg secure browser" : Impostazione = "AVGSecureBrowser_path" : Eseguibile = "AVGBrowser.exe" : Cartelle = {"%PROGRAMFILES%\AVG\Browser\Application", "%PROGRAMFILES86%\AVG\Browser\Application"}
            Case "avira secure browser" : Impostazione = "AviraSecureBrowser_path" : Eseguibile = "AviraBrowser.exe" : Cartelle = {"%PROGRAMFILES%\Avira\Browser\Application", "%PROGRAMFILES86%\Avira\Browser\Application"}
            Case "zen browser" : Impostazione = "ZenBrowser_path" : Eseguibile = "zen.exe" : Cartelle = {"%PROGRAMFILES%\Zen Browser"}
            Case "brave" : Impostazione = "" : Eseguibile = "brave.exe" : Cartelle = {"%PROGRAMFILES%\BraveSoftware\Brave-Browser\Application", "%APPLOCAL%\BraveSoftware\Brave-Browser\Application"}
            Case "yandex" : Impostazione = "" : Eseguibile = "browser.exe" : Cartelle = {"%APPLOCAL%\Yandex\YandexBrowser\Application"}
            Case "waterfox" : Impostazione = "" : Eseguibile = "waterfox.exe" : Cartelle = {"%PROGRAMFILES%\Waterfox"}
            Case "mozilla seamonkey" : Impostazione = "" : Eseguibile = "seamonkey.exe" : Cartelle = {"%PROGRAMFILES%\SeaMonkey", "%PROGRAMFILES86%\SeaMonkey"}
            Case "filezilla" : Impostazione = "" : Eseguibile = "filezilla.exe" : Cartelle = {"%PROGRAMFILES%\FileZilla FTP Client", "%PROGRAMFILES86%\FileZilla FTP Client"}
            Case "basilisk" : Impostazione = "" : Eseguibile = "basilisk.exe" : Cartelle = {"%PROGRAMFILES%\Basilisk"}
            Case "betterbird" : Impostazione = "" : Eseguibile = "betterbird.exe" : Cartelle = {"%PROGRAMFILES%\Betterbird"}
            Case "qbittorrent" : Impostazione = "" : Eseguibile = "qbittorrent.exe" : Cartelle = {"%PROGRAMFILES%\qBittorrent"}
            Case "utorrent" : Impostazione = "" : Eseguibile = "uTorrent.exe" : Cartelle = {"%APPROAMING%\uTorrent"}
            ' Names without a Case return "" at once, leaving the settings untouched.
            Case Else : Return ""
        End Select
        ' Select is lazy and FirstOrDefault stops at the first match, so entries after a hit are
        ' never expanded or tested. Example with "google chrome" installed only under Program
        ' Files: the %APPLOCAL% entry fails, the %PROGRAMFILES% entry holds chrome.exe, and that
        ' folder is returned.
        Dim Cartella As String = Cartelle.Select(Function(c) PercorsoCompleto(c)).FirstOrDefault(Function(c) File.Exists(c & "\" & Eseguibile))
        ' When no listed folder holds the executable, the first one is used anyway. The result is
        ' then a path that may not exist. For Chrome that is the expanded
        ' %APPLOCAL%\Google\Chrome\Application.
        If Cartella Is Nothing Then Cartella = PercorsoCompleto(Cartelle(0))
        ' Written on every call, including the fallback case, so the setting follows the latest
        ' lookup. This only assigns the value in My.Settings; nothing here saves it.
        If Impostazione <> "" Then My.Settings(Impostazione) = Cartella
        ' The folder never ends in a backslash, so exactly one separator is added.
        ' TrovaVersioneSoftware can take this result as it is.
        Return Cartella & "\" & Eseguibile
    End Function
End Module
