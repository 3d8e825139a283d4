' Scans and cleans cache, crash and other leftover folders for four applications, with a scan
' routine and a clean routine for each one. A scan gets a data object from an Ottimizzazione
' function, passing a path from My.Settings, and writes text rows into the two lists on the
' Ottimizza form. The second list holds ticked "Label: size" items, one per cleanup category. A
' clean routine fetches the same object again to get the folder paths, deletes the contents of the
' ticked categories, and then calls its own scan to refresh the lists. Cleaning relies on the
' matching scan having filled the list first: with an empty list, the clean routine does nothing.
Partial Module ottimizzazione
'-----------------------------------------------------------------------------------------
' VIVALDI
'-----------------------------------------------------------------------------------------
    Public Sub ScansionaVivaldi()
        ' This call runs before any row is appended here, on a first scan and on the rescan that
        ' ends OttimizzaVivaldi alike.
        AzzeraDati()
        Dim VivaldiP As New optimization.GoogleChromeClass
        ' The returned object replaces the one created on the line above, and its Version, folder
        ' and size properties supply every row this routine adds.
        VivaldiP = Ottimizzazione.VivaldiOptimization(My.Settings.vivaldi_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & VivaldiP.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & VivaldiP.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & VivaldiP.LocalProfileFolderSize)

        ' The True argument ticks each item, so cleaning straight after a scan empties all three
        ' caches unless the user unticks some. The order of these three Add calls is what
        ' OttimizzaVivaldi's positional reads depend on.
        Ottimizza.listSoftwareOptimization.Items.Add("Cache: " & VivaldiP.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache: " & VivaldiP.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache: " & VivaldiP.MediaCacheFolderSize, True)
    End Sub

    Sub OttimizzaVivaldi()
        Dim outputOttimizzazione As New optimization.GoogleChromeClass
        ' The object is fetched again here rather than kept from the scan, so the folders cleared
        ' are the ones that the current vivaldi_path setting yields at this moment.
        outputOttimizzazione = Ottimizzazione.VivaldiOptimization(My.Settings.vivaldi_path)
        ' An empty list means no scan has filled it yet. In that case nothing is deleted and no
        ' rescan runs.
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            Try
                ' Checkboxes are read by position, not by label. Indices 0, 1 and 2 must be Cache,
                ' Application Cache and Media Cache, in the order the scan adds them. If the list
                ' has fewer than three items, GetItemChecked throws, and the Catch below shows
                ' the error.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) Then
                    ' Files go first, across every subfolder. Then each top-level subfolder is
                    ' removed with whatever is left, and the Cache folder itself stays. There is
                    ' no size check here, so if the folder is missing, GetFiles throws and the
                    ' remaining categories are skipped.
                    For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        ' With OnlyErrorDialogs, Windows shows a dialog when a file cannot be
                        ' removed. If the user cancels that dialog, DeleteFile throws and the
                        ' Catch below reports it.
                        My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                    For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        ' DeleteAllContents also clears anything the file pass left behind, such
                        ' as empty nested folders.
                        My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                ' Index 1 clears the Application Cache folder in the same two passes, files first
                ' and then top-level subfolders.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) Then
                    For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.ApplicationCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                    For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.ApplicationCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
                ' Index 2 clears the Media Cache folder the same way. An exception in an earlier
                ' block means this one never runs.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) Then
                    For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.MediaCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                    For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.MediaCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
            Catch ex As Exception
                ' The message is shown with the localized error caption, and control then falls
                ' through to the rescan.
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Rescanning rebuilds both lists with the new sizes and ticks every item again.
            ScansionaVivaldi()
        End If
    End Sub
    ''' <summary>
    ''' Follows the Vivaldi scan, but the data comes from EpicOptimization and the epic_path
    ''' setting, still typed as GoogleChromeClass.
    ''' </summary>
    Sub ScansionaEpic()
        AzzeraDati()
        Dim outputOttimizzazione As New optimization.GoogleChromeClass
        outputOttimizzazione = Ottimizzazione.EpicOptimization(My.Settings.epic_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & outputOttimizzazione.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & outputOttimizzazione.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & outputOttimizzazione.LocalProfileFolderSize)
        ' These three items must stay in this order, because OttimizzaEpic reads Cache at index 0,
        ' Application Cache at 1 and Media Cache at 2.
        Ottimizza.listSoftwareOptimization.Items.Add("Cache" & ": " & outputOttimizzazione.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Application Cache" & ": " & outputOttimizzazione.ApplicationCacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Media Cache" & ": " & outputOttimizzazione.MediaCacheFolderSize, True)
    End Sub
    Sub OttimizzaEpic()
        Dim outputOttimizzazione As New optimization.GoogleChromeClass
        ' The paths are taken from a fresh EpicOptimization call, not from the list text. The list
        ' only decides which folders are cleared.
        outputOttimizzazione = Ottimizzazione.EpicOptimization(My.Settings.epic_path)
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            Try
                ' This is a positional read: reordering the Add calls in ScansionaEpic changes
                ' which folder each checkbox clears. Fewer than three items makes GetItemChecked
                ' throw into the Catch.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(0) Then
                    For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                    For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If

                ' The Application Cache folder is cleared with the same file-then-subfolder
                ' passes.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(1) Then
                    For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.ApplicationCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                    For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.ApplicationCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
                ' The Media Cache folder is handled last, so it is the first category lost when an
                ' earlier delete throws.
                If Ottimizza.listSoftwareOptimization.GetItemChecked(2) Then
                    For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.MediaCacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                        My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                    For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.MediaCacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                        My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Next
                End If
            Catch ex As Exception
                ' The error is reported, and the rescan below runs anyway.
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The rescan shows the sizes after deletion and ticks all three items again.
            ScansionaEpic()
        End If
    End Sub

    ''' <summary>
    ''' The Thunderbird scan also lists the default profile folder and its size, and it adds four
    ''' cleanup categories instead of three.
    ''' </summary>
    Sub ScansionaThunderbird()
        AzzeraDati()
        Dim outputOttimizzazione As New optimization.ThunderbirdClass
        outputOttimizzazione = Ottimizzazione.ThunderbirdOptimization(My.Settings.thunderbird_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & outputOttimizzazione.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloDefault & ": " & outputOttimizzazione.DefaultProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloSize & ": " & outputOttimizzazione.ProfileFolderSize)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & outputOttimizzazione.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & outputOttimizzazione.LocalProfileFolderSize)
        ' OttimizzaThunderbird matches these labels by text, not by position, so the words "Crash
        ' Reports", "Mini Dumps", "Telemetry" and "Cache" must stay in step with its Contains
        ' tests.
        Ottimizza.listSoftwareOptimization.Items.Add("Crash Reports" & ": " & outputOttimizzazione.CrashReportsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Mini Dumps" & ": " & outputOttimizzazione.MiniDumpsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Telemetry" & ": " & outputOttimizzazione.TelemetryFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache" & ": " & outputOttimizzazione.CacheFolderSize, True)
    End Sub
    Sub OttimizzaThunderbird()

        Dim outputOttimizzazione As New optimization.ThunderbirdClass
        ' Folder paths and the size strings tested below come from this object, fetched at the
        ' start of the clean.
        outputOttimizzazione = Ottimizzazione.ThunderbirdOptimization(My.Settings.thunderbird_path)
        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            ' CheckedItems holds only the ticked entries, each one the full "Label: size" text
            ' added by the scan.
            Dim elementi_checkati = Ottimizza.listSoftwareOptimization.CheckedItems
            Dim hasCrashReports As Boolean = False
            Dim hasMiniDumps As Boolean = False
            Dim hasCache As Boolean = False
            Dim hasTelemetry As Boolean = False

            ' Each ticked item sets at most one flag: the first label its text contains, with a
            ' case-sensitive test. For example, "Cache: 4 MB" fails the Telemetry test and sets
            ' hasCache. An unticked category leaves its flag False.
            For i = 0 To elementi_checkati.Count - 1
                If elementi_checkati.Item(i).ToString.Contains("Telemetry") Then
                    hasTelemetry = True
                ElseIf elementi_checkati.Item(i).ToString.Contains("Cache") Then
                    hasCache = True
                ElseIf elementi_checkati.Item(i).ToString.Contains("Crash Reports") Then
                    hasCrashReports = True
                ElseIf elementi_checkati.Item(i).ToString.Contains("Mini Dumps") Then
                    hasMiniDumps = True
                End If
            Next

            ' One Try covers every category. The first exception, such as a locked file or a
            ' missing folder, is shown and skips all later categories. The rescan after End
            ' Try still runs.
            Try
                ' Categories run in the order crash reports, telemetry, mini dumps, cache. This
                ' follows the code blocks, not the order of the list.
                If hasCrashReports Then
                    ' The category is skipped only when the size text is exactly "0 Bytes". Any
                    ' other text goes on to the delete passes.
                    If outputOttimizzazione.CrashReportsSize <> "0 Bytes" Then
                        ' Crash reports get both passes: files in every subfolder, then the
                        ' top-level subfolders with their contents. The folder itself remains.
                        For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.CrashReportsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Next
                        For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.CrashReportsFolder, FileIO.SearchOption.SearchTopLevelOnly)
                            My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        Next
                    End If

                End If

                If hasTelemetry Then
                    If outputOttimizzazione.TelemetryFolderSize <> "0 Bytes" Then
                        ' Only files are deleted, including those in subfolders. The telemetry
                        ' folder tree is left in place.
                        For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.TelemetryFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Next
                    End If

                End If

                If hasMiniDumps Then
                    If outputOttimizzazione.MiniDumpsSize <> "0 Bytes" Then
                        ' Mini dumps also get the files-only pass, so any subfolders survive,
                        ' empty.
                        For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.MiniDumpsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Next

                    End If

                End If


                If hasCache Then
                    ' Cache is handled last. Like crash reports, its top-level subfolders are
                    ' removed after the file pass.
                    If outputOttimizzazione.CacheFolderSize <> "0 Bytes" Then
                        For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Next
                        For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                            My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        Next
                    End If
                End If
            Catch ex As Exception
                ' A single message covers whichever category failed. The flags and later blocks
                ' are not retried.
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The rescan refreshes all sizes and ticks every Thunderbird item again.
            ScansionaThunderbird()
        End If

    End Sub
    ''' <summary>
    ''' The LibreWolf scan uses a FirefoxClass object from LibreWolfOptimization, with the same info
    ''' rows as Thunderbird.
    ''' </summary>
    Sub ScansionaLibreWolf()

        AzzeraDati()
        Dim outputOttimizzazione As New optimization.FirefoxClass
        outputOttimizzazione = Ottimizzazione.LibreWolfOptimization(My.Settings.LibreWolf_path)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaVersioneSoftware & ": " & outputOttimizzazione.Version)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloDefault & ": " & outputOttimizzazione.DefaultProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloSize & ": " & outputOttimizzazione.ProfileFolderSize)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocale & ": " & outputOttimizzazione.LocalProfileFolder)
        Ottimizza.listSoftwareInfo.Items.Add(varLinguaCartellaProfiloLocaleSize & ": " & outputOttimizzazione.LocalProfileFolderSize)
        ' Five ticked items are added. Their label words are what OttimizzaLibreWolf searches for,
        ' so a renamed label here stops that category from being cleaned.
        Ottimizza.listSoftwareOptimization.Items.Add("Crash Reports" & ": " & outputOttimizzazione.CrashReportsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Bookmark Backups" & ": " & outputOttimizzazione.BookmarkbackupsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Mini Dumps" & ": " & outputOttimizzazione.MiniDumpsSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Cache" & ": " & outputOttimizzazione.CacheFolderSize, True)
        Ottimizza.listSoftwareOptimization.Items.Add("Thumbnails" & ": " & outputOttimizzazione.ThumbnailFolderSize, True)


    End Sub

    Sub OttimizzaLibreWolf()
        Dim outputOttimizzazione As New optimization.FirefoxClass
        ' The clean works on this freshly fetched object. The "0 Bytes" checks below use its size
        ' strings, not the text shown in the list.
        outputOttimizzazione = Ottimizzazione.LibreWolfOptimization(My.Settings.LibreWolf_path)

        If Ottimizza.listSoftwareOptimization.Items.Count <> 0 Then
            Dim elementi_checkati = Ottimizza.listSoftwareOptimization.CheckedItems
            Dim hasCrashReports As Boolean = False
            Dim hasBookmarkBackups As Boolean = False
            Dim hasMiniDumps As Boolean = False
            Dim hasCache As Boolean = False
            Dim hasThumbnails As Boolean = False
            ' Each ticked entry sets only the first flag whose label it contains. No label
            ' contains another, so the order of the tests does not change the result. For example,
            ' "Thumbnails: 2 MB" sets hasThumbnails alone.
            For i = 0 To elementi_checkati.Count - 1
                If elementi_checkati.Item(i).ToString.Contains("Bookmark Backups") Then
                    hasBookmarkBackups = True
                ElseIf elementi_checkati.Item(i).ToString.Contains("Cache") Then
                    hasCache = True
                ElseIf elementi_checkati.Item(i).ToString.Contains("Thumbnails") Then
                    hasThumbnails = True
                ElseIf elementi_checkati.Item(i).ToString.Contains("Crash Reports") Then
                    hasCrashReports = True
                ElseIf elementi_checkati.Item(i).ToString.Contains("Mini Dumps") Then
                    hasMiniDumps = True
                End If
            Next
            ' One Try covers every category. The first exception is shown and skips all later
            ' categories, and the rescan after End Try still runs.
            Try
                If hasCrashReports Then
                    ' The exact text "0 Bytes" skips the crash reports folder. Otherwise its
                    ' files, and then its top-level subfolders, are removed.
                    If outputOttimizzazione.CrashReportsSize <> "0 Bytes" Then
                        For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.CrashReportsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Next
                        For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.CrashReportsFolder, FileIO.SearchOption.SearchTopLevelOnly)
                            My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        Next
                    End If

                End If

                If hasBookmarkBackups Then
                    ' Bookmark backups lose only their files, and any subfolders stay.
                    If outputOttimizzazione.BookmarkbackupsSize <> "0 Bytes" Then
                        For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.BookmarkbackupsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Next
                    End If

                End If

                If hasMiniDumps Then
                    ' Mini dumps get the files-only pass, the same as in the Thunderbird clean.
                    If outputOttimizzazione.MiniDumpsSize <> "0 Bytes" Then
                        For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.MiniDumpsFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Next

                    End If

                End If


                If hasCache Then
                    ' The cache folder gets both passes, so the folder remains but its subfolders
                    ' do not.
                    If outputOttimizzazione.CacheFolderSize <> "0 Bytes" Then
                        For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.CacheFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Next
                        For Each sd As String In My.Computer.FileSystem.GetDirectories(outputOttimizzazione.CacheFolder, FileIO.SearchOption.SearchTopLevelOnly)
                            My.Computer.FileSystem.DeleteDirectory(sd, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        Next
                    End If

                End If

                If hasThumbnails Then
                    ' Thumbnails come last and lose only their files.
                    If outputOttimizzazione.ThumbnailFolderSize <> "0 Bytes" Then
                        For Each sf As String In My.Computer.FileSystem.GetFiles(outputOttimizzazione.ThumbnailFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            My.Computer.FileSystem.DeleteFile(sf, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Next
                    End If

                End If

            Catch ex As Exception
                ' The failure is shown, and the categories after it stay untouched until the next
                ' clean.
                MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The rescan shows the new sizes and ticks all five items again.
            ScansionaLibreWolf()
        End If


    End Sub
End Module
