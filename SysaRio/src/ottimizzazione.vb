' Drives the Ottimizza window for five browsers. Each Scansiona routine clears both lists, asks
' the shared Ottimizzazione object for the browser's folders and their sizes, and fills one list
' with information lines and the other with checked cleanup entries. Each Ottimizza routine
' fetches the same folder data again and reads which entries are checked. It then deletes the
' contents of the matching folders and calls its Scansiona routine, so the lists show the new
' sizes. Entries are matched by position for the Chromium-style browsers and by label text for
' Pale Moon, so a scan routine and its cleanup routine must be changed together.
Partial Module ottimizzazione
    ''' <summary>
    ''' Shared by every routine in the module. It keeps no per-browser results between calls, so
    ''' each scan and each cleanup asks it for fresh folder paths and sizes.
    ''' </summary>
    Public Ottimizzazione As optimization.optimization

    ''' <summary>
    ''' Assigns Ottimizzazione; it runs once, before the first routine of the module.
    ''' </summary>
    Sub New()
        Ottimizzazione = New optimization.optimization
    End Sub

    ''' <summary>
    ''' Empties both lists of the Ottimizza window before a scan fills them again.
    ''' </summary>
    Public Sub AzzeraDati()
        Ottimizza.listSoftwareInfo.Items.Clear()
        Ottimizza.listSoftwareOptimization.Items.Clear()
    End Sub

'-----------------------------------------------------------------------------------------
' PALE MOON 
'-----------------------------------------------------------------------------------------
    ''' <summary>
    ''' Fills both lists for Pale Moon. The three labels are the ones OttimizzaPaleMoon matches:
    ''' "Bookmark Backups", "Cache" and "Thumbnails".
    ''' </summary>
    Public Sub ScansionaPaleMoon()
        AzzeraDati()
        Dim PaleMoonP As New optimization.PaleMoonClass
        PaleMoonP = Ottimizzazione.PaleMoonOptimization(My.Settings.palemoon_path)
        ' Each information line is a language-dependent label plus a value. Version is an empty
        ' string when the executable is not found in the configured install folder, so the line
        ' then ends with ": ".
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & PaleMoonP.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloDefault & ": " & PaleMoonP.DefaultProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloSize & ": " & PaleMoonP.ProfileFolderSize)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & PaleMoonP.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & PaleMoonP.LocalProfileFolderSize)
        ' The second argument checks the entry, so after every scan all cleanup entries start
        ' selected. The text after the colon is the size string, for example "Cache: 1.5 MB", and
        ' the cleanup routine matches on the part before it.
        Ottimizza.listSoftwareOptimization.Items.Add("Bookmark Backups: " & PaleMoonP.BookmarkbackupsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & PaleMoonP.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Thumbnails: " & PaleMoonP.ThumbnailFolderSize, True)
    End Sub

    ''' <summary>
    ''' Deletes the Pale Moon folders whose entries are checked. The paths come from a fresh lookup,
    ''' not from the list text, so the list only decides which folders to empty. Bookmark backup and
    ''' thumbnail folders lose only their files; the cache also loses its subfolders.
    ''' </summary>
    Public Sub OttimizzaPaleMoon()
        Dim PaleMoonP As New optimization.PaleMoonClass
        ' The lookup runs before the empty-list check, so it also runs when the method then exits
        ' without deleting anything.
        PaleMoonP = Ottimizzazione.PaleMoonOptimization(My.Settings.palemoon_path)

        ' The list is empty only before the first scan or after AzzeraDati. Without this exit,
        ' nothing would be deleted, but the rescan at the end would still fill the window.
        If Ottimizza.listSoftwareOptimization.Items.Count = 0 Then Exit Sub

        Dim PaleMoonPObj As System.Windows.Forms.CheckedListBox.CheckedItemCollection
        PaleMoonPObj = Ottimizza.listSoftwareOptimization.CheckedItems
        Dim pm_bookmark As Boolean = False
        Dim pm_cache As Boolean = False
        Dim pm_thumbnails As Boolean = False

        ' CheckedItems holds only the ticked entries, in list order. Each flag is set by a
        ' substring test on the label, so an entry reading "Cache: 0 Bytes" sets pm_cache and
        ' nothing else.
        For i As Integer = 0 To (PaleMoonPObj.Count - 1)
            If PaleMoonPObj.Item(i).ToString.Contains("Bookmark Backups") Then
                pm_bookmark = True
            ElseIf Not PaleMoonPObj.Item(i).ToString.Contains("Mini Dumps") Then
                If PaleMoonPObj.Item(i).ToString.Contains("Cache") Then
                    pm_cache = True
                ElseIf PaleMoonPObj.Item(i).ToString.Contains("Thumbnails") Then
                    pm_thumbnails = True
                End If
            End If
        Next

        ' One Try covers all three steps. A failure while deleting bookmarks skips cache and
        ' thumbnails, the error is shown, and the rescan below still runs.
        Try
            'Elimina backup dei segnalibri
            If pm_bookmark = True Then
                ' Dimensione returns "0 Bytes" both for an empty folder and for a missing or unset
                ' one. This check therefore also keeps GetFiles from running on a path that does
                ' not exist. A one-byte folder gives "1 Bytes" and still passes.
                If Not PaleMoonP.BookmarkbackupsSize = "0 Bytes" Then
                    Dim OttimizzaPaleMoonBookmarksFiles As IEnumerable(Of String)
                    ' SearchAllSubDirectories collects files at every depth. The folder tree
                    ' itself is left in place, only emptied of files.
                    OttimizzaPaleMoonBookmarksFiles = My.Computer.FileSystem.GetFiles(PaleMoonP.BookmarkbackupsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    For Each PMBF As String In OttimizzaPaleMoonBookmarksFiles
                        ' DeletePermanently removes the file without sending it to the Recycle
                        ' Bin. OnlyErrorDialogs lets the framework show its own dialog when a
                        ' single deletion fails.
                        My.Computer.FileSystem.DeleteFile(PMBF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                End If
            End If

            'Elimina cache
            If pm_cache = True Then
                If Not PaleMoonP.CacheFolderSize = "0 Bytes" Then
                    Dim OttimizzaPaleMoonCacheFiles As IEnumerable(Of String)
                    ' Files go first, then the top-level subfolders with everything in them. The
                    ' cache folder itself survives, so its path stays valid for the next scan.
                    OttimizzaPaleMoonCacheFiles = My.Computer.FileSystem.GetFiles(PaleMoonP.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    For Each PMCF As String In OttimizzaPaleMoonCacheFiles
                        My.Computer.FileSystem.DeleteFile(PMCF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    Dim OttimizzaPaleMoonCacheFolders As IEnumerable(Of String)
                    ' SearchTopLevelOnly is enough because DeleteAllContents removes each
                    ' subfolder's whole subtree. Listing deeper levels would name folders already
                    ' gone.
                    OttimizzaPaleMoonCacheFolders = My.Computer.FileSystem.GetDirectories(PaleMoonP.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                    For Each PMCD As String In OttimizzaPaleMoonCacheFolders
                        My.Computer.FileSystem.DeleteDirectory(PMCD, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
            End If

            'Elimina Thumbnails
            If pm_thumbnails = True Then
                If Not PaleMoonP.ThumbnailFolderSize = "0 Bytes" Then
                    Dim OttimizzaPaleMoonThumbnailFiles As IEnumerable(Of String)
                    ' Unlike the cache step, only files are removed here. Any subfolders of the
                    ' thumbnails folder stay behind, empty.
                    OttimizzaPaleMoonThumbnailFiles = My.Computer.FileSystem.GetFiles(PaleMoonP.ThumbnailFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    For Each PMTF As String In OttimizzaPaleMoonThumbnailFiles
                        My.Computer.FileSystem.DeleteFile(PMTF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' PaleMoonP was read before the deletions, so its sizes are stale. The rescan reads the
        ' folders again and also re-checks every entry.
        ScansionaPaleMoon()
    End Sub

'-----------------------------------------------------------------------------------------
' COMODO DRAGON
'-----------------------------------------------------------------------------------------
    Public Sub ScansionaDragon()
        ' Comodo Dragon shows only the local profile, with no roaming profile line, and a single
        ' cleanup entry at index 0.
        AzzeraDati()
        Dim DragonP As New optimization.DragonClass
        DragonP = Ottimizzazione.ComodoDragonOptimization(My.Settings.dragon_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & DragonP.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & DragonP.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & DragonP.LocalProfileFolderSize)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & DragonP.CacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Clears the Dragon cache when its single entry is checked, then rescans. With no Try here, an
    ''' exception such as a missing cache folder passing to GetFiles leaves the method before the
    ''' rescan and goes to the caller.
    ''' </summary>
    Public Sub OttimizzaComodoDragon()
        'Richiama informazioni
        Dim DragonP As New optimization.DragonClass
        DragonP = Ottimizzazione.ComodoDragonOptimization(My.Settings.dragon_path)

        'Cancella le opzioni selezionate
        If Ottimizza.listSoftwareOptimization.Items.Count = 0 Then Exit Sub

        ' Index 0 is the "Cache" entry, the only one ScansionaDragon adds. There is no "0 Bytes"
        ' check, so GetFiles runs even when the size shows zero.
        If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then
            Dim OttimizzaDragonCacheFiles As IEnumerable(Of String)
            OttimizzaDragonCacheFiles = My.Computer.FileSystem.GetFiles(DragonP.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
            For Each DCF As String In OttimizzaDragonCacheFiles
                My.Computer.FileSystem.DeleteFile(DCF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            Next

            Dim OttimizzaDragonCacheFolders As IEnumerable(Of String)
            ' Files at every depth are gone by now, so this pass removes the remaining subfolder
            ' tree. The Cache folder itself is kept.
            OttimizzaDragonCacheFolders = My.Computer.FileSystem.GetDirectories(DragonP.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
            For Each DCD As String In OttimizzaDragonCacheFolders
                My.Computer.FileSystem.DeleteDirectory(DCD, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Next
        End If

        ' Refreshes the lists so the cache entry shows its size after deletion, normally "0
        ' Bytes".
        ScansionaDragon()
    End Sub

'-----------------------------------------------------------------------------------------
' MAXTHON
'-----------------------------------------------------------------------------------------
    Public Sub ScansionaMaxthon()
        ' Maxthon's profile path is shown under the local-profile labels. Its cleanup list has a
        ' single entry at index 0.
        AzzeraDati()
        Dim MaxthonP As New optimization.MaxthonClass
        MaxthonP = Ottimizzazione.MaxthonOptimization(My.Settings.maxthon_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & MaxthonP.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & MaxthonP.ProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & MaxthonP.ProfileFolderSize)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & MaxthonP.CacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Same flow as the Dragon cleanup: fetch paths, check entry 0, empty the cache, rescan. An
    ''' exception also leaves before the rescan here, because there is no Try.
    ''' </summary>
    Public Sub OttimizzaMaxthon()
        'Rileva informazioni
        Dim MaxthonP As New optimization.MaxthonClass
        MaxthonP = Ottimizzazione.MaxthonOptimization(My.Settings.maxthon_path)

        'Cancella l'opzione selezionata
        If Ottimizza.listSoftwareOptimization.Items.Count = 0 Then Exit Sub

        ' Index 0 is "Cache: ..." as added by ScansionaMaxthon. Without the count check above,
        ' GetItemChecked(0) would throw on an empty list.
        If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then
            Dim OttimizzaMaxthonCacheFiles As IEnumerable(Of String)
            OttimizzaMaxthonCacheFiles = My.Computer.FileSystem.GetFiles(MaxthonP.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
            For Each MCF As String In OttimizzaMaxthonCacheFiles
                My.Computer.FileSystem.DeleteFile(MCF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            Next

            Dim OttimizzaMaxthonCacheFolders As IEnumerable(Of String)
            OttimizzaMaxthonCacheFolders = My.Computer.FileSystem.GetDirectories(MaxthonP.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
            For Each MCD As String In OttimizzaMaxthonCacheFolders
                My.Computer.FileSystem.DeleteDirectory(MCD, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Next
        End If

        ' The rescan replaces both lists, so any entries the user had unchecked are checked again.
        ScansionaMaxthon()
    End Sub

'-----------------------------------------------------------------------------------------
' GOOGLE CHROME
'-----------------------------------------------------------------------------------------
    Public Sub ScansionaGoogleChrome()
        ' The three cleanup entries are added in a fixed order: Cache, Application Cache, Media
        ' Cache. OttimizzaGoogleChrome reads them back by index 0, 1 and 2.
        AzzeraDati()
        Dim ChromeP As New optimization.GoogleChromeClass
        ChromeP = Ottimizzazione.GoogleChromeOptimization(My.Settings.chrome_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & ChromeP.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & ChromeP.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & ChromeP.LocalProfileFolderSize)

        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & ChromeP.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & ChromeP.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & ChromeP.MediaCacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Empties each checked Chrome cache folder in order, all inside one Try. A failure, for
    ''' example a folder that does not exist, stops the remaining steps, shows the message, and
    ''' still reaches the rescan.
    ''' </summary>
    Public Sub OttimizzaGoogleChrome()
        'Rileva informazioni
        Dim ChromeP As New optimization.GoogleChromeClass
        ' The folder properties come from the lookup for the default profile: Cache, Code Cache
        ' and GPUCache under User Data\Default.
        ChromeP = Ottimizzazione.GoogleChromeOptimization(My.Settings.chrome_path)

        'Cancella i file
        If Ottimizza.listSoftwareOptimization.Items.Count = 0 Then Exit Sub
        Try
            ' Index 0 matches the "Cache" entry. A checked entry is processed even when its size
            ' reads "0 Bytes", because nothing here compares the size text.
            If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then
                Dim OttimizzaChromeCacheFiles As IEnumerable(Of String)
                OttimizzaChromeCacheFiles = My.Computer.FileSystem.GetFiles(ChromeP.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                For Each CCF As String In OttimizzaChromeCacheFiles
                    My.Computer.FileSystem.DeleteFile(CCF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next

                Dim OttimizzaChromeCacheFolders As IEnumerable(Of String)
                OttimizzaChromeCacheFolders = My.Computer.FileSystem.GetDirectories(ChromeP.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                For Each CCD As String In OttimizzaChromeCacheFolders
                    My.Computer.FileSystem.DeleteDirectory(CCD, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next
            End If

            ' Index 1 is "Application Cache", which the lookup maps to the Code Cache folder. If
            ' step 0 threw, this step never runs.
            If Ottimizza.listSoftwareOptimization.GetItemChecked(1) = True Then
                Dim OttimizzaChromeApplicationCacheFiles As IEnumerable(Of String)
                OttimizzaChromeApplicationCacheFiles = My.Computer.FileSystem.GetFiles(ChromeP.ApplicationCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                For Each CAP As String In OttimizzaChromeApplicationCacheFiles
                    My.Computer.FileSystem.DeleteFile(CAP, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next

                Dim OttimizzaChromeApplicationCacheFolders As IEnumerable(Of String)
                OttimizzaChromeApplicationCacheFolders = My.Computer.FileSystem.GetDirectories(ChromeP.ApplicationCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                For Each CAD As String In OttimizzaChromeApplicationCacheFolders
                    My.Computer.FileSystem.DeleteDirectory(CAD, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next
            End If

            ' Index 2 is "Media Cache". GetItemChecked needs at least three items, so changing the
            ' scan to add fewer throws. The Catch below would show it.
            If Ottimizza.listSoftwareOptimization.GetItemChecked(2) = True Then
                Dim OttimizzaChromeMediaCacheFiles As IEnumerable(Of String)
                ' The lookup maps Media Cache to the GPUCache folder. The same
                ' files-then-subfolders order as the other steps leaves the folder itself in
                ' place.
                OttimizzaChromeMediaCacheFiles = My.Computer.FileSystem.GetFiles(ChromeP.MediaCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                For Each CMF As String In OttimizzaChromeMediaCacheFiles
                    My.Computer.FileSystem.DeleteFile(CMF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next

                Dim OttimizzaChromeMediaCacheFolders As IEnumerable(Of String)
                OttimizzaChromeMediaCacheFolders = My.Computer.FileSystem.GetDirectories(ChromeP.MediaCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                For Each CMD As String In OttimizzaChromeMediaCacheFolders
                    My.Computer.FileSystem.DeleteDirectory(CMD, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' This runs after the Catch as well, so the lists show whatever was actually deleted
        ' before an error.
        ScansionaGoogleChrome()
    End Sub

'-----------------------------------------------------------------------------------------
' GOOGLE CHROME CANARY 
'-----------------------------------------------------------------------------------------
    Public Sub ScansionaGoogleChromeCanary()
        ' Mirrors ScansionaGoogleChrome with the Canary lookup. The entry order must stay Cache,
        ' Application Cache, Media Cache for the index-based cleanup.
        AzzeraDati()
        Dim ChromeCP As New optimization.GoogleChromeCanaryClass
        ChromeCP = Ottimizzazione.GoogleChromeCanaryOptimization(My.Settings.canary_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & ChromeCP.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & ChromeCP.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & ChromeCP.LocalProfileFolderSize)

        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & ChromeCP.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & ChromeCP.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & ChromeCP.MediaCacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Same steps as OttimizzaGoogleChrome, against the Canary User Data folder and the canary_path
    ''' setting.
    ''' </summary>
    Public Sub OttimizzaGoogleChromeCanary()
        'Rileva informazioni
        Dim ChromeCP As New optimization.GoogleChromeCanaryClass
        ChromeCP = Ottimizzazione.GoogleChromeCanaryOptimization(My.Settings.canary_path)

        'Cancella i file
        Try
            ' Exit Sub inside the Try leaves the method at once. Neither the Catch nor the rescan
            ' below runs, which matches an empty list needing no refresh.
            If Ottimizza.listSoftwareOptimization.Items.Count = 0 Then Exit Sub
            If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then
                Dim OttimizzaChromeCanaryCacheFiles As IEnumerable(Of String)
                OttimizzaChromeCanaryCacheFiles = My.Computer.FileSystem.GetFiles(ChromeCP.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                For Each CACF As String In OttimizzaChromeCanaryCacheFiles
                    My.Computer.FileSystem.DeleteFile(CACF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next

                Dim OttimizzaChromeCanaryCacheFolders As IEnumerable(Of String)
                OttimizzaChromeCanaryCacheFolders = My.Computer.FileSystem.GetDirectories(ChromeCP.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                For Each CACD As String In OttimizzaChromeCanaryCacheFolders
                    My.Computer.FileSystem.DeleteDirectory(CACD, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next
            End If

            ' A failure in the index 0 step skips this step and index 2, because all three share
            ' the one Try.
            If Ottimizza.listSoftwareOptimization.GetItemChecked(1) = True Then
                Dim OttimizzaChromeCanaryApplicationCacheFiles As IEnumerable(Of String)
                OttimizzaChromeCanaryApplicationCacheFiles = My.Computer.FileSystem.GetFiles(ChromeCP.ApplicationCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                For Each CAPF As String In OttimizzaChromeCanaryApplicationCacheFiles
                    My.Computer.FileSystem.DeleteFile(CAPF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next

                Dim OttimizzaChromeCanaryApplicationCacheFolders As IEnumerable(Of String)
                OttimizzaChromeCanaryApplicationCacheFolders = My.Computer.FileSystem.GetDirectories(ChromeCP.ApplicationCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                For Each CAPD As String In OttimizzaChromeCanaryApplicationCacheFolders
                    My.Computer.FileSystem.DeleteDirectory(CAPD, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next
            End If

            ' Index 2 needs all three entries. A scan that adds fewer would make this call throw,
            ' and the Catch would show the message.
            If Ottimizza.listSoftwareOptimization.GetItemChecked(2) = True Then
                Dim OttimizzaChromeCanaryMediaCacheFiles As IEnumerable(Of String)
                OttimizzaChromeCanaryMediaCacheFiles = My.Computer.FileSystem.GetFiles(ChromeCP.MediaCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                For Each CAMF As String In OttimizzaChromeCanaryMediaCacheFiles
                    My.Computer.FileSystem.DeleteFile(CAMF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next

                Dim OttimizzaChromeCanaryMediaCacheFolders As IEnumerable(Of String)
                OttimizzaChromeCanaryMediaCacheFolders = My.Computer.FileSystem.GetDirectories(ChromeCP.MediaCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                For Each CAMD As String In OttimizzaChromeCanaryMediaCacheFolders
                    My.Computer.FileSystem.DeleteDirectory(CAMD, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Runs after success or after a caught error. It rebuilds both lists from a fresh lookup
        ' and checks every entry again.
        ScansionaGoogleChromeCanary()
    End Sub

End Module
