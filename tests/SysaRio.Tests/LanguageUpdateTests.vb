Imports SysaRio
Imports SysaRio.My

''' <summary>
''' The language jobs and the update check talk to the stand-in of the vendor's server
''' (stubs/vendor, started by tests/run), which serves the files of stubs/vendor/www.
''' </summary>
<Collection("Programma")>
Public Class LanguageUpdateTests
    ''' <summary>
    ''' Drives the language dialog, the language download and the update check against files under
    ''' Servite. Each test changes those files only inside Try and puts them back in Finally.
    ''' Servite is the stubs/vendor/www folder, reached five levels above the test output.
    ''' CartellaLingue is the lang folder beside the test binaries, where installed language files
    ''' are kept. The main form's texts follow the chosen language, so a test that switches to
    ''' English sets Italian back for the other tests of the collection.
    ''' </summary>
    Private Shared ReadOnly Servite As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/vendor/www"))
    Private Shared ReadOnly CartellaLingue As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "lang")

    <Fact>
    Public Sub SetWithEnglishListsTheLanguagesAndTurnsTheTextsEnglish()
        MyProject.Forms.Backup_Restore.Show()
        Dim Dialogo As Lingua = MyProject.Forms.Lingua
        Try
            Dialogo.Show()
            Application.DoEvents()
            ' The items are sorted before comparing, so only the set of installed languages
            ' matters, not their order in the combo.
            Assert.Equal({"English", "Italiano"}, Dialogo.combo_scelta_lingua.Items.Cast(Of String).OrderBy(Function(n) n))
            Assert.Equal("Italiano", Dialogo.combo_scelta_lingua.SelectedItem)
            Assert.NotNull(Dialogo.pbox_bandiera.Image)

            Dialogo.combo_scelta_lingua.SelectedItem = "English"
            ' Set changes the setting and the texts of open forms at once, as the next assertions
            ' show for both the main form and the dialog.
            Dialogo.button_imposta_lingua.PerformClick()
            Assert.Equal("eng", Global.SysaRio.My.MySettings.Default.Language)
            Assert.Equal("Start", MyProject.Forms.Backup_Restore.btn_avvia.Text)
            Assert.Equal("&Options", MyProject.Forms.Backup_Restore.menu_opzioni.Text)
            Assert.Equal("Set", Dialogo.button_imposta_lingua.Text)
        Finally
            ' Italian is applied to open forms again, since other tests expect the main form's
            ' Italian texts.
            Global.SysaRio.My.MySettings.Default.Language = "ita"
            seleziona_lingua()
            cambio_lingua_immediato()
            Dialogo.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ScanOnlineMarksOnlyTheNewerTranslation()
        Dim Dialogo As Lingua = MyProject.Forms.Lingua
        Try
            Dialogo.Show()
            Dialogo.btnScanOnline.PerformClick()
            ' Items are keyed by the language name shown; Tag holds the file name and the second
            ' column holds the version on the server.
            Dim Voci = Dialogo.lst_Languages.Items.Cast(Of ListViewItem).ToDictionary(Function(v) v.Text)
            Assert.Equal(2, Voci.Count)
            Assert.Equal("eng.xml", Voci("English").Tag)
            Assert.Equal("1.1", Voci("English").SubItems(1).Text)
            ' Image 1 marks English, the newer one on the server; Italiano has no image, -1.
            Assert.Equal(1, Voci("English").ImageIndex)
            Assert.Equal(-1, Voci("Italiano").ImageIndex)
        Finally
            Dialogo.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DownloadWritesTheFileIntoLangAndToasts()
        MyProject.Forms.Backup_Restore.Show()
        Dim Installata As String = Path.Combine(CartellaLingue, "eng.xml")
        Dim Originale As String = File.ReadAllText(Installata)
        Try
            DownloadLanguageFileFromServer("eng.xml", "English")
            ' The installed file must match the text served under localizations/hbr.
            Assert.Equal(File.ReadAllText(Path.Combine(Servite, "localizations/hbr/eng.xml")), File.ReadAllText(Installata))
            ' Last takes the most recent toast; Label1 names the language and Label2 holds the
            ' completion text.
            Dim Avviso As ToastNotification = Application.OpenForms.OfType(Of ToastNotification).Last()
            Assert.Equal("English", Avviso.Label1.Text)
            Assert.Equal(var_language_download_completed, Avviso.Label2.Text)
            Avviso.Close()

            ' A file the server lacks leaves the installed one in place.
            File.WriteAllText(Path.Combine(CartellaLingue, "zzz.xml"), "mia")
            DownloadLanguageFileFromServer("zzz.xml", "Z")
            Assert.Equal("mia", File.ReadAllText(Path.Combine(CartellaLingue, "zzz.xml")))
            ' The failed download shows the generic error text in a new toast instead.
            Assert.Equal(var_lingua_errore, Application.OpenForms.OfType(Of ToastNotification).Last().Label2.Text)
        Finally
            ' Restoring eng.xml's text and removing zzz.xml leaves the lang folder as it was.
            File.WriteAllText(Installata, Originale)
            File.Delete(Path.Combine(CartellaLingue, "zzz.xml"))
        End Try
    End Sub

    <Fact>
    Public Sub UpdateCheckWithTheSameVersionSaysUpdated()
        Dim Aggiornamenti As String = Path.Combine(Servite, "aggiornamenti/updates.xml")
        Dim Originale As String = File.ReadAllText(Aggiornamenti)
        Try
            ' The written updates.xml has the same four version parts as the running program, so
            ' the check finds no newer version.
            File.WriteAllText(Aggiornamenti, String.Format("<updates><hbr major=""{0}"" minor=""{1}"" bug=""{2}"" build=""{3}"" /></updates>", var.majorVar, var.minorVar, var.bugVar, var.buildVar))
            ' Clearing the text first proves that CheckSoftwareUpdates wrote it.
            MyProject.Forms.info.btnCheckUpdates.Text = ""
            CheckSoftwareUpdates()
            Assert.Equal("HBR is Updated", MyProject.Forms.info.btnCheckUpdates.Text)
        Finally
            File.WriteAllText(Aggiornamenti, Originale)
        End Try
    End Sub

    ''' <summary>
    ''' A newer version is offered in a prompt; Yes runs DownloadNewVersion, which fetches the
    ''' installer and starts it.
    ''' </summary>
    <Fact>
    Public Sub NewerVersionIsDownloadedAndStarted()
        MyProject.Forms.Backup_Restore.Show()
        Dim Installatore As String = Path.Combine(Casa, ".config/Zalvara/Backup & Restore/backup-restore.exe")
        ' XDG_OPEN_LOG names a file the test waits on until it contains the installer's name,
        ' which shows the downloaded file was started.
        Dim Registro As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        DownloadNewVersion()
        ' The outcome is awaited by polling the log for up to 20 seconds while pumping the UI.
        Dim Limite As Date = Date.Now.AddSeconds(20)
        Do Until (File.Exists(Registro) AndAlso File.ReadAllText(Registro).Contains("-restore.exe")) OrElse Date.Now > Limite
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' The saved installer must match the served download/112.
        Assert.Equal(File.ReadAllText(Path.Combine(Servite, "download/112")), File.ReadAllText(Installatore))
        Assert.Contains("-restore.exe", File.ReadAllText(Registro))

        ' A download that fails is told and nothing is started.
        File.Delete(Registro)
        ' Moving the file out of download leaves the server without it, so the download fails;
        ' Finally moves it back.
        File.Move(Path.Combine(Servite, "download/112"), Path.Combine(Servite, "112"))
        Try
            ' The current toasts are counted, so the loop can notice a new one.
            Dim Avvisi As Integer = Application.OpenForms.OfType(Of ToastNotification).Count()
            DownloadNewVersion()
            Limite = Date.Now.AddSeconds(20)
            ' The loop stops on a new toast, on the log appearing, which would mean something was
            ' started, or after 20 seconds.
            Do Until Application.OpenForms.OfType(Of ToastNotification).Count() > Avvisi OrElse File.Exists(Registro) OrElse Date.Now > Limite
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            Assert.False(File.Exists(Registro))
            Assert.Equal(var_lingua_errore, Application.OpenForms.OfType(Of ToastNotification).Last().Label2.Text)
        Finally
            File.Move(Path.Combine(Servite, "112"), Path.Combine(Servite, "download/112"))
        End Try
    End Sub
End Class
