''' <summary>
''' Backs up and restores an Opera profile by running the bundled 7za.exe on two folders, one under
''' roaming AppData and one under local AppData. Intro7Zip_Opera stops if a process with the given
''' name is running, chooses between the plain folder pair and the " Software" pair, asks for a
''' file, and passes it to Comprimi7Zip_Opera or Estrai7Zip_Opera. A backup first packs each folder
''' into its own staging .7z, then adds both staged files to the chosen archive. A restore unpacks
''' the chosen archive into the staging folder, then unpacks each staged file into its folder. Every
''' path through Intro7Zip_Opera ends in Backup_Restore.MostraInterfaccia.
''' </summary>
Module opera
    'variabili globali del programma'

    'software variables'
    Dim software_name As String = "Opera"
    ''' <summary>
    ''' These paths are built once, when the module is initialised; for example, the roaming pair is
    ''' ...\AppData\Roaming\Opera and ...\AppData\Roaming\Opera Software.
    ''' </summary>
    Dim software_folder As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\" & software_name
    ''' <summary>
    ''' The local AppData folder is passed on as the second folder and is packed into opera_mail.7z.
    ''' </summary>
    Dim mail_folder As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\" & software_name
    Dim new_software_folder As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\" & software_name & " Software"
    Dim new_mail_folder As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\" & software_name & " Software"
    Dim final_software_folder As String
    Dim final_mail_folder As String

    'funzione generale'
#Region "funzione generale"
    ''' <summary>
    ''' Only the display name is added here; handling the selection is left to the form.
    ''' </summary>
    Public Sub Opera_Start()
        'carico il seguente programma
        Backup_Restore.combo_software.Items.Add("Opera")
    End Sub
#End Region


    'procedura di intro7zip'
#Region "Introduzione al backup dai sette zip"
    ''' <summary>
    ''' Filename is compared with Process.ProcessName, which has no ".exe" extension, so a match
    ''' needs the bare executable name.
    ''' </summary>
    Public Sub Intro7Zip_Opera(ByVal SoftwareName As String, ByVal Filename As String, ByVal SoftwareFolder As String)
        Dim final_mail_folder As String = mail_folder

        ' The suggested name is set before the mode is known, but only SaveFileDialog1 uses it; it
        ' is SoftwareName followed by whatever CreaDataSalvataggio returns for the DateFormat
        ' setting.
        Backup_Restore.SaveFileDialog1.FileName = SoftwareName & CreaDataSalvataggio(My.Settings.DateFormat)

        'processo di controllo se il processo è avviato'
        Dim Processi As System.Diagnostics.Process() = Process.GetProcesses()
        For i As Integer = 0 To Processi.Length - 1
            ' Both sides are upper-cased, so "opera" matches a running "Opera".
            If UCase(Processi(i).ProcessName) = UCase(Filename) Then

                ' The same text pair is used later as exception text: errore3 for backup and
                ' errore6 for restore.
                If Backup_Restore.radio_backup.Checked = True Then
                    MessageBox.Show(var_lingua_errore3 & " " & SoftwareName & " " & var_lingua_errore4)
                Else
                    MessageBox.Show(var_lingua_errore6 & " " & SoftwareName & " " & var_lingua_errore4)
                End If
                Backup_Restore.MostraInterfaccia()
                ' Leaving here skips the folder choice and both dialogs, so nothing is read or
                ' written while the program is open.
                Exit Sub
            End If
        Next

        ' The plain folder takes precedence over the " Software" variant. If neither exists, the
        ' caller's SoftwareFolder is kept and the mail folder stays the plain one.
        If My.Computer.FileSystem.DirectoryExists(software_folder) = True Then
            SoftwareFolder = software_folder
            final_mail_folder = mail_folder
        Else
            If My.Computer.FileSystem.DirectoryExists(new_software_folder) = True Then
                SoftwareFolder = new_software_folder
                final_mail_folder = new_mail_folder
            End If
        End If

        'avvio backup'
        If Backup_Restore.radio_backup.Checked = True Then
            If Backup_Restore.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' SoftwareFolder and final_mail_folder always come from the same pair chosen
                ' above, so the browser and local folders stay matched.
                Comprimi7Zip_Opera(Backup_Restore.SaveFileDialog1.FileName, SoftwareFolder, final_mail_folder)
            Else
                Backup_Restore.MostraInterfaccia()
            End If

        Else
            If Backup_Restore.carica_backup.ShowDialog() = DialogResult.OK Then
                ' The file picked in carica_backup is the outer archive; the two target folders
                ' decide where its inner archives are unpacked.
                Estrai7Zip_Opera(Backup_Restore.carica_backup.FileName, SoftwareFolder, final_mail_folder)
            Else
                Backup_Restore.MostraInterfaccia()
            End If


        End If

    End Sub
#End Region


    'Backup'
#Region "Effettua Backup"
    ''' <summary>
    ''' DestinationFile is the final archive, SourceFolder the roaming folder and SoftwareFolder2
    ''' the local one. The final archive holds the two staged .7z files, not the profile files
    ''' themselves, and Estrai7Zip_Opera relies on exactly those two names.
    ''' </summary>
    Public Sub Comprimi7Zip_Opera(ByVal DestinationFile As String, ByVal SourceFolder As String, ByVal SoftwareFolder2 As String)
        Dim Compressing As New Process
        Dim Compressing2 As New Process
        Try
            'compressione'
            Dim level_compression As String = My.Settings.CompressionLevel


            ' The setting maps "0" to level 1, not level 0, while "3" and "9" keep their number;
            ' for example, "0" becomes " -mx=1".
            If level_compression = "0" Then
                level_compression = " -mx=1"
            ElseIf level_compression = "3" Then
                level_compression = " -mx=3"
            ElseIf level_compression = "9" Then
                level_compression = " -mx=9"
            End If

            Compressing.StartInfo.UseShellExecute = False
            ' 7za.exe is expected in a 7zip subfolder beside the application executable.
            Compressing.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"


            Compressing2.StartInfo.UseShellExecute = False
            Compressing2.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"

            'Carico la directory temp'
            Dim DirectoryTemp As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\opera_browser.7z"
            ' These fixed staging names must match the ones Estrai7Zip_Opera looks for after it
            ' unpacks the outer archive.
            Dim DirectoryMailTemp As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\opera_mail.7z"


            ' With the path quoted and ending in \*, the folder's contents are stored without the
            ' folder itself, for example: a "...\opera_browser.7z" "...\Roaming\Opera\*" -mx=9.
            Compressing.StartInfo.Arguments = "a " & Chr(34) & DirectoryTemp & Chr(34) & " " & Chr(34) & SourceFolder & "\*" & Chr(34) & level_compression
            Compressing2.StartInfo.Arguments = "a " & Chr(34) & DirectoryMailTemp & Chr(34) & " " & Chr(34) & SoftwareFolder2 & "\*" & Chr(34) & level_compression

            Compressing.StartInfo.UseShellExecute = False
            Compressing2.StartInfo.UseShellExecute = False

            ' Both staging runs go at the same time because they write to different files; the
            ' waits below then block until each has finished.
            Compressing.Start()
            Compressing2.Start()

            While Not Compressing.HasExited
                Compressing.WaitForExit()

            End While

            While Not Compressing2.HasExited
                Compressing2.WaitForExit()

            End While
            ' A 7za run that ends with an exit code other than 0 failed or left files out.
            If Compressing.ExitCode <> 0 OrElse Compressing2.ExitCode <> 0 Then Throw New IO.IOException(var_lingua_errore3 & " " & DestinationFile)

            ' ExitCode has already been read above; it can no longer be read once the process
            ' object is disposed and closed.
            Compressing.Dispose()
            Compressing2.Dispose()
            Compressing.Close()
            Compressing2.Close()

            'e procedo con la seconda parte di compressione nel caso ci sia una password'
            Dim compressing_password As New Process
            compressing_password.StartInfo.UseShellExecute = False
            compressing_password.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"


            ' The password is quoted and escaped by QuotaArgomento; for example, ab"c becomes
            ' -p"ab\"c".
            If Backup_Restore.SwitchPasswordProtected.Checked = True Then
                Dim password As String = " -p" & QuotaArgomento(Backup_Restore.txt_ArchivePassword.Text)
                ' Running "a" on DestinationFile creates the archive; the second run below adds
                ' the mail staging file to the same archive.
                compressing_password.StartInfo.Arguments = "a " & Chr(34) & DestinationFile & Chr(34) & " " & Chr(34) & DirectoryTemp & Chr(34) & level_compression & password
            Else
                compressing_password.StartInfo.Arguments = "a " & Chr(34) & DestinationFile & Chr(34) & " " & Chr(34) & DirectoryTemp & Chr(34) & level_compression

            End If
            compressing_password.StartInfo.UseShellExecute = False

            compressing_password.Start()

            'attendo la conclusione escludendo ulteriori comandi'

            While Not compressing_password.HasExited
                compressing_password.WaitForExit()
            End While
            If compressing_password.ExitCode <> 0 Then Throw New IO.IOException(var_lingua_errore3 & " " & DestinationFile)

            compressing_password.Dispose()
            compressing_password.Close()

            ' Both outer runs use the same password switch, so a restore needs only one password
            ' to unpack both entries.
            Dim compressing_mail_password As New Process
            compressing_mail_password.StartInfo.UseShellExecute = False
            compressing_mail_password.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"

            If Backup_Restore.SwitchPasswordProtected.Checked = True Then
                Dim password As String = " -p" & QuotaArgomento(Backup_Restore.txt_ArchivePassword.Text)
                compressing_mail_password.StartInfo.Arguments = "a " & Chr(34) & DestinationFile & Chr(34) & " " & Chr(34) & DirectoryMailTemp & Chr(34) & level_compression & password
            Else
                compressing_mail_password.StartInfo.Arguments = "a " & Chr(34) & DestinationFile & Chr(34) & " " & Chr(34) & DirectoryMailTemp & Chr(34) & level_compression

            End If
            compressing_mail_password.StartInfo.UseShellExecute = False

            compressing_mail_password.Start()

            'attendo la conclusione escludendo ulteriori comandi'

            While Not compressing_mail_password.HasExited
                compressing_mail_password.WaitForExit()
            End While
            ' Each 7za run checks its own exit code, so the first failure stops the rest and goes
            ' straight to Catch.
            If compressing_mail_password.ExitCode <> 0 Then Throw New IO.IOException(var_lingua_errore3 & " " & DestinationFile)

            compressing_mail_password.Dispose()
            compressing_mail_password.Close()


            'Procedo con la cancellazione della cartella temp'
            My.Computer.FileSystem.DeleteFile(DirectoryTemp, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            ' The staging files are deleted only after all four runs succeed; an exception earlier
            ' leaves them in the staging folder.
            My.Computer.FileSystem.DeleteFile(DirectoryMailTemp, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            NotificaCompletamento.text_complete()
        Catch ex As Exception
            ' Errors are shown only as a message; Finally brings the interface back in either
            ' case.
            MessageBox.Show(ex.Message)

        Finally
            Backup_Restore.MostraInterfaccia()
        End Try
    End Sub
#End Region


    'Estrazione'
#Region "Effettua Restore"
    ''' <summary>
    ''' DestinationFile here is the archive to read. Only the outer extraction gets the password,
    ''' because the inner archives were made without -p.
    ''' </summary>
    Public Sub Estrai7Zip_Opera(ByVal DestinationFile As String, ByVal SourceFolder As String, ByVal SoftwareFolder2 As String)
        ' The trailing backslash makes this the folder where the outer archive unpacks its two
        ' staged .7z files.
        Dim DirectoryTemp = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\"
        Dim DirectoryTemp_Archive = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\opera_browser.7z"
        Dim DirectoryMailTemp_Archive = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\opera_mail.7z"

        'processo + file di 7zip da estrarre'
        Dim Extracting As New Process
        Dim Extracting_Archive As New Process
        Dim Extracting_Mail As New Process
        Try

            'estrazione da file zip con password'
            Extracting.StartInfo.UseShellExecute = False
            Extracting.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"

            If Backup_Restore.SwitchPasswordProtected.Checked = True Then
                Dim password As String = " -p" & QuotaArgomento(Backup_Restore.txt_ArchivePassword.Text)
                ' -o must be followed directly by the quoted path. -y answers yes to every
                ' overwrite prompt, so 7za never waits for input.
                Extracting.StartInfo.Arguments = "x " & Chr(34) & DestinationFile & Chr(34) & " -o" & Chr(34) & DirectoryTemp & Chr(34) & " -y" & password
            Else
                Extracting.StartInfo.Arguments = "x " & Chr(34) & DestinationFile & Chr(34) & " -o" & Chr(34) & DirectoryTemp & Chr(34) & " -y"
            End If

            Extracting.Start()

            'attendo la conclusione escludendo ulteriori comandi'

            While Not Extracting.HasExited
                Extracting.WaitForExit()
            End While
            ' A failed outer extraction (wrong password, damaged file) stops here, before any
            ' leftover staged archive reaches the profile.
            If Extracting.ExitCode <> 0 Then Throw New IO.IOException(var_lingua_errore6 & " " & DestinationFile)

            Extracting_Archive.StartInfo.UseShellExecute = False
            Extracting_Archive.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"
            ' Files from the inner archive overwrite matching files in SourceFolder; files in the
            ' folder that are not in the archive are left as they are.
            Extracting_Archive.StartInfo.Arguments = "x " & Chr(34) & DirectoryTemp_Archive & Chr(34) & " -o" & Chr(34) & SourceFolder & Chr(34) & " -y"
            Extracting_Archive.Start()

            While Not Extracting_Archive.HasExited
                Extracting_Archive.WaitForExit()
            End While
            If Extracting_Archive.ExitCode <> 0 Then Throw New IO.IOException(var_lingua_errore6 & " " & DestinationFile)

            Extracting_Mail.StartInfo.UseShellExecute = False
            Extracting_Mail.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"
            ' The mail archive is unpacked the same way, into the local folder chosen with the
            ' browser folder.
            Extracting_Mail.StartInfo.Arguments = "x " & Chr(34) & DirectoryMailTemp_Archive & Chr(34) & " -o" & Chr(34) & SoftwareFolder2 & Chr(34) & " -y"
            Extracting_Mail.Start()

            While Not Extracting_Mail.HasExited
                Extracting_Mail.WaitForExit()
            End While
            If Extracting_Mail.ExitCode <> 0 Then Throw New IO.IOException(var_lingua_errore6 & " " & DestinationFile)
            ' The completion notice is reached only when all three extractions return 0.
            NotificaCompletamento.text_complete()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            Backup_Restore.MostraInterfaccia()
            ' Here all three process objects are closed after the interface is shown, whether the
            ' restore succeeded or failed.
            Extracting.Close()
            Extracting_Archive.Close()
            Extracting_Mail.Close()

        End Try

    End Sub
#End Region


    'racchiude un valore tra virgolette per la riga di comando'
    Private Function QuotaArgomento(ByVal valore As String) As String
        ' Nothing is treated as an empty string, so the regex calls always get a value.
        If valore Is Nothing Then valore = ""
        ' Each double quote becomes \" and the backslashes right before it are doubled, following
        ' the Windows command-line rules; for example, a\"b becomes a\\\"b.
        Dim escaped As String = System.Text.RegularExpressions.Regex.Replace(valore, "(\\*)""", "$1$1\""")
        ' Trailing backslashes are doubled so they do not escape the closing quote; for example,
        ' pw\ becomes pw\\ and then "pw\\".
        escaped = System.Text.RegularExpressions.Regex.Replace(escaped, "(\\+)$", "$1$1")
        ' The value is wrapped in quotes so that spaces in it stay part of the one argument.
        Return Chr(34) & escaped & Chr(34)
    End Function

End Module
