' Scans and cleans browser cache folders, filling and reading two lists on the Ottimizza form.
' Naver Whale, Microsoft Edge and Supermium share one pattern built on GoogleChromeClass; Mullvad
' Browser uses FirefoxClass, which has more categories. Each scan sub calls AzzeraDati, gets a
' folder-info object from an Ottimizzazione factory for the install path kept in My.Settings,
' shows version and profile data in listSoftwareInfo, and adds one checked entry per cleanable
' category, with its size, to listSoftwareOptimization. Each cleaning sub builds the same object
' again, deletes the folders the user left checked, reports any exception in one message box, then
' calls its own scan to refresh the sizes. The Chromium-style cleaners find categories by list
' position, so they depend on the order in which the matching scan added its entries.
Partial Module ottimizzazione

#Region "Naver Whale"

    ''' <summary>
    ''' The three Adds to listSoftwareOptimization must give positions 0, 1 and 2 to Cache,
    ''' Application Cache and Media Cache, because OttimizzaNaverWhale reads checks only by those
    ''' indices; that holds only if the list is empty when they run.
    ''' </summary>
    Public Sub ScansionaNaverWhale()
        AzzeraDati()
        Dim g As New optimization.GoogleChromeClass
        ' The factory receives the configured Naver Whale path and returns a GoogleChromeClass
        ' whose folder paths and size strings are read below.
        g = Ottimizzazione.NaverWhaleOptimization(My.Settings.NaverWhale_path)
        ' The info list is for display only; no cleaning sub here reads it back.
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaVersioneSoftware & ": " & g.Version)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocale & ": " & g.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocaleSize & ": " & g.LocalProfileFolderSize)
        ' Passing True adds each entry already checked, so by default a clean removes every
        ' category; the size shown is the text the object reports when the scan runs.
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & g.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & g.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & g.MediaCacheFolderSize, True)
    End Sub

    Public Sub OttimizzaNaverWhale()
        Dim g As New optimization.GoogleChromeClass

        ' The object is rebuilt from the same path rather than kept from the scan, so folder paths
        ' are resolved again when the clean runs.
        g = Ottimizzazione.NaverWhaleOptimization(My.Settings.NaverWhale_path)

        ' An empty list means no scan has filled it; then nothing is deleted and no rescan
        ' happens.
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            Try
                'cache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        ' DeletePermanently skips the Recycle Bin. With OnlyErrorDialogs a failed
                        ' delete shows a dialog, and cancelling it raises an exception that the
                        ' catch below shows.
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    ' The file pass has emptied every subdirectory, but the folders remain;
                    ' deleting each top-level subdirectory with DeleteAllContents removes those
                    ' trees while keeping CacheFolder itself.
                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next

                End If

                'application cache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) = True Then
                    ' Same two-pass clean as the cache branch, applied to ApplicationCacheFolder
                    ' when entry 1 is checked.
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.ApplicationCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.ApplicationCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                'mediacache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) = True Then
                    ' Same two-pass clean for MediaCacheFolder, chosen by entry 2.
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.MediaCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.MediaCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

            Catch ex As Exception
                ' Any exception, such as GetFiles on a folder that does not exist, ends the Try;
                ' categories after the failing one are not processed. The title comes from the
                ' var_lingua_errore string.
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Called outside the Try, so the lists are rebuilt even after an error; the new sizes
            ' show what was actually removed, and every entry comes back checked.
            ScansionaNaverWhale()
        End If
    End Sub

#End Region

#Region "Microsoft Edge"

    ''' <summary>
    ''' Same flow as the Naver Whale scan, but with MicrosoftEdgeOptimization and the
    ''' edgechromium_path setting; the Add order again fixes the indices that OttimizzaMicrosoftEdge
    ''' reads.
    ''' </summary>
    Public Sub ScansionaMicrosoftEdge()
        AzzeraDati()
        Dim g As New optimization.GoogleChromeClass
        g = Ottimizzazione.MicrosoftEdgeOptimization(My.Settings.edgechromium_path)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaVersioneSoftware & ": " & g.Version)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocale & ": " & g.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocaleSize & ": " & g.LocalProfileFolderSize)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & g.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & g.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & g.MediaCacheFolderSize, True)
    End Sub

    Public Sub OttimizzaMicrosoftEdge()
        Dim g As New optimization.GoogleChromeClass

        ' The object is rebuilt from edgechromium_path, the same setting the scan used, so the
        ' folders cleaned match the sizes shown.
        g = Ottimizzazione.MicrosoftEdgeOptimization(My.Settings.edgechromium_path)
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            Try
                'cache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next

                End If

                'application cache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) = True Then
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.ApplicationCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.ApplicationCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                'mediacache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) = True Then
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.MediaCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.MediaCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The rescan runs after the Try, whether or not an error was shown.
            ScansionaMicrosoftEdge()
        End If
    End Sub

#End Region

#Region "Supermium"

    Public Sub ScansionaSupermium()
        AzzeraDati()
        ' Runs before My.Settings.Supermium_path is read on the next line; the other scans in this
        ' module make no such call first.
        TrovaPercorsoEseguibile("Supermium")
        Dim g As New optimization.GoogleChromeClass
        g = Ottimizzazione.SupermiumOptimization(My.Settings.Supermium_path)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaVersioneSoftware & ": " & g.Version)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocale & ": " & g.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocaleSize & ": " & g.LocalProfileFolderSize)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & g.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & g.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & g.MediaCacheFolderSize, True)
    End Sub

    Public Sub OttimizzaSupermium()
        Dim g As New optimization.GoogleChromeClass

        ' Unlike the scan, the clean does not call TrovaPercorsoEseguibile, so it uses whatever
        ' Supermium_path holds at that moment.
        g = Ottimizzazione.SupermiumOptimization(My.Settings.Supermium_path)
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            Try
                'cache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next

                End If

                'application cache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) = True Then
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.ApplicationCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.ApplicationCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                'mediacache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) = True Then
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.MediaCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.MediaCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Refreshes the lists; this rescan also calls TrovaPercorsoEseguibile again.
            ScansionaSupermium()
        End If
    End Sub

#End Region

#Region "Mullvad Browser"

    Public Sub ScansionaMullvadBrowser()
        AzzeraDati()
        ' FirefoxClass has a default profile folder and five cleanable categories, unlike the
        ' three of GoogleChromeClass.
        Dim g As New optimization.FirefoxClass
        g = Ottimizzazione.MullvadBrowserOptimization(My.Settings.MullvadBrowser_path)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaVersioneSoftware & ": " & g.Version)
        ' Two profile lines are shown, the default profile folder and the local one, each followed
        ' by its size.
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloDefault & ": " & g.DefaultProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloSize & ": " & g.ProfileFolderSize)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocale & ": " & g.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(lang_selector.varLinguaCartellaProfiloLocaleSize & ": " & g.LocalProfileFolderSize)
        ' Five entries are added, all checked; OttimizzaMullvadBrowser matches them by text, not
        ' position, so their order may change but their labels must keep the words it searches
        ' for.
        Ottimizza.listSoftwareOptimization.Items.Add("Crash Reports: " & g.CrashReportsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Bookmark Backups: " & g.BookmarkbackupsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Mini Dumps: " & g.MiniDumpsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & g.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Thumbnails: " & g.ThumbnailFolderSize, True)
    End Sub

    Public Sub OttimizzaMullvadBrowser()
        Dim g As New optimization.FirefoxClass

        g = Ottimizzazione.MullvadBrowserOptimization(My.Settings.MullvadBrowser_path)

        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            ' CheckedItems holds only the ticked entries, in list order; an entry the user
            ' unticked never reaches the loop.
            Dim elementi_selezionati As CheckedListBox.CheckedItemCollection = Ottimizza.listSoftwareOptimization.CheckedItems

            Dim crashreports As Boolean = False
            Dim bookmarksbackups As Boolean = False
            Dim minidumps As Boolean = False
            Dim cache As Boolean = False
            Dim thumbnails As Boolean = False

            ' Each entry's full text, size included, is tested with Contains; the first matching
            ' label sets its flag. Example: "Cache: 12 MB" fails the Bookmark Backups test,
            ' matches Cache, and sets cache = True. A new label containing "Cache" would also set
            ' this flag unless it is tested earlier.
            For ss As Integer = 0 To elementi_selezionati.Count - 1
                If elementi_selezionati(ss).ToString.Contains("Bookmark Backups") = True Then
                    bookmarksbackups = True
                ElseIf elementi_selezionati(ss).ToString.Contains("Cache") = True Then
                    cache = True
                ElseIf elementi_selezionati(ss).ToString.Contains("Thumbnails") = True Then
                    thumbnails = True
                ElseIf elementi_selezionati(ss).ToString.Contains("Crash Reports") = True Then
                    crashreports = True
                ElseIf elementi_selezionati(ss).ToString.Contains("Mini Dumps") = True Then
                    minidumps = True
                End If
            Next

            ' One Try covers every category, so a failure in one, such as a missing folder or a
            ' file in use, skips all the categories after it with its error shown; the rescan
            ' below still runs.
            Try
                'crash reports
                If crashreports = True AndAlso g.CrashReportsSize <> "0 Bytes" Then
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.CrashReportsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    ' Crash reports get the full two-pass clean: files in every subfolder, then
                    ' each top-level subdirectory with its contents.
                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.CrashReportsFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                'bookmark backups
                If bookmarksbackups = True AndAlso g.BookmarkbackupsSize <> "0 Bytes" Then
                    ' Only files are deleted here; subdirectories under BookmarkbackupsFolder
                    ' remain, empty.
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.BookmarkbackupsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                End If

                'mini dumps
                If minidumps = True AndAlso g.MiniDumpsSize <> "0 Bytes" Then
                    ' Files only, as with bookmark backups; empty subdirectories of
                    ' MiniDumpsFolder remain.
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.MiniDumpsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                End If

                'cache
                If cache = True AndAlso g.CacheFolderSize <> "0 Bytes" Then
                    ' Cache is the only Mullvad category besides crash reports that also removes
                    ' its subdirectories after the file pass.
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each directory As String In My.Computer.FileSystem.GetDirectories(g.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next

                End If

                'thumbnails
                If thumbnails = True AndAlso g.ThumbnailFolderSize <> "0 Bytes" Then
                    ' Files only; thumbnail subdirectories remain.
                    For Each file As String In My.Computer.FileSystem.GetFiles(g.ThumbnailFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(file, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Rebuilds both lists after the Try, so the new sizes and the reset check marks show
            ' even when a category failed.
            ScansionaMullvadBrowser()
        End If
    End Sub

#End Region

End Module
