Imports ICSharpCode.SharpZipLib.Zip

Namespace Global.migration
    ''' <summary>
    ''' Turns a backup of one browser into a backup of another browser of the same engine. Browsers
    ''' of one engine keep the same profile layout, so only the archive comment (the program name
    ''' that a restore checks) has to change; the files are unpacked and packed again as they are.
    ''' </summary>
    Public Class migration
        ''' <summary>
        ''' Read by Migrazione.TimerMigrazione_Tick: 1 source not found, 2 destination not writable,
        ''' 3 unpacking, 4 unpacked, 5 packing, 6 packed, 7 source not unpackable, 8 destination not
        ''' packable, 9 temporary folder not deletable, 99 done.
        ''' </summary>
        Public StatoConversione As Integer

        ''' <summary>
        ''' Returns "HBR_FILENOTEXISTS" for a missing file, "HBR_ERROR" when the file is not a zip
        ''' archive, else the archive comment (empty when there is none).
        ''' </summary>
        Public Function LeggiCommentoBackup(ByVal Backup As String) As String
            If Not IO.File.Exists(Backup) Then
                Return "HBR_FILENOTEXISTS"
            End If
            Try
                Using Archivio As New ZipFile(Backup)
                    Return Archivio.ZipFileComment
                End Using
            Catch ex As Exception
                Return "HBR_ERROR"
            End Try
        End Function

        ''' <summary>
        ''' Starts the conversion in the background and returns at once; the code is set to 3 before
        ''' returning, so the caller's timer never reads the final code of an earlier run.
        ''' </summary>
        Public Sub MigrazioneBackupStessoEngine(ByVal Origine As String, ByVal Destinazione As String, ByVal BrowserDestinazione As String)
            StatoConversione = 3
            Task.Run(Sub() ConvertiBackup(Origine, Destinazione, BrowserDestinazione))
        End Sub

        ''' <summary>
        ''' Unpacks the source into Temp\Migrazione, packs it into the destination with the
        ''' destination browser as comment (and the archive password when one is set, as a backup
        ''' does), then deletes the temporary folder whatever the outcome. The final code is set only
        ''' after that, so the caller never sees the end while the folder is still being deleted.
        ''' </summary>
        Private Sub ConvertiBackup(ByVal Origine As String, ByVal Destinazione As String, ByVal BrowserDestinazione As String)
            If Not IO.File.Exists(Origine) Then
                StatoConversione = 1
                Return
            End If
            Dim CartellaTemp As String = SysaRio.var.ZalvaraAppDataFolder & "Temp\Migrazione\"
            Dim Password As String = SysaRio.var.var_passwordArchivio
            Dim Esito As Integer = 99
            Try
                ' Leftovers of an interrupted run would end up in the new backup.
                If IO.Directory.Exists(CartellaTemp) Then
                    IO.Directory.Delete(CartellaTemp, True)
                End If
                Dim Estrattore As New FastZip()
                Estrattore.Password = Password
                Estrattore.RestoreDateTimeOnExtract = True
                Estrattore.ExtractZip(Origine, CartellaTemp, Nothing)
                StatoConversione = 4
            Catch ex As Exception
                Esito = 7
            End Try

            If Esito = 99 Then
                Dim Flusso As ZipOutputStream = Nothing
                Try
                    Flusso = New ZipOutputStream(IO.File.Create(Destinazione))
                Catch ex As Exception
                    Esito = 2
                End Try
                If Flusso IsNot Nothing Then
                    StatoConversione = 5
                    Try
                        ' Closing the stream writes the comment and the archive's directory.
                        Using Flusso
                            If Not String.IsNullOrEmpty(Password) Then
                                Flusso.Password = Password
                            End If
                            ' Entry names are relative to the temporary folder, as the backup writes them.
                            SysaRio.TwoFolderSoftware.CompressFolder(CartellaTemp, Flusso, CartellaTemp.Length, 3)
                            ' Set after CompressFolder, which sets its own module's name as comment.
                            Flusso.SetComment(BrowserDestinazione)
                        End Using
                        StatoConversione = 6
                    Catch ex As Exception
                        Esito = 8
                    End Try
                End If
            End If

            Try
                If IO.Directory.Exists(CartellaTemp) Then
                    IO.Directory.Delete(CartellaTemp, True)
                End If
            Catch ex As Exception
                Esito = 9
            End Try
            StatoConversione = Esito
        End Sub
    End Class
End Namespace
