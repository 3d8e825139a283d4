' Scans and cleans the on-disk data of three browsers, Thorium, Mercury and Floorp, for the
' Ottimizza form. Each Scansiona routine resets the form with AzzeraDati and asks the matching
' Ottimizzazione function for a browser object built from the path stored in My.Settings. It then
' fills listSoftwareInfo with profile facts and listSoftwareOptimization with one pre-checked
' entry per cleanable category, showing that category's size. Each Ottimizza routine rebuilds the
' object, reads which entries are still checked and permanently deletes the matching folders'
' contents. It then calls its Scansiona routine so the lists show the sizes that remain. The clean
' routines rely on a prior scan to fill the list: Thorium reads entries by position, and Mercury
' and Floorp read them by label text.
Imports Microsoft.VisualBasic.FileIO

Partial Module ottimizzazione

#Region "Thorium"

    ''' <summary>
    ''' Fills the form for Thorium; unlike the Mercury and Floorp scans, it first locates the
    ''' executable through TrovaPercorsoEseguibile.
    ''' </summary>
    Public Sub ScansionaThorium()
        AzzeraDati()
        'Trovo il percorso dove risiede l'eseguibile
        TrovaPercorsoEseguibile("thorium")
        Dim TC As New optimization.GoogleChromeClass
        ' The object returned by ThoriumOptimization replaces the freshly created one, and every
        ' folder path and size shown below comes from it.
        TC = Ottimizzazione.ThoriumOptimization(My.Settings.Thorium_path)
        With Ottimizza
            .listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & TC.Version)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & TC.LocalProfileFolder)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & TC.LocalProfileFolderSize)
            ' Passing True adds each entry already checked. The order Cache, Application Cache,
            ' Media Cache fixes indexes 0, 1 and 2, which OttimizzaThorium reads, so reordering or
            ' inserting entries here changes what gets deleted.
            .listSoftwareOptimization.Items.Add("Cache: " & TC.CacheFolderSize, True)
            .listSoftwareOptimization.Items.Add("Application Cache: " & TC.ApplicationCacheFolderSize, True)
            .listSoftwareOptimization.Items.Add("Media Cache: " & TC.MediaCacheFolderSize, True)
        End With
    End Sub

    ''' <summary>
    ''' Deletes the contents of each checked Thorium cache category, chosen by list position, then
    ''' rescans.
    ''' </summary>
    Public Sub OttimizzaThorium()
        Dim TC As New optimization.GoogleChromeClass
        ' Folder paths come from a newly built object rather than from the list text, so the list
        ' supplies only the yes/no choice per index.
        TC = Ottimizzazione.ThoriumOptimization(My.Settings.Thorium_path)
        ' An empty list means no scan has filled it, so there are no indexes to read and nothing
        ' is deleted.
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            ' The first exception is shown and ends all remaining categories. The scan below
            ' still runs, so the sizes show what was actually removed.
            Try
                '----------------------Cache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) = True Then
                    ' First pass: GetFiles with SearchAllSubDirectories returns every file in the
                    ' cache tree, and each one is removed without going to the Recycle Bin.
                    ' OnlyErrorDialogs lets Windows show its own error dialog, and cancelling that
                    ' dialog raises an exception that ends up in the Catch below.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                    ' Second pass: each top-level subfolder is removed together with anything the
                    ' first pass left. The cache folder itself is never enumerated, so it survives
                    ' empty.
                    For Each cartella In My.Computer.FileSystem.GetDirectories(TC.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
                '-------------------Application Cache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) = True Then
                    ' Index 1, the same two passes applied to the application cache folder.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.ApplicationCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                    For Each cartella In My.Computer.FileSystem.GetDirectories(TC.ApplicationCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
                '----------------Media Cache
                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) = True Then
                    ' Index 2, the same two passes applied to the media cache folder.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.MediaCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                    For Each cartella In My.Computer.FileSystem.GetDirectories(TC.MediaCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Rescanning clears and refills both lists, so the sizes reflect what is left after
            ' deletion, including after a partial run.
            ScansionaThorium()
        End If
    End Sub

#End Region

#Region "Mercury"

    ''' <summary>
    ''' Fills the form for Mercury using the Firefox-style object, adding the default profile folder
    ''' and its size to the local profile data.
    ''' </summary>
    Public Sub ScansionaMercury()
        AzzeraDati()
        Dim TC As New optimization.FirefoxClass
        TC = Ottimizzazione.MercuryOptimization(My.Settings.Mercury_path)
        With Ottimizza
            .listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & TC.Version)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloDefault & ": " & TC.DefaultProfileFolder)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloSize & ": " & TC.ProfileFolderSize)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & TC.LocalProfileFolder)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & TC.LocalProfileFolderSize)
            ' OttimizzaMercury identifies these five entries by the text before the colon.
            ' Changing a label, or translating it, stops that category from ever being cleaned.
            .listSoftwareOptimization.Items.Add("Crash Reports: " & TC.CrashReportsSize, True)
            .listSoftwareOptimization.Items.Add("Bookmark Backups: " & TC.BookmarkbackupsSize, True)
            .listSoftwareOptimization.Items.Add("Mini Dumps: " & TC.MiniDumpsSize, True)
            .listSoftwareOptimization.Items.Add("Cache: " & TC.CacheFolderSize, True)
            .listSoftwareOptimization.Items.Add("Thumbnails: " & TC.ThumbnailFolderSize, True)
        End With
    End Sub

    ''' <summary>
    ''' Deletes the checked Mercury categories, matched by label text rather than position, then
    ''' rescans.
    ''' </summary>
    Public Sub OttimizzaMercury()
        Dim TC As New optimization.FirefoxClass
        TC = Ottimizzazione.MercuryOptimization(My.Settings.Mercury_path)
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            ' CheckedItems holds only the entries the user left ticked, so an unticked category
            ' keeps its flag False.
            Dim selectedItem = Ottimizza.listSoftwareOptimization.CheckedItems
            Dim cancella_crashreports, cancella_backups, cancella_minidumps, cancella_cache, cancella_thumbnails As Boolean
            cancella_crashreports = False
            cancella_backups = False
            cancella_minidumps = False
            cancella_cache = False
            cancella_thumbnails = False
            ' Each checked string sets at most one flag, tested in ElseIf order. For example, with
            ' "Cache: …" and "Mini Dumps: …" ticked, only cancella_cache and cancella_minidumps
            ' become True. A label containing "Cache" would set cancella_cache unless an earlier
            ' test matches it first.
            For i = 0 To selectedItem.Count - 1
                If selectedItem(i).ToString.Contains("Bookmark Backups") = True Then
                    cancella_backups = True
                ElseIf selectedItem(i).ToString.Contains("Cache") = True Then
                    cancella_cache = True
                ElseIf selectedItem(i).ToString.Contains("Thumbnails") = True Then
                    cancella_thumbnails = True
                ElseIf selectedItem(i).ToString.Contains("Crash Reports") = True Then
                    cancella_crashreports = True
                ElseIf selectedItem(i).ToString.Contains("Mini Dumps") = True Then
                    cancella_minidumps = True
                End If
            Next
            ' The first exception is shown and ends all remaining categories. The rescan
            ' below still runs.
            Try
                '----------------------Crash Reports
                If (cancella_crashreports = True) AndAlso (TC.CrashReportsSize <> "0 Bytes") Then
                    ' Besides the flag, the category is skipped when the freshly computed size
                    ' string is exactly "0 Bytes". Crash reports get both passes, so their
                    ' subfolders are removed as well.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.CrashReportsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                    For Each cartella In My.Computer.FileSystem.GetDirectories(TC.CrashReportsFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
                '----------------------Bookmark Backups
                If (cancella_backups = True) AndAlso (TC.BookmarkbackupsSize <> "0 Bytes") Then
                    ' Bookmark backups get only the recursive file pass. Any subfolders stay in
                    ' place, emptied.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.BookmarkbackupsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                End If
                '----------------------Mini Dumps
                If (cancella_minidumps = True) AndAlso (TC.MiniDumpsSize <> "0 Bytes") Then
                    ' Mini dumps get only the file pass, so their folder tree is left empty but
                    ' present.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.MiniDumpsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                End If
                '----------------------Cache
                If (cancella_cache = True) AndAlso (TC.CacheFolderSize <> "0 Bytes") Then
                    ' The cache is the other category, with crash reports, that also removes its
                    ' top-level subfolders after the files.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                    For Each cartella In My.Computer.FileSystem.GetDirectories(TC.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
                '----------------------Thumbnails
                If (cancella_thumbnails = True) AndAlso (TC.ThumbnailFolderSize <> "0 Bytes") Then
                    ' Thumbnails get only the file pass, so subfolders stay.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.ThumbnailFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The rescan clears the lists and reads the sizes again, which also resets every entry
            ' to checked.
            ScansionaMercury()
        End If
    End Sub

#End Region

#Region "Floorp"

    ''' <summary>
    ''' Fills the form for Floorp with the same five info lines and five category labels as the
    ''' Mercury scan. Those labels are matched by text in OttimizzaFloorP.
    ''' </summary>
    Public Sub ScansionaFloorP()
        AzzeraDati()
        Dim TC As New optimization.FirefoxClass
        ' The Floorp object comes from FloorPOptimization and the Floorp path setting, but it is
        ' the same Firefox-style type as Mercury's, so the property names match.
        TC = Ottimizzazione.FloorPOptimization(My.Settings.FloorP_path)
        With Ottimizza
            .listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & TC.Version)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloDefault & ": " & TC.DefaultProfileFolder)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloSize & ": " & TC.ProfileFolderSize)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & TC.LocalProfileFolder)
            .listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & TC.LocalProfileFolderSize)
            .listSoftwareOptimization.Items.Add("Crash Reports: " & TC.CrashReportsSize, True)
            .listSoftwareOptimization.Items.Add("Bookmark Backups: " & TC.BookmarkbackupsSize, True)
            .listSoftwareOptimization.Items.Add("Mini Dumps: " & TC.MiniDumpsSize, True)
            .listSoftwareOptimization.Items.Add("Cache: " & TC.CacheFolderSize, True)
            .listSoftwareOptimization.Items.Add("Thumbnails: " & TC.ThumbnailFolderSize, True)
        End With
    End Sub

    ''' <summary>
    ''' Deletes the checked Floorp categories, matched by label text, then rescans.
    ''' </summary>
    Public Sub OttimizzaFloorP()
        Dim TC As New optimization.FirefoxClass
        TC = Ottimizzazione.FloorPOptimization(My.Settings.FloorP_path)
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            Dim selectedItem = Ottimizza.listSoftwareOptimization.CheckedItems
            Dim cancella_crashreports, cancella_backups, cancella_minidumps, cancella_cache, cancella_thumbnails As Boolean
            cancella_crashreports = False
            cancella_backups = False
            cancella_minidumps = False
            cancella_cache = False
            cancella_thumbnails = False
            ' Each checked entry sets at most one flag, tested in ElseIf order, so the labels from
            ' ScansionaFloorP must keep their exact wording.
            For i = 0 To selectedItem.Count - 1
                If selectedItem(i).ToString.Contains("Bookmark Backups") = True Then
                    cancella_backups = True
                ElseIf selectedItem(i).ToString.Contains("Cache") = True Then
                    cancella_cache = True
                ElseIf selectedItem(i).ToString.Contains("Thumbnails") = True Then
                    cancella_thumbnails = True
                ElseIf selectedItem(i).ToString.Contains("Crash Reports") = True Then
                    cancella_crashreports = True
                ElseIf selectedItem(i).ToString.Contains("Mini Dumps") = True Then
                    cancella_minidumps = True
                End If
            Next
            ' The first exception stops every category still pending and is shown in a message
            ' box. The rescan after the Try still runs.
            Try
                '----------------------Crash Reports
                If (cancella_crashreports = True) AndAlso (TC.CrashReportsSize <> "0 Bytes") Then
                    ' Crash reports are skipped when their size reads "0 Bytes"; otherwise both
                    ' passes run, files first and then top-level subfolders.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.CrashReportsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                    For Each cartella In My.Computer.FileSystem.GetDirectories(TC.CrashReportsFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
                '----------------------Bookmark Backups
                If (cancella_backups = True) AndAlso (TC.BookmarkbackupsSize <> "0 Bytes") Then
                    ' Bookmark backups, mini dumps and thumbnails below get only the recursive
                    ' file pass; cache also removes its subfolders.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.BookmarkbackupsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                End If
                '----------------------Mini Dumps
                If (cancella_minidumps = True) AndAlso (TC.MiniDumpsSize <> "0 Bytes") Then
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.MiniDumpsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                End If
                '----------------------Cache
                If (cancella_cache = True) AndAlso (TC.CacheFolderSize <> "0 Bytes") Then
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                    For Each cartella In My.Computer.FileSystem.GetDirectories(TC.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
                '----------------------Thumbnails
                If (cancella_thumbnails = True) AndAlso (TC.ThumbnailFolderSize <> "0 Bytes") Then
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(TC.ThumbnailFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(foundFile, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The rescan refreshes the sizes after any deletion, full or partial, and re-checks
            ' every entry.
            ScansionaFloorP()
        End If
    End Sub

#End Region

End Module
