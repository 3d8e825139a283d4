''' <summary>
''' Backs up and restores a program's profile folders by running the bundled 7za archiver as a
''' hidden child process. Intro7Zip_Thunderbird is the entry point: it refuses to go on while a
''' process of the given name is running, asks for the archive through a dialog, then calls the
''' compress or extract routine and may show the collected log. Each run resets LogOperazione, seeds
''' it with the OttieniInfoSistema header and lets SortOutputHandler append every archiver line. The
''' UI thread then waits while pumping messages, reports success on exit code 0 and always restores
''' the interface with MostraInterfaccia.
''' </summary>
Module thunderbird

    ''' <summary>
    ''' Text of the current job's log, written by the UI thread and by the archivers' reader
    ''' threads, then copied into the log window once the job has ended.
    ''' </summary>
    Dim LogOperazione As String = ""
    ''' <summary>
    ''' Lock for appends to LogOperazione, which may come from up to two archivers at the same
    ''' moment.
    ''' </summary>
    Private ReadOnly BloccoLog As New Object


    Public Sub Thunderbird_Start()
        ' Each call adds one more item, so calling it twice would list the entry twice.
        Backup_Restore.combo_software.Items.Add("Mozilla Thunderbird")
    End Sub

    Public Sub Intro7Zip_Thunderbird(ByVal SoftwareName As String, ByVal Filename As String, ByVal SoftwareFolder As String, ByVal SoftwareFolder2 As String)
        ' Set before the dialog opens so it appears as the suggested name, e.g. the software name
        ' followed by a date stamp in the user's chosen format.
        Backup_Restore.SaveFileDialog1.FileName = SoftwareName & CreaDataSalvataggio(My.Settings.DateFormat)
        'Stop if the .exe file is already running
        Dim mProcess As Process() = Process.GetProcessesByName(Filename)
        Dim intX As Integer
        For intX = 0 To mProcess.Length - 1
            If UCase(mProcess(intX).ProcessName) = UCase(Filename) Then
                If Backup_Restore.radio_backup.Checked Then
                    MessageBox.Show(var_lingua_errore3 & " " & SoftwareName & " " & var_lingua_errore4)
                Else
                    MessageBox.Show(var_lingua_errore6 & " " & SoftwareName & " " & var_lingua_errore4)
                End If
                Backup_Restore.MostraInterfaccia()
                Exit Sub
            End If
        Next
        'Launch Backup / Restore
        If Backup_Restore.radio_backup.Checked = True Then
            ' Cancel goes back to the interface with nothing archived; any other result passes the
            ' chosen path on.
            If Backup_Restore.SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Backup_Restore.MostraInterfaccia()
                Exit Sub
            Else
                Comprimi7Zip_Thunderbird(Backup_Restore.SaveFileDialog1.FileName, SoftwareFolder, SoftwareFolder2)
                If My.Settings.log_screen = True Then
                    Log.text_log.Text = LogOperazione
                    ' Puts the caret on the last character so that ScrollToCaret, called after
                    ' Show, brings the newest archiver lines into view.
                    Log.text_log.Select(Log.text_log.Text.Length - 1, 0)
                    Log.Tag = "Log Backup " & SoftwareName
                    Log.Show()
                    Log.text_log.ScrollToCaret()
                End If
            End If
        Else
            ' Restore works the same way but reads an existing archive chosen in an open dialog.
            If Backup_Restore.carica_backup.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Backup_Restore.MostraInterfaccia()
                Exit Sub
            Else
                Estrai7Zip_Thunderbird(Backup_Restore.carica_backup.FileName, SoftwareFolder, SoftwareFolder2)
                If My.Settings.log_screen = True Then
                    Log.text_log.Text = LogOperazione
                    Log.text_log.Select(Log.text_log.Text.Length - 1, 0)
                    Log.Tag = "Log Restore " & SoftwareName
                    Log.Show()
                    Log.text_log.ScrollToCaret()
                End If
            End If
        End If

    End Sub

    Public Sub Comprimi7Zip_Thunderbird(ByVal DestinationFile As String, ByVal SourceFolder As String, ByVal SoftwareFolder2 As String)
        ' Cleared first so that no text from an earlier job survives if setup fails before the
        ' header is written.
        LogOperazione = ""
        Dim mProcess As New Process
        Dim Avviato As Boolean = False
        ' Handlers are attached before Start so that no line is lost; output and error share one
        ' handler, so their lines interleave in arrival order.
        AddHandler mProcess.OutputDataReceived, AddressOf SortOutputHandler
        AddHandler mProcess.ErrorDataReceived, AddressOf SortOutputHandler

        Try
            Dim varLevel As String
            ' The setting 0 maps to the switch -mx=1, while 3 and 9 keep their own level; e.g. 9
            ' gives " -mx=9", whose leading space separates it from the quoted source path.
            varLevel = CStr(My.Settings.CompressionLevel)
            If varLevel = "0" Then varLevel = " -mx=1"
            If varLevel = "3" Then varLevel = " -mx=3"
            If varLevel = "9" Then varLevel = " -mx=9"
            mProcess.StartInfo.UseShellExecute = False
            ' The archiver is looked for in a 7zip folder next to the program's own folder.
            mProcess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"
            'Cycle for backup with password
            If Backup_Restore.SwitchPasswordProtected.Checked = True Then
                Dim password As String
                ' Double quotes are removed because the password is itself wrapped in quotes on
                ' the command line, where an inner quote would end it early: ab"c becomes -p"abc".
                password = " -p" & Chr(34) & Backup_Restore.txt_ArchivePassword.Text.Replace(Chr(34), "") & Chr(34)
                ' "a" adds to the archive; the trailing \* takes the folder's contents rather than
                ' the folder itself, so the archive's root is the profile's root, and -bb3
                ' requests the verbose per-file output that ends up in the log.
                mProcess.StartInfo.Arguments = "a " & Chr(34) & DestinationFile & Chr(34) & " " & Chr(34) & SourceFolder & "\*" & Chr(34) & varLevel & password & " -bb3"
            Else
                mProcess.StartInfo.Arguments = "a " & Chr(34) & DestinationFile & Chr(34) & " " & Chr(34) & SourceFolder & "\*" & Chr(34) & varLevel & " -bb3"
            End If
            ' Both streams must be redirected with UseShellExecute off, or BeginOutputReadLine and
            ' BeginErrorReadLine throw.
            mProcess.StartInfo.RedirectStandardOutput = True
            mProcess.StartInfo.RedirectStandardError = True
            mProcess.StartInfo.CreateNoWindow = True
            ' The header replaces the empty log just before Start, while no reader thread is
            ' appending yet.
            LogOperazione = OttieniInfoSistema()
            ' Avviato stays False when Start throws, so the Finally block then neither waits nor
            ' reads an exit code.
            Avviato = mProcess.Start()
            mProcess.BeginOutputReadLine()
            mProcess.BeginErrorReadLine()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Waits while pumping messages so the form keeps repainting. The log window is filled
            ' only after the archiver has ended and, through WaitForExit, its last lines were read.
            ' Completion is told only when the archiver ran and ended with exit code 0.
            If Avviato Then
                Do Until mProcess.HasExited
                    Application.DoEvents()
                Loop
                mProcess.WaitForExit()
                If mProcess.ExitCode = 0 Then
                    text_complete()
                Else
                    MessageBox.Show(var_lingua_errore3 & " " & DestinationFile, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            mProcess.Dispose()
            ' The interface comes back whether the job succeeded, failed or never started.
            Backup_Restore.MostraInterfaccia()
            mProcess.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The restore path is chosen from the file name, ignoring case: a _part1 archive needs its
    ''' _part2 twin and both are extracted, choosing _part2 is refused, and any other name is a
    ''' single archive.
    ''' </summary>
    Public Sub Estrai7Zip_Thunderbird(ByVal BackupFile As String, ByVal SoftwareFolder As String, ByVal SoftwareFolder2 As String)

        ' A file without a _part1/_part2 suffix is a single archive and is restored into the
        ' roaming profile folder (SoftwareFolder) only.
        If BackupFile.ToLower.EndsWith("_part1.backup") = False And BackupFile.ToLower.EndsWith("_part2.backup") = False Then

            LogOperazione = ""
            Dim mprocess As New Process
            Dim Avviato As Boolean = False
            AddHandler mprocess.OutputDataReceived, AddressOf SortOutputHandler
            AddHandler mprocess.ErrorDataReceived, AddressOf SortOutputHandler


            Try
                mprocess.StartInfo.UseShellExecute = False
                mprocess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"
                'Cycle Restore with password
                If Backup_Restore.SwitchPasswordProtected.Checked = True Then
                    Dim password As String
                    password = " -p" & Chr(34) & Backup_Restore.txt_ArchivePassword.Text.Replace(Chr(34), "") & Chr(34)
                    ' "x" extracts with stored paths into the folder given right after -o, and -y
                    ' answers every prompt with yes, so existing files are overwritten without the
                    ' archiver waiting for input.
                    mprocess.StartInfo.Arguments = "x " & Chr(34) & BackupFile & Chr(34) & " -o" & Chr(34) & SoftwareFolder & Chr(34) & " -y" & password & " -bb3"
                Else
                    mprocess.StartInfo.Arguments = "x " & Chr(34) & BackupFile & Chr(34) & " -o" & Chr(34) & SoftwareFolder & Chr(34) & " -y -bb3"
                End If
                ' Unlike the other runs, this one allows the archiver a console window.
                mprocess.StartInfo.CreateNoWindow = False
                mprocess.StartInfo.RedirectStandardOutput = True
                mprocess.StartInfo.RedirectStandardError = True
                LogOperazione = OttieniInfoSistema()
                Avviato = mprocess.Start()
                mprocess.BeginOutputReadLine()
                mprocess.BeginErrorReadLine()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                If Avviato Then
                    Do Until mprocess.HasExited
                        Application.DoEvents()
                    Loop
                    mprocess.WaitForExit()
                    If mprocess.ExitCode = 0 Then
                        text_complete()
                    Else
                        MessageBox.Show(var_lingua_errore6 & " " & BackupFile, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                mprocess.Dispose()
                Backup_Restore.MostraInterfaccia()
                mprocess.Close()
            End Try
            ' Keeps a single-archive restore from falling through into the two-part checks below.
            Exit Sub
        End If

        ' Only the first part can start a two-part restore, so picking the second part ends with a
        ' hint.
        If BackupFile.ToLower.EndsWith("_part2.backup") = True Then
            MessageBox.Show(varLingua_2FilesSelected)
            Backup_Restore.MostraInterfaccia()
            Exit Sub
        End If

        If BackupFile.ToLower.EndsWith("_part1.backup") = True Then
            ' The twin is found by lowercasing the whole path and swapping the suffix, e.g.
            ' D:\Bak\TB_Part1.backup gives d:\bak\tb_part2.backup.
            If My.Computer.FileSystem.FileExists(BackupFile.ToLower.Replace("_part1.backup", "_part2.backup")) = False Then
                MessageBox.Show(varLingua_2FilesMissing)
                Backup_Restore.MostraInterfaccia()
                Exit Sub
            End If
        End If

        LogOperazione = ""
        Dim mprocess1 As New Process
        Dim mprocess2 As New Process
        Dim Avviato1 As Boolean = False
        Dim Avviato2 As Boolean = False
        AddHandler mprocess1.OutputDataReceived, AddressOf SortOutputHandler
        AddHandler mprocess2.OutputDataReceived, AddressOf SortOutputHandler
        AddHandler mprocess1.ErrorDataReceived, AddressOf SortOutputHandler
        AddHandler mprocess2.ErrorDataReceived, AddressOf SortOutputHandler
        ' Built exactly as in the existence check above, so the file extracted is the one that was
        ' checked.
        Dim BackupFile2 As String = BackupFile.ToLower.Replace("_part1.backup", "_part2.backup")


        Try
            mprocess1.StartInfo.UseShellExecute = False
            mprocess2.StartInfo.UseShellExecute = False
            mprocess1.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"
            mprocess2.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"
            'Process Thunderbird On Roaming with Local on 2 files backup (restore)
            If Backup_Restore.SwitchPasswordProtected.Checked = True Then
                Dim password As String
                password = " -p" & Chr(34) & Backup_Restore.txt_ArchivePassword.Text.Replace(Chr(34), "") & Chr(34)
                mprocess1.StartInfo.Arguments = "x " & Chr(34) & BackupFile & Chr(34) & " -o" & Chr(34) & SoftwareFolder & Chr(34) & " -y" & password & " -bb3"
                ' The second part is extracted into the local profile folder (SoftwareFolder2), the
                ' first into the roaming one (SoftwareFolder).
                mprocess2.StartInfo.Arguments = "x " & Chr(34) & BackupFile2 & Chr(34) & " -o" & Chr(34) & SoftwareFolder2 & Chr(34) & " -y" & password & " -bb3"
            Else
                mprocess1.StartInfo.Arguments = "x " & Chr(34) & BackupFile & Chr(34) & " -o" & Chr(34) & SoftwareFolder & Chr(34) & " -y -bb3"
                mprocess2.StartInfo.Arguments = "x " & Chr(34) & BackupFile2 & Chr(34) & " -o" & Chr(34) & SoftwareFolder2 & Chr(34) & " -y -bb3"
            End If
            mprocess1.StartInfo.CreateNoWindow = True
            mprocess1.StartInfo.RedirectStandardOutput = True
            mprocess1.StartInfo.RedirectStandardError = True
            mprocess2.StartInfo.CreateNoWindow = True
            mprocess2.StartInfo.RedirectStandardOutput = True
            mprocess2.StartInfo.RedirectStandardError = True
            LogOperazione = OttieniInfoSistema()
            ' The two archivers run at the same time, one per target folder, and their lines
            ' interleave in the single log.
            Avviato1 = mprocess1.Start()
            mprocess1.BeginOutputReadLine()
            mprocess1.BeginErrorReadLine()
            Avviato2 = mprocess2.Start()
            mprocess2.BeginOutputReadLine()
            mprocess2.BeginErrorReadLine()


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If Avviato1 Then
                Do Until mprocess1.HasExited
                    Application.DoEvents()
                Loop
                mprocess1.WaitForExit()
            End If
            ' The second archiver is started only after the first, so when Avviato2 is True the
            ' first one has exited too and its ExitCode can be read; success needs both codes to
            ' be 0.
            If Avviato2 Then
                Do Until mprocess2.HasExited
                    Application.DoEvents()
                Loop
                mprocess2.WaitForExit()
                If mprocess1.ExitCode = 0 AndAlso mprocess2.ExitCode = 0 Then
                    text_complete()
                Else
                    MessageBox.Show(var_lingua_errore6 & " " & BackupFile, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            mprocess1.Dispose()
            mprocess2.Dispose()
            Backup_Restore.MostraInterfaccia()
            mprocess1.Close()
            mprocess2.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The head of the log: program and version, operating system, runtime (Mono's own version
    ''' when it runs under Mono) and the time of the job.
    ''' </summary>
    Public Function OttieniInfoSistema() As String
        ' Defaults to the version reported by the running runtime.
        Dim Runtime As String = ".NET Framework " & Environment.Version.ToString()
        ' The type resolves only when running under Mono; its display name comes from a non-public
        ' static method, hence the reflection.
        Dim Mono As Type = Type.GetType("Mono.Runtime")
        If Mono IsNot Nothing Then
            Runtime = "Mono " & Mono.GetMethod("GetDisplayName", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing).ToString()
        End If
        ' The trailing blank line sets the header apart from the archiver output that follows.
        Return conSoftwareName & " " & var_versione_corrente & vbCrLf &
            "OS: " & Environment.OSVersion.VersionString & If(Environment.Is64BitOperatingSystem, " (64 bit)", " (32 bit)") & vbCrLf &
            "Runtime: " & Runtime & vbCrLf &
            "Date: " & DateTime.Now.ToString() & vbCrLf & vbCrLf
    End Function

    ''' <summary>
    ''' Adds each line the archiver writes to its output and error streams to LogOperazione. It runs on
    ''' a reader thread, one per archiver (a two-part restore runs two at once, hence the lock);
    ''' Data is Nothing once the stream has ended.
    ''' </summary>
    Private Sub SortOutputHandler(sendingProcess As Object, outLine As DataReceivedEventArgs)
        If outLine.Data IsNot Nothing Then
            ' Appending builds a new string from the old one, so without the lock two reader
            ' threads could each overwrite the other's line.
            SyncLock BloccoLog
                LogOperazione &= outLine.Data & vbCrLf
            End SyncLock
        End If
    End Sub

End Module
