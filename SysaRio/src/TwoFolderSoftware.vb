' Backs up and restores a program's data that lives in two folders, doing the work on
' BackgroundWorker threads while the form shows a progress ring. TwoFolder_Module stores the
' program name and both folder paths in module fields and stops if a process of that name is
' running. Otherwise, following the form's radio buttons, it asks for a file and starts either the
' backup or the restore worker, and each worker reads those fields. A backup zips each folder into
' its own inner archive in a temp folder under the roaming application data folder, then zips that
' temp folder into one archive with a password. A restore reverses the steps, and checks each
' archive's comment against the program name before unpacking it.
Imports System.ComponentModel
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports System.IO

Module TwoFolderSoftware
    ''' <summary>
    ''' Path of the backup archive: the save target for a backup, the archive to open for a restore.
    ''' It is set on the UI thread just before a worker starts, and the worker reads it.
    ''' </summary>
    Private filename As String
    ''' <summary>
    ''' Folder whose contents become the outer archive. For a backup this is the temp folder that
    ''' holds the two inner zips.
    ''' </summary>
    Private softwareFolder As String
    ''' <summary>
    ''' Backup worker; its handlers are attached in the module constructor.
    ''' </summary>
    Private bw As New BackgroundWorker()
    Private bwRestore As New BackgroundWorker()
    Private bwFile As New BackgroundWorker()
    ''' <summary>
    ''' Written by TwoFolder_Module. It is used as the archive comment on backup and as the expected
    ''' comment on restore.
    ''' </summary>
    Private software_name As String = ""
    Private roaming_folder As String = ""
    Private local_folder As String = ""
    ''' <summary>
    ''' A module's Sub New is its shared constructor, so it runs once before first use, and each
    ''' handler is attached only once however many operations run.
    ''' </summary>
    Sub New()
        bw.WorkerSupportsCancellation = True
        bw.WorkerReportsProgress = True
        AddHandler bw.DoWork, AddressOf bw_DoWork
        AddHandler bw.ProgressChanged, AddressOf bw_ProgressChanged
        AddHandler bw.RunWorkerCompleted, AddressOf bw_RunWorkerCompleted
        bwRestore.WorkerSupportsCancellation = True
        bwRestore.WorkerReportsProgress = True
        AddHandler bwRestore.DoWork, AddressOf bwRestore_DoWork
        AddHandler bwRestore.ProgressChanged, AddressOf bwRestore_ProgressChanged
        AddHandler bwRestore.RunWorkerCompleted, AddressOf bwRestore_RunWorkerCompleted
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It builds local.zip from local_folder and roaming.zip from
    ''' roaming_folder in the temp folder, then compresses softwareFolder (the temp folder) into the
    ''' chosen file, so the outer archive holds the two inner zips as entries. Progress goes 10, 30,
    ''' 50, 80, 100.
    ''' </summary>
    Private Sub bw_DoWork(sender As Object, e As DoWorkEventArgs)
        ' Do some time-consuming work on this thread.
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Cancellation is checked only here, before any file is created.
        If (bw.CancellationPending = True) Then
            e.Cancel = True
        Else
            ' CreateDirectory also creates missing parent folders and does nothing if the folder
            ' exists; the File.Create calls below need it.
            My.Computer.FileSystem.CreateDirectory(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp")
            ' File.Create truncates an existing file, so choosing an existing backup file
            ' overwrites it.
            Dim streamBackup As FileStream = File.Create(filename)

            Dim streamLocal As FileStream = File.Create(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\local.zip")
            Dim streamRoaming As FileStream = File.Create(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\roaming.zip")


            ' The file streams are closed in Finally as well, so a failure part-way leaves no file locked.
            Try
                Dim compressedStream As ZipOutputStream = New ZipOutputStream(streamBackup)
                Dim compressedStreamLocal As ZipOutputStream = New ZipOutputStream(streamLocal)
                Dim compressedStreamRoaming As ZipOutputStream = New ZipOutputStream(streamRoaming)

                compressedStream.SetLevel(3) 'Move between 1-9 for compression 
                compressedStreamLocal.SetLevel(3) 'Move between 1-9 for compression 
                compressedStreamRoaming.SetLevel(3) 'Move between 1-9 for compression 
                ' The password applies only to this outer stream; the inner zips are written
                ' without one.
                compressedStream.Password = var_passwordArchivio

                worker.ReportProgress(10) 'Report progress to the UI 
                ' The offset is the number of characters cut from each full path to get its entry
                ' name. Example: C:\Data\App has 11 characters and no trailing backslash, so the
                ' offset is 12 and C:\Data\App\cfg\a.ini becomes cfg\a.ini. The temp folder path
                ' ends with a backslash, so its offset is its plain length.
                Dim folderOffsetExe As Integer = softwareFolder.Length + (If((softwareFolder.EndsWith("\")), 0, 1))
                Dim folderOffsetLocal As Integer = local_folder.Length + (If((local_folder.EndsWith("\")), 0, 1))
                Dim folderOffsetRoaming As Integer = roaming_folder.Length + (If((roaming_folder.EndsWith("\")), 0, 1))
                CompressFolder(local_folder, compressedStreamLocal, folderOffsetLocal)
                worker.ReportProgress(30) 'Report progress to the UI 
                ' With IsStreamOwner set, Close also closes streamLocal and writes the zip's
                ' central directory. The inner zip must be complete and released before the temp
                ' folder is compressed below, because that step opens the file for reading.
                compressedStreamLocal.IsStreamOwner = True
                compressedStreamLocal.Close()

                CompressFolder(roaming_folder, compressedStreamRoaming, folderOffsetRoaming)
                worker.ReportProgress(50) 'Report progress to the UI 
                compressedStreamRoaming.IsStreamOwner = True
                compressedStreamRoaming.Close()

                ' The temp folder is compressed last, so the outer archive contains local.zip and
                ' roaming.zip plus any other file left in that folder.
                CompressFolder(softwareFolder, compressedStream, folderOffsetExe)
                worker.ReportProgress(80) 'Report progress to the UI 
                compressedStream.IsStreamOwner = True
                compressedStream.Close()

                'Delete temp local.zip and roaming.zip
                My.Computer.FileSystem.DeleteFile(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\local.zip", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.DeleteFile(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\roaming.zip", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                worker.ReportProgress(100) 'Report progress to the UI 
            Finally
                streamBackup.Close()
                streamLocal.Close()
                streamRoaming.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Maps the percentage to one of four ring images: 11–25, 26–50, 51–75 and 76–100. A value of
    ''' 10 or below changes nothing, so the backup's first report leaves the image as it is, 30 and
    ''' 50 show Ring_21, and 80 and 100 show Ring_4. BackgroundWorker raises this through the
    ''' context captured when it started, so a start from the form runs it on the UI thread.
    ''' </summary>
    Friend Sub bw_ProgressChanged(sender As Object, e As ProgressChangedEventArgs)
        ' Update the UI.
        If (e.ProgressPercentage > 10 And e.ProgressPercentage < 26) Then
            Backup_Restore.pbox_ProgressCircle.Image = My.Resources.Ring_11
        ElseIf (e.ProgressPercentage > 25 And e.ProgressPercentage < 51) Then
            Backup_Restore.pbox_ProgressCircle.Image = My.Resources.Ring_21
        ElseIf (e.ProgressPercentage > 50 And e.ProgressPercentage < 76) Then
            Backup_Restore.pbox_ProgressCircle.Image = My.Resources.Ring_31
        ElseIf (e.ProgressPercentage > 75 And e.ProgressPercentage < 101) Then
            Backup_Restore.pbox_ProgressCircle.Image = My.Resources.Ring_4
        End If
    End Sub

    ''' <summary>
    ''' Every outcome shows the interface again; only a run with no cancellation and no exception
    ''' also shows the completion notice. An exception thrown in DoWork arrives here as e.Error, and
    ''' this handler does not display it.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' Called when the BackgroundWorker is completed.
        If (e.Cancelled = True) Then
            Backup_Restore.MostraInterfaccia()
        ElseIf Not (e.Error Is Nothing) Then
            Backup_Restore.MostraInterfaccia()
        Else
            NotificaCompletamento.text_complete()
            Backup_Restore.MostraInterfaccia()
        End If
    End Sub
    ''' <summary>
    ''' Restores in three stages: the chosen archive goes into the temp folder, then the temp
    ''' local.zip into local_folder, then the temp roaming.zip into roaming_folder. A stage runs
    ''' only when its archive comment equals software_name, is empty, or is PROVA COMMENTO. On a
    ''' mismatch a message is shown and that stage and all later ones are skipped without an
    ''' exception, so the completion notice still appears.
    ''' </summary>
    Private Sub bwRestore_DoWork(sender As Object, e As DoWorkEventArgs)
        ' Do some time-consuming work on this thread.
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        If (bwRestore.CancellationPending = True) Then
            e.Cancel = True
        Else
            Dim backupZip As ZipFile = Nothing
            Dim zipFileLocal As ZipFile = Nothing
            Dim zipFileRoaming As ZipFile = Nothing
            Try
                ' If the file can't be opened or isn't a zip, the exception passes through Finally
                ' with backupZip still Nothing, so progress 100 is not reported, and it reaches
                ' bwRestore_RunWorkerCompleted as e.Error.
                Dim fs = File.OpenRead(filename)
                backupZip = New ZipFile(fs)
                If Not String.IsNullOrEmpty("") Then
                    'If Encrypted 
                    backupZip.Password = var_passwordArchivio
                End If

                ' Example: restoring a backup made for program A while software_name is B fills
                ' varLingua_SoftwareErrato with B and A, and writes nothing. An empty comment is
                ' accepted; CompressFolder sets the comment only when it adds a file, so an
                ' archive built from folders with no files has none.
                If (backupZip.ZipFileComment <> software_name AndAlso (backupZip.ZipFileComment <> "" And backupZip.ZipFileComment <> "PROVA COMMENTO")) Then
                    MessageBox.Show(String.Format(varLingua_SoftwareErrato, software_name, backupZip.ZipFileComment))
                Else
                    worker.ReportProgress(20) 'Report progress to the UI
                    ' Entries are unpacked in archive order. Directory entries are skipped, and
                    ' the folders each file needs are created from its path instead.
                    For Each entry As ZipEntry In backupZip
                        If entry.IsFile Then
                            Dim targetName As String = entry.Name
                            Dim buffer = New Byte(4095) {}
                            'Create file on disk

                            Dim unzippedStream As Stream = backupZip.GetInputStream(entry)
                            Dim fullZipToPath As String = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\", targetName)
                            ' Skips any entry whose name would resolve outside the temp folder,
                            ' such as a name with ..\ segments.
                            If Not IsInsideFolder(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\", fullZipToPath) Then
                                Continue For
                            End If
                            Dim directoryName As String = Path.GetDirectoryName(fullZipToPath)

                            If directoryName.Length > 0 Then
                                System.IO.Directory.CreateDirectory(directoryName)
                            End If
                            ' This is a substring test on the whole path, so any file whose path
                            ' contains desktop.ini anywhere, including in a folder name, is left
                            ' out.
                            If Not fullZipToPath.Contains("desktop.ini") Then
                                ' File.Create replaces an existing file. Files in the target that
                                ' are not in the archive are left untouched.
                                Using streamWriter As FileStream = File.Create(fullZipToPath)
                                    StreamUtils.Copy(unzippedStream, streamWriter, buffer)
                                End Using
                            End If

                        End If
                    Next
                    worker.ReportProgress(30) 'Report progress to the UI
                    'local.zip
                    Dim fsLocal = File.OpenRead(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\local.zip")
                    ' local.zip is read from the temp folder, where the loop above has just
                    ' written it. If the archive lacked it, OpenRead throws and the restore ends
                    ' with e.Error.
                    zipFileLocal = New ZipFile(fsLocal)

                    If Not String.IsNullOrEmpty("") Then
                        'If Encrypted 
                        zipFileLocal.Password = ""
                    End If
                    If (zipFileLocal.ZipFileComment <> software_name AndAlso (zipFileLocal.ZipFileComment <> "" And zipFileLocal.ZipFileComment <> "PROVA COMMENTO")) Then
                        MessageBox.Show(String.Format(varLingua_SoftwareErrato, software_name, zipFileLocal.ZipFileComment))
                    Else
                        For Each entry As ZipEntry In zipFileLocal
                            If entry.IsFile Then
                                Dim targetName As String = entry.Name
                                Dim buffer = New Byte(4095) {}
                                'Create file on disk

                                Dim unzippedStream As Stream = zipFileLocal.GetInputStream(entry)
                                ' The backup named these entries relative to local_folder, so
                                ' joining them onto it returns each file to its original relative
                                ' place.
                                Dim fullZipToPath As String = Path.Combine(local_folder, targetName)
                                If Not IsInsideFolder(local_folder, fullZipToPath) Then
                                    Continue For
                                End If
                                Dim directoryName As String = Path.GetDirectoryName(fullZipToPath)

                                If directoryName.Length > 0 Then
                                    System.IO.Directory.CreateDirectory(directoryName)
                                End If
                                If Not fullZipToPath.Contains("desktop.ini") Then
                                    Using streamWriter As FileStream = File.Create(fullZipToPath)
                                        StreamUtils.Copy(unzippedStream, streamWriter, buffer)
                                    End Using
                                End If
                            End If
                        Next

                        worker.ReportProgress(40) 'Report progress to the UI
                        'roaming.zip
                        Dim fsRoaming = File.OpenRead(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\roaming.zip")
                        zipFileRoaming = New ZipFile(fsRoaming)

                        If Not String.IsNullOrEmpty("") Then
                            'If Encrypted 
                            zipFileRoaming.Password = ""
                        End If
                        If (zipFileRoaming.ZipFileComment <> software_name AndAlso (zipFileRoaming.ZipFileComment <> "" And zipFileRoaming.ZipFileComment <> "PROVA COMMENTO")) Then
                            MessageBox.Show(String.Format(varLingua_SoftwareErrato, software_name, zipFileRoaming.ZipFileComment))
                        Else
                            For Each entry As ZipEntry In zipFileRoaming
                                If entry.IsFile Then
                                    Dim targetName As String = entry.Name
                                    Dim buffer = New Byte(4095) {}
                                    'Create file on disk

                                    Dim unzippedStream As Stream = zipFileRoaming.GetInputStream(entry)
                                    ' Same extraction as for local.zip, rooted at roaming_folder.
                                    Dim fullZipToPath As String = Path.Combine(roaming_folder, targetName)
                                    If Not IsInsideFolder(roaming_folder, fullZipToPath) Then
                                        Continue For
                                    End If
                                    Dim directoryName As String = Path.GetDirectoryName(fullZipToPath)

                                    If directoryName.Length > 0 Then
                                        System.IO.Directory.CreateDirectory(directoryName)
                                    End If
                                    If Not fullZipToPath.Contains("desktop.ini") Then
                                        Using streamWriter As FileStream = File.Create(fullZipToPath)
                                            StreamUtils.Copy(unzippedStream, streamWriter, buffer)
                                        End Using
                                    End If
                                End If
                            Next

                            worker.ReportProgress(50) 'Report progress to the UI
                        End If
                    End If
                End If
            Finally
                ' Progress 100 is reported whenever the outer archive was opened, even when a
                ' comment mismatch skipped the restore.
                If backupZip IsNot Nothing Then
                    worker.ReportProgress(100) 'Report progress to the UI
                    backupZip.IsStreamOwner = True
                    'Makes close also shut the underlying stream
                    backupZip.Close()
                End If
                ' Each archive is closed only if it was opened. Archives from stages that were
                ' skipped or never reached stay Nothing.
                If zipFileLocal IsNot Nothing Then
                    zipFileLocal.IsStreamOwner = True
                    'Makes close also shut the underlying stream
                    zipFileLocal.Close()
                End If
                If zipFileRoaming IsNot Nothing Then
                    zipFileRoaming.IsStreamOwner = True
                    'Makes close also shut the underlying stream
                    zipFileRoaming.Close()
                End If
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same mapping as the backup handler: 20 shows Ring_11, 30, 40 and 50 show Ring_21, and 100
    ''' shows Ring_4.
    ''' </summary>
    Private Sub bwRestore_ProgressChanged(sender As Object, e As ProgressChangedEventArgs)
        ' Update the UI.
        If (e.ProgressPercentage > 10 And e.ProgressPercentage < 26) Then
            Backup_Restore.pbox_ProgressCircle.Image = My.Resources.Ring_11
        ElseIf (e.ProgressPercentage > 25 And e.ProgressPercentage < 51) Then
            Backup_Restore.pbox_ProgressCircle.Image = My.Resources.Ring_21
        ElseIf (e.ProgressPercentage > 50 And e.ProgressPercentage < 76) Then
            Backup_Restore.pbox_ProgressCircle.Image = My.Resources.Ring_31
        ElseIf (e.ProgressPercentage > 75 And e.ProgressPercentage < 101) Then
            Backup_Restore.pbox_ProgressCircle.Image = My.Resources.Ring_4
        End If
    End Sub

    Private Sub bwRestore_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' Called when the BackgroundWorker is completed.
        If (e.Cancelled = True) Then
            Backup_Restore.MostraInterfaccia()
        ElseIf e.Error IsNot Nothing Then
            Backup_Restore.MostraInterfaccia()
        Else
            NotificaCompletamento.text_complete()
            Backup_Restore.MostraInterfaccia()
        End If
    End Sub
    ''' <summary>
    ''' Each call adds the name to the form's program list, so repeated calls add duplicates.
    ''' </summary>
    Public Sub TwoFolder_Start(TwoFolderSoftwareName As String)
        Backup_Restore.combo_software.Items.Add(TwoFolderSoftwareName)
    End Sub
    ''' <summary>
    ''' The first folder argument becomes roaming_folder and is the only one checked for existence;
    ''' the second becomes local_folder. The workers take no argument, so the file name and folders
    ''' go into module fields before a worker starts.
    ''' </summary>
    Public Sub TwoFolder_Module(TwoFolderSoftwareName As String, TwoFolderSoftwareFilename As String, TwoFolderSoftwareFolder As String, TwoFolderSoftwareSecondFolder As String)
        software_name = TwoFolderSoftwareName
        roaming_folder = TwoFolderSoftwareFolder
        local_folder = TwoFolderSoftwareSecondFolder
        Dim softwareFolderPath As String = TwoFolderSoftwareFolder

        ' The case-insensitive comparison repeats the filter GetProcessesByName already applied,
        ' so any process it returns ends the call here with a message, before any dialog opens.
        For Each p In System.Diagnostics.Process.GetProcessesByName(TwoFolderSoftwareFilename)

            If UCase(p.ProcessName) = UCase(TwoFolderSoftwareFilename) Then
                MessageBox.Show(var_lingua_errore3 & " " & software_name & " " & var_lingua_errore4)
                Backup_Restore.MostraInterfaccia()
                Exit Sub
            End If
        Next
        ' If the first folder is missing, both folders are created and the method calls itself
        ' once. On that call the check succeeds and the chosen operation runs.
        If My.Computer.FileSystem.DirectoryExists(softwareFolderPath) Then
            If Backup_Restore.radio_backup.Checked Then 'backup
                Try
                    ' The suggested file name is the program name followed by the text
                    ' CreaDataSalvataggio builds from the date format setting.
                    Backup_Restore.SaveFileDialog1.FileName = software_name & CreaDataSalvataggio(My.Settings.DateFormat)
                    If Backup_Restore.SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                        ' If the backup worker is still running, nothing happens and the start
                        ' button stays enabled.
                        If (bw.IsBusy <> True) Then
                            Backup_Restore.btn_avvia.Enabled = False
                            ' Start the asynchronous operation.
                            softwareFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\"
                            filename = Backup_Restore.SaveFileDialog1.FileName
                            ' Leftovers of an earlier run are deleted before the worker creates the files anew.
                            If My.Computer.FileSystem.FileExists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\local.zip") Then My.Computer.FileSystem.DeleteFile(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\local.zip", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                            If My.Computer.FileSystem.FileExists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\roaming.zip") Then My.Computer.FileSystem.DeleteFile(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\roaming.zip", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                            ' RunWorkerAsync returns at once. Exceptions inside the worker are not
                            ' caught by this Try; they reach bw_RunWorkerCompleted instead.
                            bw.RunWorkerAsync()
                        End If
                    Else
                        Backup_Restore.MostraInterfaccia()
                    End If
                Catch ex As Exception
                    Console.Error.WriteLine("exception: {0}", ex.ToString())
                    MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Backup_Restore.MostraInterfaccia()
                End Try
            ElseIf Backup_Restore.radio_ripristino.Checked = True Then 'ripristino backup 
                Try
                    If Backup_Restore.carica_backup.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                        If (bwRestore.IsBusy <> True) Then
                            Backup_Restore.btn_avvia.Enabled = False
                            ' Start the asynchronous operation.
                            softwareFolder = softwareFolderPath
                            filename = Backup_Restore.carica_backup.FileName
                            bwRestore.RunWorkerAsync()

                        End If

                    Else
                        Backup_Restore.MostraInterfaccia()
                    End If
                Catch ex As Exception
                    Console.Error.WriteLine("exception: {0}", ex.ToString())
                    MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Backup_Restore.MostraInterfaccia()
                End Try
            End If
        Else
            Try
                My.Computer.FileSystem.CreateDirectory(TwoFolderSoftwareFolder)
                My.Computer.FileSystem.CreateDirectory(TwoFolderSoftwareSecondFolder)
                TwoFolder_Module(TwoFolderSoftwareName, TwoFolderSoftwareFilename, TwoFolderSoftwareFolder, TwoFolderSoftwareSecondFolder)
            Catch ex As Exception
                ' A failure creating either folder, or any exception escaping the recursive call,
                ' ends here with a general message, and this path does not show the interface
                ' again.
                MessageBox.Show(var_lingua_errore5, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes every file under folderPath to zipStream: the files of a folder first, then each
    ''' subfolder recursively with the same offset, so entry names stay relative to the top folder.
    ''' Empty folders produce no entry and are not recreated on restore.
    ''' </summary>
    Friend Sub CompressFolder(folderPath As String, zipStream As ZipOutputStream, folderOffset As Integer, Optional level As Integer = 2)

        Dim files As String() = Directory.GetFiles(folderPath)

        For Each filename As String In files

            Dim fi As New FileInfo(filename)

            Dim entryName As String = filename.Substring(folderOffset)
            ' Makes the name in zip based on the folder
            entryName = ZipEntry.CleanName(entryName)
            ' Removes drive from name and fixes slash direction

            Dim newEntry As New ZipEntry(entryName)
            newEntry.DateTime = fi.LastWriteTime
            zipStream.UseZip64 = UseZip64.Off
            ' This overrides the level 3 set when the streams were opened, so every entry is
            ' stored at level 2 unless the caller gives another.
            zipStream.SetLevel(level)
            ' Note the zip format stores 2 second granularity
            newEntry.Size = fi.Length
            ' PutNextEntry writes the entry header from the name, time and size set above, so
            ' those must be assigned first.
            zipStream.PutNextEntry(newEntry)
            ' The archive comment is written when the stream is finished, so setting it once per
            ' entry leaves the program name as the final comment.
            zipStream.SetComment(software_name)
            Dim buffer = New Byte(4095) {}
            ' Each file is opened for reading while it is added. A file that can't be opened
            ' raises an exception that ends the whole backup.
            Using streamReader As Stream = File.OpenRead(filename)
                StreamUtils.Copy(streamReader, zipStream, buffer)
            End Using
            zipStream.CloseEntry()
        Next
        Dim folders As String() = Directory.GetDirectories(folderPath)

        For Each folder As String In folders

            CompressFolder(folder, zipStream, folderOffset, level)

        Next

    End Sub
    ''' <summary>
    ''' Both paths are made absolute, which resolves .. segments, and the target must start with the
    ''' base plus a trailing separator. Example: base C:\temp becomes C:\temp\, so C:\temp\a\b.txt
    ''' passes while C:\temp2\x.txt and C:\temp\..\x.txt fail. An empty base means the current
    ''' directory, and case is ignored.
    ''' </summary>
    Friend Function IsInsideFolder(baseFolder As String, targetPath As String) As Boolean
        Dim root As String = Path.GetFullPath(If(String.IsNullOrEmpty(baseFolder), ".", baseFolder))
        If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            root &= Path.DirectorySeparatorChar
        End If
        Dim fullTarget As String = Path.GetFullPath(targetPath)
        Return fullTarget.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Returns 0 for an archive with no file entries. Otherwise the last file entry that lies
    ''' inside the temp folder decides: 2 if its path contains roaming.zip but not local.zip, 1 for
    ''' anything else. No entry is written, but for each entry checked the folders its path names
    ''' are created under the temp folder.
    ''' </summary>
    Function ControllaTipoBackup(ByVal percorsoFile As String) As Integer
        Dim TipoBackup As Integer = 0
        Dim backupZip As ZipFile = Nothing
        Try
            Dim fs = File.OpenRead(percorsoFile)
            backupZip = New ZipFile(fs)
            If Not String.IsNullOrEmpty("") Then
                'If Encrypted 
                backupZip.Password = ""
            End If

            For Each entry As ZipEntry In backupZip
                If entry.IsFile Then
                    Dim targetName As String = entry.Name
                    Dim buffer = New Byte(4095) {}
                    'Create file on disk

                    Dim unzippedStream As Stream = backupZip.GetInputStream(entry)
                    Dim fullZipToPath As String = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\", targetName)
                    If Not IsInsideFolder(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\temp\", fullZipToPath) Then
                        Continue For
                    End If
                    Dim directoryName As String = Path.GetDirectoryName(fullZipToPath)

                    If directoryName.Length > 0 Then
                        System.IO.Directory.CreateDirectory(directoryName)
                    End If
                    If Not fullZipToPath.Contains("local.zip") And fullZipToPath.Contains("roaming.zip") Then
                        TipoBackup = 2
                    Else
                        TipoBackup = 1
                    End If
                End If
            Next
        Finally
            ' The archive is closed even when opening an entry or the loop throws, and the
            ' exception then leaves the function.
            If backupZip IsNot Nothing Then
                backupZip.IsStreamOwner = True
                'Makes close also shut the underlying stream
                backupZip.Close()
            End If
        End Try
        Return TipoBackup
    End Function


End Module
