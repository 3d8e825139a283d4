Imports SysaRio
Imports SysaRio.My

''' <summary>
''' Tools > Optimization: the Ottimizza window runs the scan and the optimization of the picked
''' browser on profiles made under the temporary HOME.
''' </summary>
<Collection("Programma")>
Public Class OptimizationTests
    ''' <summary>
    ''' Makes browser profile files under Casa with CreaFile, then drives the Ottimizza window
    ''' through Esegui. The checks compare its two lists, read as strings by Voci: listSoftwareInfo,
    ''' with version and profile lines, and listSoftwareOptimization, with one name-and-size line
    ''' per cleanable folder. The expected sizes take a file made by CreaFile without contents to be
    ''' 4 bytes. Finestra is the window's default instance, shared by the tests, so a browser chosen
    ''' in one test is still selected in the next.
    ''' </summary>
    Private ReadOnly Finestra As Ottimizza = MyProject.Forms.Ottimizza

    Private Function Voci(ByVal Lista As ListBox) As String()
        Return Lista.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
    End Function

    ''' <summary>Picks the browser in the window and clicks Scan (False) or Optimize (True).</summary>
    Private Sub Esegui(ByVal Browser As String, ByVal Ottimizzare As Boolean)
        Finestra.Show()
        ' The browser is selected only when it differs, so a second call for the same browser
        ' keeps the checkboxes the test changed in between.
        If Finestra.combo_browser.Text <> Browser Then Finestra.combo_browser.SelectedItem = Browser
        If Ottimizzare Then Finestra.btnOttimizza.PerformClick() Else Finestra.btnScansiona.PerformClick()
        ' Lets queued UI work finish before the lists are read.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ChromeScanShowsProfileAndOptimizeEmptiesOnlyCheckedCaches()
        Dim Profilo As String = ".local/share/Google/Chrome/User Data/Default/"
        CreaFile(Profilo & "Cache/Cache_Data/f_000001", New String("x"c, 1536))
        CreaFile(Profilo & "Code Cache/js/index", New String("x"c, 100))
        Dim Gpu As String = CreaFile(Profilo & "GPUCache/data_0")
        ' The test assembly's own file is copied as chrome.exe into the folder chrome_path names,
        ' so the version line must show that file's FileVersion.
        Dim Eseguibile As String = GetType(optimization.optimization).Assembly.Location
        Dim Installazione As String = Path.Combine(Casa, "chrome-install")
        Directory.CreateDirectory(Installazione)
        File.Copy(Eseguibile, Path.Combine(Installazione, "chrome.exe"), True)
        MySettings.Default.chrome_path = Installazione

        Esegui("Google Chrome", False)
        ' The path is built from LocalApplicationData with backslashes, the same form as the path
        ' the window shows.
        Dim UserData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Google\Chrome\User Data"
        Assert.Equal({varLinguaVersioneSoftware & ": " & FileVersionInfo.GetVersionInfo(Eseguibile).FileVersion,
                      varLinguaCartellaProfiloLocale & ": " & UserData,
                      varLinguaCartellaProfiloLocaleSize & ": " & varModuli.CalcolaDimensioniCartellaThread(UserData)}, Voci(Finestra.listSoftwareInfo))
        ' 1536 bytes show as 1.5 KB and 100 bytes as 100 Bytes; 1.5.ToString() makes the decimal
        ' separator follow the current culture.
        Assert.Equal({"Cache: " & 1.5.ToString() & " KB", "Application Cache: 100 Bytes", "Media Cache: 4 Bytes"}, Voci(Finestra.listSoftwareOptimization))
        Assert.Equal(3, Finestra.listSoftwareOptimization.CheckedItems.Count)

        ' Media Cache, at index 2, is unchecked, so its GPUCache file must survive while the two
        ' checked caches are emptied.
        Finestra.listSoftwareOptimization.SetItemChecked(2, False)
        Esegui("Google Chrome", True)
        Assert.Equal({"Cache: 0 Bytes", "Application Cache: 0 Bytes", "Media Cache: 4 Bytes"}, Voci(Finestra.listSoftwareOptimization))
        ' The cache folders stay but are left empty.
        Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(Casa, Profilo & "Cache")))
        Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(Casa, Profilo & "Code Cache")))
        Assert.True(File.Exists(Gpu))
    End Sub

    <Fact>
    Public Sub LibreWolfUsesTheInstallDefaultProfileAndKeepsUncheckedThumbnails()
        ' profiles.ini marks old with Default=1, but the Install section points to nuovo, and the
        ' scan must pick nuovo.
        CreaFile(".config/librewolf/profiles.ini", "[Profile1]" & vbLf & "Name=old" & vbLf & "IsRelative=1" & vbLf & "Path=Profiles/old.default" & vbLf & "Default=1" & vbLf &
                 "[Profile0]" & vbLf & "Name=nuovo" & vbLf & "IsRelative=1" & vbLf & "Path=Profiles/nuovo.default-release" & vbLf &
                 "[Install6C1B2F]" & vbLf & "Default=Profiles/nuovo.default-release" & vbLf)
        ' The old profile's backup must survive, which shows that only the chosen profile is
        ' cleaned.
        Dim Vecchio As String = CreaFile(".config/librewolf/Profiles/old.default/bookmarkbackups/b.jsonlz4")
        CreaFile(".config/librewolf/Profiles/nuovo.default-release/bookmarkbackups/b.jsonlz4")
        ' The cache lies under .local/share while the bookmark backups lie under .config, so both
        ' locations of the profile are covered.
        CreaFile(".local/share/librewolf/Profiles/nuovo.default-release/cache2/entries/E1")
        Dim Miniatura As String = CreaFile(".local/share/librewolf/Profiles/nuovo.default-release/thumbnails/t.png")

        Esegui("LibreWolf", False)
        Dim Profilo As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\librewolf\Profiles\nuovo.default-release"
        Assert.Contains(varLinguaCartellaProfiloDefault & ": " & Profilo, Voci(Finestra.listSoftwareInfo))
        Assert.Equal({"Crash Reports: 0 Bytes", "Bookmark Backups: 4 Bytes", "Mini Dumps: 0 Bytes", "Cache: 4 Bytes", "Thumbnails: 4 Bytes"}, Voci(Finestra.listSoftwareOptimization))

        ' Thumbnails, at index 4, is unchecked and must keep its file.
        Finestra.listSoftwareOptimization.SetItemChecked(4, False)
        Esegui("LibreWolf", True)
        Assert.Equal({"Crash Reports: 0 Bytes", "Bookmark Backups: 0 Bytes", "Mini Dumps: 0 Bytes", "Cache: 0 Bytes", "Thumbnails: 4 Bytes"}, Voci(Finestra.listSoftwareOptimization))
        Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(Casa, ".local/share/librewolf/Profiles/nuovo.default-release/cache2")))
        Assert.True(File.Exists(Miniatura))
        Assert.True(File.Exists(Vecchio))
    End Sub

    <Fact>
    Public Sub PaleMoonScanGivesTheLabelsItsOptimizationMatches()
        CreaFile(".config/Moonchild Productions/Pale Moon/profiles.ini", "[Profile0]" & vbLf & "IsRelative=1" & vbLf & "Path=Profiles/pm.default" & vbLf & "Default=1" & vbLf)
        CreaFile(".config/Moonchild Productions/Pale Moon/Profiles/pm.default/bookmarkbackups/b.json")
        CreaFile(".local/share/Moonchild Productions/Pale Moon/Profiles/pm.default/cache2/doomed/E1")
        CreaFile(".local/share/Moonchild Productions/Pale Moon/Profiles/pm.default/thumbnails/t.png")

        Esegui("PaleMoon", False)
        ' Pale Moon has three entries, and the optimization empties each of them, so the scan
        ' labels and the emptied folders match.
        Assert.Equal({"Bookmark Backups: 4 Bytes", "Cache: 4 Bytes", "Thumbnails: 4 Bytes"}, Voci(Finestra.listSoftwareOptimization))
        Esegui("PaleMoon", True)
        Assert.Equal({"Bookmark Backups: 0 Bytes", "Cache: 0 Bytes", "Thumbnails: 0 Bytes"}, Voci(Finestra.listSoftwareOptimization))
    End Sub

    ''' <summary>
    ''' Without a profile every size is exactly "0 Bytes", so the optimization deletes nothing; with
    ''' empty lists Optimize does nothing at all.
    ''' </summary>
    <Fact>
    Public Sub MissingProfileGivesZeroBytesAndEmptyListsOptimizeNothing()
        ' Creating and deleting the file leaves an empty Crash Reports folder under
        ' .config/mercury, with no profiles.ini.
        File.Delete(CreaFile(".config/mercury/Crash Reports/InstallTime"))
        Esegui("Mercury", False)
        ' The profile line ends right after the label, because the path is empty.
        Assert.Contains(varLinguaCartellaProfiloDefault & ": ", Voci(Finestra.listSoftwareInfo))
        Assert.Equal({"Crash Reports: 0 Bytes", "Bookmark Backups: 0 Bytes", "Mini Dumps: 0 Bytes", "Cache: 0 Bytes", "Thumbnails: 0 Bytes"}, Voci(Finestra.listSoftwareOptimization))
        Esegui("Mercury", True)
        ' Optimize with every size at zero keeps the five entries.
        Assert.Equal(5, Finestra.listSoftwareOptimization.Items.Count)

        Dim Cache As String = CreaFile(".local/share/Comodo/Dragon/User Data/Default/Cache/f")
        ' Switching to Comodo Dragon and pressing Optimize without a scan leaves both lists empty,
        ' and the file under its Cache folder must remain.
        Esegui("Comodo Dragon", True)
        Assert.Empty(Finestra.listSoftwareOptimization.Items)
        Assert.Empty(Finestra.listSoftwareInfo.Items)
        Assert.True(File.Exists(Cache))
    End Sub
End Class
