Imports System.Threading
Imports ICSharpCode.SharpZipLib.Zip
Imports SysaRio
Imports SysaRio.My

''' <summary>
''' Backup and restore started with the main window's Start button, the program's own dialogs
''' answered as a user would.
''' </summary>
<Collection("Programma")>
Public Class BackupRestoreTests
    ''' <summary>
    ''' Runs whole backup and restore jobs through the main form, the way a user would. Avvia picks
    ''' the program and the direction, presses Start and answers each modal window the job opens
    ''' from a UI timer. Scegli, Salva and Apri build the answers that type an archive path into the
    ''' program's save or open dialog. Message box texts collect in Messaggi, which each test clears
    ''' before the step it checks. Principale is the form's default instance, so a value a test sets
    ''' on it stays in place for that test's next Avvia call. Chrome is the Chrome profile folder
    ''' under Casa.
    ''' </summary>
    Private ReadOnly Chrome As String = Path.Combine(Casa, ".local/share/Google/Chrome/User Data")
    Private ReadOnly Messaggi As New List(Of String)

    Private ReadOnly Property Principale As Backup_Restore
        Get
            Return MyProject.Forms.Backup_Restore
        End Get
    End Property

    ''' <summary>
    ''' Presses Start for the program, answering the modal windows it opens in turn: each answer
    ''' gets the window and answers it (a dialog is filled in); windows left over, such as message
    ''' boxes, whose text is kept, are closed with OK. Returns once the interface is back.
    ''' </summary>
    Private Sub Avvia(Programma As String, Backup As Boolean, ParamArray Risposte As Action(Of Form)())
        ' Code that the job posts to the current synchronization context then runs on this thread,
        ' which the DoEvents loop below keeps pumping.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Principale.Show()
        Principale.combo_software.SelectedItem = Programma
        Principale.radio_backup.Checked = Backup
        Principale.radio_ripristino.Checked = Not Backup
        ' Answers are used in the order the windows appear; once they run out, every further
        ' window is closed with OK.
        Dim Coda As New Queue(Of Action(Of Form))(Risposte)
        Dim Viste As New List(Of Form)
        ' A Windows Forms timer ticks on the UI thread even while a modal dialog runs its own
        ' message loop, which is how the handler reaches windows opened from inside PerformClick.
        Dim Orologio As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Orologio.Tick,
            Sub()
                ' At most one new modal window is handled per tick; Viste holds those already
                ' handled, so a window that is still closing is not answered twice.
                Dim Finestra = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso Not Viste.Contains(f))
                If Finestra Is Nothing Then Return
                Viste.Add(Finestra)
                ' Only a form with a private msgbox_text field has its text kept; for any other
                ' window GetField returns Nothing and nothing is recorded.
                Dim Testo = Finestra.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If Testo IsNot Nothing Then Messaggi.Add(Testo.GetValue(Finestra).ToString())
                If Coda.Count > 0 Then Coda.Dequeue()(Finestra) Else Finestra.DialogResult = DialogResult.OK
            End Sub
        Orologio.Start()
        ' If the job opens a modal window, PerformClick returns only after the timer has closed
        ' it.
        Principale.btn_avvia.PerformClick()
        ' The loop waits until Start is enabled again and gives up after 60 seconds, so a hung job
        ' fails the assertion below instead of blocking the run.
        Dim Limite As DateTime = DateTime.Now.AddSeconds(60)
        Do Until Principale.btn_avvia.Enabled OrElse DateTime.Now > Limite
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        ' Disposing stops the timer, so it cannot answer windows opened by later steps of the
        ' test.
        Orologio.Dispose()
        Assert.True(Principale.btn_avvia.Enabled)
    End Sub

    ''' <summary>Types the archive's path into the file dialog and presses its Save/Open button.</summary>
    Private Function Scegli(Dialogo As FileDialog, Archivio As String) As Action(Of Form)
        ' The fields are read from the FileDialog object itself through reflection on the
        ' FileDialog type; if no private field has that name, GetField returns Nothing and the
        ' call throws.
        Return Sub(f)
                   Dim Campo = Function(Nome As String) CType(GetType(FileDialog).GetField(Nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialogo), Control)
                   Campo("fileNameComboBox").Text = Archivio
                   CType(Campo("openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Answer for a backup: the path goes into the form's SaveFileDialog1.
    ''' </summary>
    Private Function Salva(Archivio As String) As Action(Of Form)
        Return Scegli(Principale.SaveFileDialog1, Archivio)
    End Function

    ''' <summary>
    ''' Answer for a restore: the path goes into carica_backup.
    ''' </summary>
    Private Function Apri(Archivio As String) As Action(Of Form)
        Return Scegli(Principale.carica_backup, Archivio)
    End Function

    <Fact>
    Public Sub ChromeProfileIsBackedUpAndRestored()
        CreaFile(".local/share/Google/Chrome/User Data/Default/Preferences", "preferenze")
        Dim Archivio As String = Path.Combine(Casa, "Chrome.backup")
        ' Suggerito reads FileName while the dialog is open and before the path is typed, so it
        ' holds the name the program proposed.
        Dim Suggerito As String = Nothing
        Avvia("Google Chrome", True, Sub(f)
                                         Suggerito = Principale.SaveFileDialog1.FileName
                                         Salva(Archivio)(f)
                                     End Sub)
        Assert.Equal("Google Chrome", Suggerito)
        ' The comment names the program, and entries are relative to User Data, so
        ' Default/Preferences is found without the profile's parent path.
        Using Zip As New ZipFile(Archivio)
            Assert.Equal("Google Chrome", Zip.ZipFileComment)
            Assert.NotNull(Zip.GetEntry("Default/Preferences"))
        End Using

        ' Deleting all of User Data makes the restore recreate the folders as well as the file.
        Directory.Delete(Chrome, True)
        Avvia("Google Chrome", False, Apri(Archivio))
        Assert.Equal("preferenze", File.ReadAllText(Path.Combine(Chrome, "Default/Preferences")))
    End Sub

    ''' <summary>
    ''' The password goes with the archive; restoring without it is an error and writes nothing.
    ''' </summary>
    <Fact>
    Public Sub PasswordArchiveOpensOnlyWithIt()
        CreaFile(".local/share/Google/Chrome/User Data/Local State", "stato")
        Dim Archivio As String = Path.Combine(Casa, "Chrome protetto.backup")
        ' The form is shown before its controls are set, so the values are in place when Avvia
        ' presses Start.
        Principale.Show()
        Principale.SwitchPasswordProtected.Checked = True
        Principale.txt_ArchivePassword.Text = "abc"
        Avvia("Google Chrome", True, Salva(Archivio))
        Using Zip As New ZipFile(Archivio)
            ' IsCrypted is read from the entry header, so it can be checked without giving the
            ' password.
            Assert.True(Zip.GetEntry("Local State").IsCrypted)
        End Using

        Directory.Delete(Chrome, True)
        ' This restore runs without setting the switch or the password again, and it must end with
        ' exactly one message and no file written.
        Messaggi.Clear()
        Avvia("Google Chrome", False, Apri(Archivio))
        Assert.Single(Messaggi)
        Assert.False(File.Exists(Path.Combine(Chrome, "Local State")))

        ' The switch and the password are set again before the restore that must succeed.
        Principale.SwitchPasswordProtected.Checked = True
        Principale.txt_ArchivePassword.Text = "abc"
        Avvia("Google Chrome", False, Apri(Archivio))
        Assert.Equal("stato", File.ReadAllText(Path.Combine(Chrome, "Local State")))
    End Sub

    <Fact>
    Public Sub ArchiveOfAnotherProgramIsRefused()
        CreaFile(".local/share/Google/Chrome/User Data/Default/Bookmarks", "segnalibri")
        Dim Archivio As String = Path.Combine(Casa, "Chrome per Vivaldi.backup")
        Avvia("Google Chrome", True, Salva(Archivio))
        Messaggi.Clear()
        Avvia("Vivaldi", False, Apri(Archivio))
        ' Comparing against the whole list also checks that no other message box appeared; the
        ' chosen program fills the first placeholder and the archive's program fills the second.
        Assert.Equal({String.Format(lang_selector.varLingua_SoftwareErrato, "Vivaldi", "Google Chrome")}, Messaggi)
        ' Guards against a format string without placeholders, where the equality above would
        ' still hold.
        Assert.True(Messaggi(0).Contains("Vivaldi") AndAlso Messaggi(0).Contains("Google Chrome"))
        ' The file must be absent from Vivaldi's folder, so the refused restore wrote nothing.
        Assert.False(File.Exists(Path.Combine(varModuli.VivaldiFolder, "Default/Bookmarks")))
    End Sub

    ''' <summary>
    ''' While a process named as the program's runs nothing is asked; Cancel in the dialog brings
    ''' the interface back.
    ''' </summary>
    <Fact>
    Public Sub RunningProgramOrCancelStopsTheJob()
        ' A copy of sleep named chrome gives, for 30 seconds, a running process whose name matches
        ' the program.
        Dim Finto As String = Path.Combine(Casa, "chrome")
        File.Copy("/bin/sleep", Finto, True)
        Messaggi.Clear()
        Using Programma As Process = Process.Start(Finto, "30")
            ' No answers are given, so every window is closed with OK, and only the
            ' running-program message is expected.
            Avvia("Google Chrome", True)
            ' The process is killed inside the Using, so the Cancel step below runs with no such
            ' process.
            Programma.Kill()
            Programma.WaitForExit()
        End Using
        Assert.Equal({lang_selector.var_lingua_errore3 & " Google Chrome " & lang_selector.var_lingua_errore4}, Messaggi)

        Messaggi.Clear()
        ' Cancel on the first window the job opens must end the job without any message box.
        Avvia("Google Chrome", True, Sub(f) f.DialogResult = DialogResult.Cancel)
        Assert.Empty(Messaggi)
    End Sub

    ''' <summary>
    ''' Thunderbird and Betterbird go through 7za; each backs up and restores its own folder and
    ''' the log window shows the system header and the archiver's lines.
    ''' </summary>
    <Theory>
    <InlineData("Mozilla Thunderbird", "Thunderbird")>
    <InlineData("Betterbird", "Betterbird")>
    Public Sub ThunderbirdProfileGoesThrough7za(Programma As String, Cartella As String)
        ' The program name is written into prefs.js, so the restore check can tell which program's
        ' file came back.
        CreaFile(".config/" & Cartella & "/profilo/prefs.js", Programma)
        Dim Archivio As String = Path.Combine(Casa, Cartella & ".backup")
        Principale.Show()
        ' With log_screen on, the job writes into the Log form's text_log, which the assertions
        ' read.
        MySettings.Default.log_screen = True
        Avvia(Programma, True, Salva(Archivio))
        Assert.Contains(var.conSoftwareName & " " & var.var_versione_corrente, MyProject.Forms.Log.text_log.Text)
        Assert.Contains("profilo/prefs.js", MyProject.Forms.Log.text_log.Text)
        Assert.Contains("Everything is Ok", MyProject.Forms.Log.text_log.Text)

        Directory.Delete(Path.Combine(Casa, ".config", Cartella), True)
        Avvia(Programma, False, Apri(Archivio))
        Assert.Equal(Programma, File.ReadAllText(Path.Combine(Casa, ".config", Cartella, "profilo/prefs.js")))
        ' The restore's log lists each extracted file after a leading dash.
        Assert.Contains("- profilo/prefs.js", MyProject.Forms.Log.text_log.Text)
        MySettings.Default.log_screen = False
    End Sub

    ''' <summary>
    ''' An archiver that ends with an error, or cannot start at all, is told to the user instead of
    ''' the completion popup, and the interface comes back.
    ''' </summary>
    <Fact>
    Public Sub ThunderbirdArchiverFailureIsToldAndTheInterfaceComesBack()
        CreaFile(".config/Thunderbird/fallito/prefs.js", "prefs")
        Dim Archivio As String = Path.Combine(Casa, "Thunderbird protetto.backup")
        Principale.Show()
        Principale.SwitchPasswordProtected.Checked = True
        Principale.txt_ArchivePassword.Text = "abc"
        ' A backup with password abc and a restore with zzz must give exactly one message: errore6
        ' followed by the archive path.
        Avvia("Mozilla Thunderbird", True, Salva(Archivio))
        Principale.SwitchPasswordProtected.Checked = True
        Principale.txt_ArchivePassword.Text = "zzz"
        Messaggi.Clear()
        Avvia("Mozilla Thunderbird", False, Apri(Archivio))
        Assert.Equal({lang_selector.var_lingua_errore6 & " " & Archivio}, Messaggi)

        ' Renaming 7za.exe leaves the archiver unable to start; Finally puts it back so later
        ' tests still find it.
        Dim Archiviatore As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "7zip", "7za.exe")
        File.Move(Archiviatore, Archiviatore & ".via")
        Try
            Messaggi.Clear()
            Avvia("Mozilla Thunderbird", True, Salva(Path.Combine(Casa, "Thunderbird senza 7za.backup")))
            ' Two files named as part one and part two are made side by side, and the first is
            ' opened; the backup and this restore must give one message each, two in all.
            Dim Parte1 As String = CreaFile("tb_part1.backup")
            CreaFile("tb_part2.backup")
            Avvia("Mozilla Thunderbird", False, Apri(Parte1))
            Assert.Equal(2, Messaggi.Count)
        Finally
            File.Move(Archiviatore & ".via", Archiviatore)
        End Try
    End Sub
    ''' <summary>A personal module backs up and restores its folder through CercaModulo.</summary>
    <Fact>
    Public Sub PersonalModuleIsBackedUpAndRestored()
        Principale.Show()
        ' GetDirectoryName of the note file gives the MyNotes folder, which the module points to
        ' and which the restore must rebuild.
        Dim Cartella As String = Path.GetDirectoryName(CreaFile(".local/share/MyNotes/note.txt", "appunti"))
        ' The module is an INI file in ZalvaraModFolder whose Module Info section gives the
        ' program name, a file name and the folder in the form PercorsoGenerico returns.
        Dim Modulo As String = var.ZalvaraModFolder & "MyNotes.mdl"
        Dim Ini As New fileINI.OperazioniFileINI
        Ini.IniWrite(Modulo, "Module Info", "Software", "MyNotes")
        Ini.IniWrite(Modulo, "Module Info", "Filename", "mynotes")
        Ini.IniWrite(Modulo, "Module Info", "Folder", Modulo_AggiungiSoftware.PercorsoGenerico(Cartella))
        ' Reloading the modules adds MyNotes to the program list, so Avvia can select it.
        Modulo_AggiungiSoftware.CaricaModuli()
        Try
            Dim Archivio As String = Path.Combine(Casa, "MyNotes.backup")
            Avvia("MyNotes", True, Salva(Archivio))
            Directory.Delete(Cartella, True)
            Avvia("MyNotes", False, Apri(Archivio))
            Assert.Equal("appunti", File.ReadAllText(Path.Combine(Cartella, "note.txt")))
        Finally
            ' Removing the module file and the combo entry restores the list that the other tests
            ' of the collection see on the shared form.
            File.Delete(Modulo)
            Principale.combo_software.Items.Remove("MyNotes")
        End Try
    End Sub
End Class
