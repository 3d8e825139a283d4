' Scans and clears the cache folders of four browsers, with one scan routine and one clean routine
' per browser, all writing to the Ottimizza form's two lists. Each scan asks Ottimizzazione for a
' GoogleChromeClass built from the browser's path saved in My.Settings. It writes the version and
' profile details to listSoftwareInfo and adds the cache, application cache and media cache sizes
' to listSoftwareOptimization as checked items. Each clean routine gets the same object again,
' reads which of those three items are checked by position, permanently deletes the matching
' folder contents and then reruns its scan so the lists show the new sizes.
Partial Module ottimizzazione

#Region "UngoogledChromium"

    ''' <summary>
    ''' Fills both lists for Ungoogled Chromium. It is the only scan in this module that calls
    ''' TrovaPercorsoEseguibile before reading its path from My.Settings.
    ''' </summary>
    Public Sub ScansionaUngoogledChromium()
        AzzeraDati()
        'Trovo il percorso dove risiede l'eseguibile
        TrovaPercorsoEseguibile("Ungoogled Chromium")
        Dim TC As New optimization.GoogleChromeClass
        ' Every folder path and size shown below comes from this one object. The sizes are joined
        ' into the item text exactly as the class returns them.
        TC = Ottimizzazione.UngoogledChromiumOptimization(My.Settings.UngoogledChromium_path)
        With Ottimizza
            .listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & TC.Version)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & TC.LocalProfileFolder)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & TC.LocalProfileFolderSize)
            ' Passing True adds each cache entry already checked, so a clean run straight after a
            ' scan empties all three folders unless the user unchecks some. This order (Cache,
            ' Application Cache, Media Cache) fixes indexes 0, 1 and 2 for the clean routine.
            .listSoftwareOptimization.Items.Add("Cache: " & TC.CacheFolderSize, True)
            .listSoftwareOptimization.Items.Add("Application Cache: " & TC.ApplicationCacheFolderSize, True)
            .listSoftwareOptimization.Items.Add("Media Cache: " & TC.MediaCacheFolderSize, True)
        End With
    End Sub

    ''' <summary>
    ''' Deletes the contents of the checked Ungoogled Chromium cache folders and then rescans. The
    ''' folder paths are fetched again from Ottimizzazione rather than kept from the scan, so they
    ''' follow the current settings value.
    ''' </summary>
    Public Sub OttimizzaUngoogledChromium()
        Dim valori As New optimization.GoogleChromeClass
        valori = Ottimizzazione.UngoogledChromiumOptimization(My.Settings.UngoogledChromium_path)
        ' GetItemChecked(0) to (2) expect the three items in the order ScansionaUngoogledChromium
        ' adds them.
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            ' Any exception from a lookup or a deletion skips the rest of this block, including
            ' the later folders, and its message is shown. The rescan after End Try still runs, so
            ' the sizes shown reflect whatever was actually removed.
            Try

                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) Then
                    ' Files go first, searched through every subfolder, and are deleted
                    ' permanently instead of going to the Recycle Bin. OnlyErrorDialogs means a
                    ' dialog appears only when a deletion fails.
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    ' After the file pass only empty folders remain, so each top-level subfolder
                    ' is removed with everything under it while CacheFolder itself stays. Example:
                    ' a cache holding a.dat and js\b.dat loses both files in the first loop and js
                    ' in this one, leaving an empty cache folder.
                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                ' Each index is tested on its own, so the application cache is cleared even when
                ' index 0 was unchecked.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) Then
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                ' The media cache gets the same two passes: first the files in every subfolder,
                ' then the top-level subfolders.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) Then
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
            Catch ex As Exception
                ' The dialog caption comes from var_lingua_errore. Because control leaves the Try
                ' block at the first failure, only one message appears per run.
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The rescan adds all three items again with their check marks set, so any boxes the
            ' user cleared come back checked.
            ScansionaUngoogledChromium()
        End If
    End Sub

#End Region

#Region "NortonPrivateBrowser"

    ''' <summary>
    ''' Does the same scan for Norton Private Browser without the TrovaPercorsoEseguibile step. It
    ''' uses whatever NortonPrivateBrowser_path already holds in My.Settings.
    ''' </summary>
    Public Sub ScansionaNortonPrivateBrowser()
        AzzeraDati()
        Dim valori As New optimization.GoogleChromeClass
        valori = Ottimizzazione.NortonPrivateBrowserOptimization(My.Settings.NortonPrivateBrowser_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & valori.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & valori.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & valori.LocalProfileFolderSize)
        ' The add order and the True flag give the same indexes 0 to 2, all checked, that
        ' OttimizzaNortonPrivateBrowser reads.
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & valori.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & valori.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & valori.MediaCacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Clears the checked Norton Private Browser cache folders, then calls
    ''' ScansionaNortonPrivateBrowser so the displayed sizes are recomputed.
    ''' </summary>
    Public Sub OttimizzaNortonPrivateBrowser()
        Dim valori As New optimization.GoogleChromeClass
        valori = Ottimizzazione.NortonPrivateBrowserOptimization(My.Settings.NortonPrivateBrowser_path)
        ' An empty list means nothing has been scanned, and GetItemChecked(0) would throw on it.
        ' In that case the whole clean is skipped, including the rescan.
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            ' GetFiles throws when a folder does not exist. Such an error stops the folders still
            ' to come, but the rescan after End Try still runs.
            Try

                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) Then
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    ' Only the top-level subfolders are listed, because deleting each one with
                    ' DeleteAllContents already removes anything nested below it.
                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) Then
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) Then
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The rescan runs whether or not the Try block failed, so partial deletions are
            ' reflected in the sizes.
            ScansionaNortonPrivateBrowser()
        End If
    End Sub

#End Region

#Region "Catsxp"

    ''' <summary>
    ''' Fills the info and optimization lists for Catsxp from the Catsxp_path setting, following the
    ''' same pattern as the other scans.
    ''' </summary>
    Public Sub ScansionaCatsxp()
        AzzeraDati()
        Dim valori As New optimization.GoogleChromeClass
        valori = Ottimizzazione.CatsxpOptimization(My.Settings.Catsxp_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & valori.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & valori.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & valori.LocalProfileFolderSize)
        ' These three checked entries must stay in this order, because OttimizzaCatsxp reads them
        ' only by position.
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & valori.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & valori.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & valori.MediaCacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Empties the checked Catsxp cache folders and then refreshes the lists through
    ''' ScansionaCatsxp.
    ''' </summary>
    Public Sub OttimizzaCatsxp()
        Dim valori As New optimization.GoogleChromeClass
        valori = Ottimizzazione.CatsxpOptimization(My.Settings.Catsxp_path)
        ' This guard only checks that the list has items. It does not check that they came from
        ' ScansionaCatsxp rather than from another browser's scan.
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            Try

                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) Then
                    ' Every file under CacheFolder, at any depth, is deleted permanently, so
                    ' nothing can be restored from the Recycle Bin.
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    ' The folder pass runs after the file pass, so the subfolders it removes hold
                    ' no files by then. The cache folder itself is kept.
                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) Then
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                ' Media cache cleanup runs last. An exception in either of the earlier folders
                ' means this block is never reached.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) Then
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The rescan recomputes the sizes and checks all three items again.
            ScansionaCatsxp()
        End If
    End Sub

#End Region

#Region "AvastSecureBrowser"

    ''' <summary>
    ''' Fills both lists for Avast Secure Browser from the AvastSecureBrowser_path setting.
    ''' </summary>
    Public Sub ScansionaAvastSecureBrowser()
        AzzeraDati()
        Dim valori As New optimization.GoogleChromeClass
        valori = Ottimizzazione.AvastSecureBrowserOptimization(My.Settings.AvastSecureBrowser_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & valori.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & valori.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & valori.LocalProfileFolderSize)
        ' The entries are added checked and in the fixed order that OttimizzaAvastSecureBrowser
        ' depends on.
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & valori.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & valori.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & valori.MediaCacheFolderSize, True)
    End Sub

    ''' <summary>
    ''' Deletes the contents of the checked Avast Secure Browser cache folders and then rescans so
    ''' the sizes update.
    ''' </summary>
    Public Sub OttimizzaAvastSecureBrowser()
        Dim valori As New optimization.GoogleChromeClass
        valori = Ottimizzazione.AvastSecureBrowserOptimization(My.Settings.AvastSecureBrowser_path)
        ' Skips everything, rescan included, when the list is empty, since reading check states by
        ' index needs at least three items.
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            Try

                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) Then
                    ' Files are removed before folders, so each DeleteDirectory call below meets a
                    ' tree that holds only folders.
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    ' Removing only the top-level subfolders leaves the cache folder itself in
                    ' place for the browser.
                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.CacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) Then
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.ApplicationCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                ' If the media cache folder is missing, GetFiles throws. The Catch shows its
                ' message, and the method then goes on to the rescan.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) Then
                    For Each singleFile As String In My.Computer.FileSystem.GetFiles(valori.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(singleFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Next

                    For Each singleDirectory As String In My.Computer.FileSystem.GetDirectories(valori.MediaCacheFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(singleDirectory, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The rescan shows the sizes left after whatever deletions succeeded.
            ScansionaAvastSecureBrowser()
        End If
    End Sub

#End Region

End Module
