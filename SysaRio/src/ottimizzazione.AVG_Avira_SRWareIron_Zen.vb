' Lists cache sizes for three Chromium-style browsers and one Firefox-style browser, then deletes
' the content of the categories the user leaves checked. Each browser has a scan method and an
' optimize method. The scan fills Ottimizza.listSoftwareInfo with version and profile details and
' Ottimizza.listSoftwareOptimization with one pre-checked entry per cleanable category. The
' optimize method reads the check marks, empties the matching folders and ends by calling its scan
' again, so sizes and checks refresh. Both methods of a pair get their paths from the same
' Ottimizzazione call on the saved install path, and the optimize method expects its scan to have
' filled the list first.
Partial Module ottimizzazione

    ''' <summary>
    ''' Builds the entries for AVG Secure Browser. The optimization entries go in as Cache,
    ''' Application Cache, Media Cache, and OttimizzaAVGSecureBrowser relies on exactly these
    ''' indexes 0, 1 and 2.
    ''' </summary>
    Public Sub ScansionaAVGSecureBrowser()
        ' AzzeraDati runs before any Items.Add on every scan, including the scan that each
        ' optimize method triggers at its end.
        AzzeraDati()
        Dim valori As New optimization.GoogleChromeClass
        ' The sizes shown below are taken from this call at scan time and stay as they are until
        ' the next scan.
        valori = Ottimizzazione.AVGSecureBrowserOptimization(My.Settings.AVGSecureBrowser_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & valori.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & valori.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & valori.LocalProfileFolderSize)
        ' The second argument True adds the entry already checked, so a list the user leaves alone
        ' cleans all three caches.
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & valori.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & valori.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & valori.MediaCacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Asks for the folder paths again instead of reusing the scan's object, then clears the
    ''' checked Chromium cache folders of AVG Secure Browser.
    ''' </summary>
    Public Sub OttimizzaAVGSecureBrowser()
        Dim Software As New optimization.GoogleChromeClass
        Software = Ottimizzazione.AVGSecureBrowserOptimization(My.Settings.AVGSecureBrowser_path)
        ' With no entries, GetItemChecked(0) would throw. This exit also skips the rescan, so the
        ' lists stay as they were.
        If Ottimizza.listSoftwareOptimization.Items.Count = 0 Then
            Exit Sub
        End If
        ' Any exception ends all remaining deletions, with its error shown. The rescan below still runs because
        ' it sits outside the Try.
        Try
            ' Index 0 is the Cache entry because ScansionaAVGSecureBrowser adds it first.
            ' Reordering the Items.Add calls there changes which folder each index deletes.
            If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then

                'Delete Cache File
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    ' The first pass removes every file at any depth, permanently and not to the
                    ' Recycle Bin. OnlyErrorDialogs hides the progress dialog and shows only error
                    ' dialogs. A missing folder makes GetFiles throw, which lands in the Catch.
                    My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Next

                'Delete Cache Folder
                For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    ' The second pass removes each top-level subfolder, now free of files, with
                    ' whatever is left inside it; the cache folder itself is kept. Example:
                    ' Cache\a.bin and Cache\js\b.bin go in the first pass, Cache\js goes here, and
                    ' Cache stays.
                    My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next

            End If

            ' Index 1 is Application Cache, cleaned with the same two passes on its own folder.
            If Ottimizza.listSoftwareOptimization.GetItemChecked(1) = True Then

                'Delete Cache File
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Next

                'Delete Cache Folder
                For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next

            End If

            ' Index 2 is Media Cache, the last entry the scan adds.
            If Ottimizza.listSoftwareOptimization.GetItemChecked(2) = True Then

                'Delete Cache File
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Next

                'Delete Cache Folder
                For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next

            End If

        Catch ex As Exception
            ' The caption is var_lingua_errore and the text is the exception message. Folders
            ' emptied before the failure stay emptied.
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The rescan rebuilds both lists with fresh sizes and checks every entry again.
        ScansionaAVGSecureBrowser()
    End Sub

    ''' <summary>
    ''' Same layout as the AVG scan, for Avira Secure Browser, with its three optimization entries
    ''' at indexes 0 to 2.
    ''' </summary>
    Public Sub ScansionaAviraSecureBrowser()
        AzzeraDati()
        Dim Software As New optimization.GoogleChromeClass
        Software = Ottimizzazione.AviraSecureBrowserOptimization(My.Settings.AviraSecureBrowser_path)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaVersioneSoftware & ": " & Software.Version)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocale & ": " & Software.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocaleSize & ": " & Software.LocalProfileFolderSize)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & Software.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & Software.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & Software.MediaCacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Same flow as OttimizzaAVGSecureBrowser. An empty list exits without a rescan, and each
    ''' checked index gets the files pass and the subfolder pass. Any exception stops the remaining
    ''' work and is shown before the rescan.
    ''' </summary>
    Public Sub OttimizzaAviraSecureBrowser()
        Dim Software As New optimization.GoogleChromeClass
        Software = Ottimizzazione.AviraSecureBrowserOptimization(My.Settings.AviraSecureBrowser_path)
        If Ottimizza.listSoftwareOptimization.Items.Count = 0 Then
            Exit Sub
        End If
        Try
            ' Index 0 is Cache, 1 is Application Cache and 2 is Media Cache, matching the
            ' Items.Add order in ScansionaAviraSecureBrowser.
            If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then

                'Delete Cache File
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Next

                'Delete Cache Folder
                For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next

            End If

            If Ottimizza.listSoftwareOptimization.GetItemChecked(1) = True Then

                'Delete Cache File
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Next

                'Delete Cache Folder
                For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next

            End If

            If Ottimizza.listSoftwareOptimization.GetItemChecked(2) = True Then

                'Delete Cache File
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Next

                'Delete Cache Folder
                For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ScansionaAviraSecureBrowser()
    End Sub

    ''' <summary>
    ''' SRWareIron scan, with its path read from My.Settings.srwareiron_path and the same three
    ''' entries at the same indexes.
    ''' </summary>
    Public Sub ScansionaSRWareIron()
        AzzeraDati()
        Dim Software As New optimization.GoogleChromeClass
        Software = Ottimizzazione.SRWareIronOptimization(My.Settings.srwareiron_path)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaVersioneSoftware & ": " & Software.Version)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocale & ": " & Software.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocaleSize & ": " & Software.LocalProfileFolderSize)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & Software.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & Software.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & Software.MediaCacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Same flow for SRWareIron. The indexes it checks match the Items.Add order in
    ''' ScansionaSRWareIron.
    ''' </summary>
    Public Sub OttimizzaSRWareIron()
        Dim Software As New optimization.GoogleChromeClass
        Software = Ottimizzazione.SRWareIronOptimization(My.Settings.srwareiron_path)
        If Ottimizza.listSoftwareOptimization.Items.Count = 0 Then
            Exit Sub
        End If
        Try
            If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then

                'Delete Cache File
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Next

                'Delete Cache Folder
                For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next

            End If

            If Ottimizza.listSoftwareOptimization.GetItemChecked(1) = True Then

                'Delete Cache File
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Next

                'Delete Cache Folder
                For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next

            End If

            If Ottimizza.listSoftwareOptimization.GetItemChecked(2) = True Then

                'Delete Cache File
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Next

                'Delete Cache Folder
                For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                Next

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ScansionaSRWareIron()
    End Sub

    ''' <summary>
    ''' Firefox-style scan for Zen Browser. The info list gets the version plus the default and
    ''' local profile folders with their sizes, and the optimization list gets five checked
    ''' categories.
    ''' </summary>
    Public Sub ScansionaZenBrowser()
        AzzeraDati()
        Dim Software As New optimization.FirefoxClass
        Software = Ottimizzazione.ZenBrowserOptimization(My.Settings.ZenBrowser_path)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaVersioneSoftware & ": " & Software.Version)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloDefault & ": " & Software.DefaultProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloSize & ": " & Software.ProfileFolderSize)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocale & ": " & Software.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocaleSize & ": " & Software.LocalProfileFolderSize)
        ' OttimizzaZenBrowser searches the checked entries' text for these label prefixes.
        ' Renaming one here without renaming it there stops that category from ever being cleaned.
        Ottimizza.listSoftwareOptimization.Items.Add("Crash Reports: " & Software.CrashReportsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Bookmark Backups: " & Software.BookmarkbackupsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Mini Dumps: " & Software.MiniDumpsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & Software.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Thumbnails: " & Software.ThumbnailFolderSize, True)
    End Sub

    ''' <summary>
    ''' Unlike the Chromium methods, this one identifies checked entries by their text, so their
    ''' position in the list does not matter.
    ''' </summary>
    Public Sub OttimizzaZenBrowser()
        Dim Software As New optimization.FirefoxClass
        Software = Ottimizzazione.ZenBrowserOptimization(My.Settings.ZenBrowser_path)
        If Ottimizza.listSoftwareOptimization.Items.Count = 0 Then
            Exit Sub
        End If
        ' CheckedItems holds only the checked entries, so an unchecked category never sets its
        ' flag.
        Dim ItemCollection As CheckedListBox.CheckedItemCollection = Ottimizza.listSoftwareOptimization.CheckedItems
        Dim cancella_crashreports, cancella_backups, cancella_minidumps, cancella_cache, cancella_thumbnails As Boolean
        Dim i As Integer
        cancella_crashreports = False
        cancella_backups = False
        cancella_minidumps = False
        cancella_cache = False
        cancella_thumbnails = False
        ' Example: with only "Cache: 12 MB" and "Thumbnails: 3 MB" checked, the loop runs twice
        ' and sets cancella_cache and cancella_thumbnails, and the other three flags stay False.
        For i = 0 To ItemCollection.Count - 1
            ' Each entry sets at most one flag: the first one whose label matches in this ElseIf
            ' order. The test is a case-sensitive Contains on the whole entry text, size included.
            If ItemCollection(i).ToString.Contains("Bookmark Backups") Then
                cancella_backups = True
            ElseIf ItemCollection(i).ToString.Contains("Cache") Then
                cancella_cache = True
            ElseIf ItemCollection(i).ToString.Contains("Thumbnails") Then
                cancella_thumbnails = True
            ElseIf ItemCollection(i).ToString.Contains("Crash Reports") Then
                cancella_crashreports = True
            ElseIf ItemCollection(i).ToString.Contains("Mini Dumps") Then
                cancella_minidumps = True
            End If
        Next
        ' A failure in one category skips every category after it in this fixed order, with its error shown.
        ' The order is crash reports, backups, mini dumps, cache, thumbnails.
        Try

            'Pulisci Crash Reports
            If cancella_crashreports = True Then
                ' The category is skipped only when the size text from the call above is exactly
                ' "0 Bytes"; any other text still runs the deletion. Crash reports get both the
                ' files pass and the top-level subfolder pass.
                If Software.CrashReportsSize <> "0 Bytes" Then
                    'Delete Cache File
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.CrashReportsFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    'Delete Cache Folder
                    For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.CrashReportsFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

            End If

            'Pulisci Backups
            If cancella_backups = True Then
                ' Bookmark backups get only the files pass, so every file at any depth goes but
                ' the backups folder and its subfolders remain.
                If Software.BookmarkbackupsSize <> "0 Bytes" Then
                    'Delete Cache File
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.BookmarkbackupsFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next
                End If
            End If
            'Pulisci MiniDumps
            If cancella_minidumps = True Then
                ' Mini dumps, like bookmark backups, lose their files only and keep their folder
                ' tree.
                If Software.MiniDumpsSize <> "0 Bytes" Then
                    'Delete Cache File
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.MiniDumpsFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next
                End If
            End If
            'Pulisci Cache
            If cancella_cache = True Then
                ' Cache gets both passes, so its top-level subfolders are removed too, while the
                ' cache folder itself remains.
                If Software.CacheFolderSize <> "0 Bytes" Then
                    'Delete Cache File
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next
                    'Delete Cache Folder
                    For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Software.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(foundFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
            End If
            'Pulisci Thumbnails
            If cancella_thumbnails = True Then
                ' Thumbnails get only the files pass, leaving the folder and any subfolders in
                ' place.
                If Software.ThumbnailFolderSize <> "0 Bytes" Then
                    'Delete Cache File
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(Software.ThumbnailFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next
                End If
            End If

        Catch ex As Exception
            ' Files already deleted before the failure, even in the failing category, stay
            ' deleted; nothing is restored.
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The rescan rebuilds all five entries checked again, whatever the user had unchecked
        ' before.
        ScansionaZenBrowser()
    End Sub

End Module
