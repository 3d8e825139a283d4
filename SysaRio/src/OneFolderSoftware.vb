Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

''' <summary>
''' The engine of the programs whose profile is one folder: backs it up into a zip archive and
''' restores it from one, in the background, as TwoFolderSoftware does for two folders.
''' </summary>
Module Module_7Zip

    Dim filename, softwareFolder As String
    Public softwareBackupFolder As String
    Private software_name As String = ""
    Private bwBackup As New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True}
    Private bwRipristino As New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True}

    ''' <summary>
    ''' Runs once before the module is first used, so the handlers are attached a single time. The
    ''' ring images follow TwoFolderSoftware's ranges.
    ''' </summary>
    Sub New()
        AddHandler bwBackup.DoWork, AddressOf bwBackup_DoWork
        AddHandler bwRipristino.DoWork, AddressOf bwRipristino_DoWork
        AddHandler bwBackup.ProgressChanged, AddressOf TwoFolderSoftware.bw_ProgressChanged
        AddHandler bwRipristino.ProgressChanged, AddressOf TwoFolderSoftware.bw_ProgressChanged
        AddHandler bwBackup.RunWorkerCompleted, AddressOf bw_RunWorkerCompleted
        AddHandler bwRipristino.RunWorkerCompleted, AddressOf bw_RunWorkerCompleted
    End Sub

    Sub OneFolder_Start(ByVal OneFolderSoftwareName As String)

        ' Adds the name beside the module entries, with no duplicate check.
        Backup_Restore.combo_software.Items.Add(OneFolderSoftwareName)

    End Sub

    ''' <summary>
    ''' Backs up or restores SoftwareFolder as the main window's radio buttons say. Nothing is done
    ''' while a process named Filename (without ".exe", case ignored) runs; Cancel in a dialog
    ''' brings the interface back.
    ''' </summary>
    Public Sub Intro7Zip(ByVal SoftwareName As String, ByVal Filename As String, ByVal SoftwareFolder As String)
        ' The parameters hide the module fields of the same names, hence the module prefix.
        software_name = SoftwareName
        Module_7Zip.softwareFolder = SoftwareFolder

        For Each p In Process.GetProcessesByName(Filename)
            If UCase(p.ProcessName) = UCase(Filename) Then
                If Backup_Restore.radio_backup.Checked Then
                    MessageBox.Show(var_lingua_errore3 & " " & SoftwareName & " " & var_lingua_errore4)
                Else
                    MessageBox.Show(var_lingua_errore6 & " " & SoftwareName & " " & var_lingua_errore4)
                End If
                Backup_Restore.MostraInterfaccia()
                Exit Sub
            End If
        Next

        If Backup_Restore.radio_backup.Checked Then
            ' DateFormat is 0, which adds no date, while AppendDate is off.
            Backup_Restore.SaveFileDialog1.FileName = SoftwareName & CreaDataSalvataggio(My.Settings.DateFormat)
            If Backup_Restore.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Module_7Zip.filename = Backup_Restore.SaveFileDialog1.FileName
                bwBackup.RunWorkerAsync()
            Else
                Backup_Restore.MostraInterfaccia()
            End If
        Else
            If Backup_Restore.carica_backup.ShowDialog() = DialogResult.OK Then
                Module_7Zip.filename = Backup_Restore.carica_backup.FileName
                bwRipristino.RunWorkerAsync()
            Else
                Backup_Restore.MostraInterfaccia()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Zips the folder with entry names relative to it, at the CompressionLevel setting (0 stores,
    ''' 9 is the best) and with var_passwordArchivio when one was typed. The archive comment is the
    ''' software name, which restore checks.
    ''' </summary>
    Private Sub bwBackup_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs)
        Using Archivio As New ZipOutputStream(IO.File.Create(filename))
            If Not String.IsNullOrEmpty(var_passwordArchivio) Then Archivio.Password = var_passwordArchivio
            bwBackup.ReportProgress(10)
            TwoFolderSoftware.CompressFolder(softwareFolder, Archivio, softwareFolder.Length + If(softwareFolder.EndsWith("\"), 0, 1), My.Settings.CompressionLevel)
            ' Set after CompressFolder, which sets its own module's name as comment on every file.
            Archivio.SetComment(software_name)
            bwBackup.ReportProgress(100)
        End Using
    End Sub

    ''' <summary>
    ''' Extracts the archive into the folder, skipping entries that would land outside it. An
    ''' archive whose comment names another program is left untouched and its comment becomes the
    ''' result; one without a comment is restored.
    ''' </summary>
    Private Sub bwRipristino_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs)
        Using Archivio As New ZipFile(filename)
            If Archivio.ZipFileComment <> software_name AndAlso Archivio.ZipFileComment <> "" Then
                e.Result = Archivio.ZipFileComment
                Return
            End If
            If Not String.IsNullOrEmpty(var_passwordArchivio) Then Archivio.Password = var_passwordArchivio
            bwRipristino.ReportProgress(20)
            For Each Voce As ZipEntry In Archivio
                Dim Destinazione As String = IO.Path.Combine(softwareFolder, Voce.Name)
                If Voce.IsFile AndAlso TwoFolderSoftware.IsInsideFolder(softwareFolder, Destinazione) Then
                    ' Opened first: a missing or wrong password stops here, before a file is made.
                    Dim Lettura As IO.Stream = Archivio.GetInputStream(Voce)
                    IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Destinazione))
                    Using Scrittura As IO.FileStream = IO.File.Create(Destinazione)
                        StreamUtils.Copy(Lettura, Scrittura, New Byte(4095) {})
                    End Using
                End If
            Next
            bwRipristino.ReportProgress(100)
        End Using
    End Sub

    ''' <summary>
    ''' Runs on the form's thread. An error (e.g. a wrong or missing password) or a refused archive
    ''' is told to the user, success with the completion popup; the interface comes back always.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs)
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf e.Result IsNot Nothing Then
            MessageBox.Show(String.Format(varLingua_SoftwareErrato, software_name, e.Result))
        Else
            NotificaCompletamento.text_complete()
        End If
        Backup_Restore.MostraInterfaccia()
    End Sub

End Module
