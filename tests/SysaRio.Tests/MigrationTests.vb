Imports ICSharpCode.SharpZipLib.Zip
Imports SysaRio
Imports SysaRio.My

''' <summary>
''' Tests backup migration, mostly from Chrome to Vivaldi. CreaBackup writes zip backups of the
''' Profilo files with a chosen comment and an optional password. VerificaBackup reopens a result
''' and checks its comment, entries, contents and encryption. Converti runs a conversion directly on
''' migration.migration, polls its state and returns the final code. Other tests drive the
''' Migrazione window and read the outcome from the re-enabled Start button and the last toast, and
''' a conversion must leave no CartellaTemp behind.
''' </summary>
<Collection("Programma")>
Public Class MigrationTests
    ''' <summary>
    ''' There are two entries, one inside a folder, so the checks cover entry names that include a
    ''' path.
    ''' </summary>
    Private ReadOnly Profilo As New Dictionary(Of String, String) From {{"Local State", "stato"}, {"Default/Bookmarks", "segnalibri"}}
    ''' <summary>
    ''' This is a conversion's working folder; every conversion, whatever its result, must remove
    ''' it.
    ''' </summary>
    Private ReadOnly CartellaTemp As String = var.ZalvaraAppDataFolder & "Temp\Migrazione\"

    ''' <summary>Writes a backup the way the backup engine does: relative entry names, program name as comment.</summary>
    Private Function CreaBackup(ByVal Nome As String, ByVal Commento As String, Optional ByVal Password As String = "") As String
        Dim Archivio As String = Path.Combine(Casa, "migrazione", Nome)
        Directory.CreateDirectory(Path.GetDirectoryName(Archivio))
        Using Flusso As New ZipOutputStream(File.Create(Archivio))
            ' The password is set before any entry, so every entry is encrypted.
            If Password <> "" Then Flusso.Password = Password
            For Each Voce In Profilo
                Flusso.PutNextEntry(New ZipEntry(Voce.Key))
                Dim Dati As Byte() = Text.Encoding.UTF8.GetBytes(Voce.Value)
                Flusso.Write(Dati, 0, Dati.Length)
                Flusso.CloseEntry()
                ' The comment is written when the stream closes, so setting it on each pass gives
                ' one comment; an empty Commento leaves the archive with none.
                If Commento <> "" Then Flusso.SetComment(Commento)
            Next
        End Using
        Return Archivio
    End Function

    ''' <summary>Checks that the archive holds the profile's files and names the given browser.</summary>
    Private Sub VerificaBackup(ByVal Archivio As String, ByVal Browser As String, Optional ByVal Password As String = "")
        Using Zip As New ZipFile(Archivio)
            Zip.Password = Password
            Assert.Equal(Browser, Zip.ZipFileComment)
            ' Equal counts mean the conversion added no entries beyond the profile's.
            Assert.Equal(Profilo.Count, CInt(Zip.Count))
            For Each Voce In Profilo
                Dim Entrata As ZipEntry = Zip.GetEntry(Voce.Key)
                ' An entry must be encrypted exactly when a password was given.
                Assert.Equal(Password <> "", Entrata.IsCrypted)
                Using Lettore As New StreamReader(Zip.GetInputStream(Entrata))
                    Assert.Equal(Voce.Value, Lettore.ReadToEnd())
                End Using
            Next
        End Using
    End Sub

    Private Function Converti(ByVal Origine As String, ByVal Destinazione As String) As Integer
        Dim Operazioni As New migration.migration
        Operazioni.MigrazioneBackupStessoEngine(Origine, Destinazione, "Vivaldi")
        Dim Limite As Date = Now.AddSeconds(20)
        ' States 3 to 6 count as still running, and any other value is final; the test below
        ' expects 1 for a missing source, 2 for a missing destination folder, 7 for a protected
        ' source without the password and 99 for success.
        While Operazioni.StatoConversione >= 3 AndAlso Operazioni.StatoConversione <= 6 AndAlso Now < Limite
            Threading.Thread.Sleep(20)
        End While
        ' This is checked for every outcome, errors included.
        Assert.False(Directory.Exists(CartellaTemp))
        Return Operazioni.StatoConversione
    End Function

    <Fact>
    Public Sub ChromeBackupStartedInMigrationWindowBecomesVivaldiBackup()
        MyProject.Forms.Backup_Restore.Show()
        Dim Finestra As Migrazione = MyProject.Forms.Migrazione
        Finestra.Show()
        Finestra.cmbMigrationSource.SelectedItem = "Google Chrome"
        Finestra.cmbMigrationDestination.SelectedItem = "Vivaldi"
        Finestra.txtFileOrigine.Text = CreaBackup("chrome.backup", "Google Chrome")
        Finestra.txtFileDestinazione.Text = Path.Combine(Casa, "migrazione", "Vivaldi.backup")
        Finestra.btnAvvia.PerformClick()
        ' Start is disabled while the migration runs; the loop waits up to 20 seconds for it to be
        ' enabled again.
        Assert.False(Finestra.btnAvvia.Enabled)
        Dim Limite As Date = Now.AddSeconds(20)
        While Not Finestra.btnAvvia.Enabled AndAlso Now < Limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Dim Notifica As ToastNotification = Application.OpenForms.OfType(Of ToastNotification).Last()
        Assert.Equal(lang_selector.varLinguaMigrazioneCompleta, Notifica.Label2.Text)
        Assert.True(Notifica.Visible)
        ' The new archive must hold the same files, with Vivaldi as its comment.
        VerificaBackup(Finestra.txtFileDestinazione.Text, "Vivaldi")
        Assert.False(Directory.Exists(CartellaTemp))
        Notifica.Close()
        Finestra.Close()
    End Sub

    ''' <summary>Each source follows its own setting and every source offers destinations.</summary>
    <Fact>
    Public Sub SourcesFollowTheirSettingsAndEachOffersDestinations()
        ' With NaverWhale off, Naver Whale must be missing from the sources; the setting is turned
        ' back on in Finally.
        MySettings.Default.NaverWhale = False
        Dim Finestra As Migrazione = MyProject.Forms.Migrazione
        Try
            Finestra.Show()
            Dim Origini = Finestra.cmbMigrationSource.Items.Cast(Of String).ToList()
            Assert.Contains("Microsoft Edge", Origini)
            Assert.DoesNotContain("Naver Whale", Origini)
            For Each Origine In Origini
                Finestra.cmbMigrationSource.SelectedItem = Origine
                Assert.NotEmpty(Finestra.cmbMigrationDestination.Items)
            Next
        Finally
            MySettings.Default.NaverWhale = True
            Finestra.Close()
        End Try
    End Sub

    ''' <summary>A plain file is copied as it is; a copy that fails is told and the window unlocks.</summary>
    <Fact>
    Public Sub FailedPlainCopyIsToldAndUnlocksTheWindow()
        MyProject.Forms.Backup_Restore.Show()
        Dim Finestra As Migrazione = MyProject.Forms.Migrazione
        Finestra.Show()
        ' The source is not a zip and the destination is empty, so the copy fails at once and
        ' Start is already enabled when PerformClick returns.
        Finestra.txtFileOrigine.Text = CreaFile("migrazione/semplice.backup", "non un archivio")
        Finestra.txtFileDestinazione.Text = ""
        Finestra.btnAvvia.PerformClick()
        Assert.True(Finestra.btnAvvia.Enabled)
        Dim Notifica As ToastNotification = Application.OpenForms.OfType(Of ToastNotification).Last()
        Assert.Equal(lang_selector.var_lingua_errore, Notifica.Label1.Text)
        Notifica.Close()
        Finestra.Close()
    End Sub

    <Fact>
    Public Sub LeggiCommentoBackupAnswersForEachKindOfFile()
        Dim Operazioni As New migration.migration
        ' The answers are HBR_FILENOTEXISTS for a missing file, HBR_ERROR for a file that is not a
        ' zip, and an empty string for a zip without a comment.
        Assert.Equal("HBR_FILENOTEXISTS", Operazioni.LeggiCommentoBackup(Path.Combine(Casa, "manca.backup")))
        Assert.Equal("HBR_ERROR", Operazioni.LeggiCommentoBackup(CreaFile("migrazione/testo.backup", "non un archivio")))
        Assert.Equal("", Operazioni.LeggiCommentoBackup(CreaBackup("senza.backup", "")))
        ' The comment is readable without the password of a protected backup.
        Assert.Equal("Google Chrome", Operazioni.LeggiCommentoBackup(CreaBackup("protetto.backup", "Google Chrome", "abc")))
    End Sub

    <Fact>
    Public Sub ConversionReportsErrorsAndKeepsArchivePassword()
        Dim Destinazione As String = Path.Combine(Casa, "migrazione", "Vivaldi-protetto.backup")
        Assert.Equal(1, Converti(Path.Combine(Casa, "manca.backup"), Destinazione))
        Assert.Equal(2, Converti(CreaBackup("chrome2.backup", "Google Chrome"), Path.Combine(Casa, "manca", "Vivaldi.backup")))
        Dim Protetto As String = CreaBackup("chrome-protetto.backup", "Google Chrome", "abc")
        Try
            ' The conversion takes its password from var_passwordArchivio: empty with a protected
            ' source gives 7, while abc gives 99 and a destination encrypted with the same
            ' password.
            var.var_passwordArchivio = ""
            Assert.Equal(7, Converti(Protetto, Destinazione))
            var.var_passwordArchivio = "abc"
            Assert.Equal(99, Converti(Protetto, Destinazione))
            VerificaBackup(Destinazione, "Vivaldi", "abc")
        Finally
            ' The password is cleared so later conversions do not pick it up.
            var.var_passwordArchivio = ""
        End Try
    End Sub
End Class
