Imports SysaRio
Imports SysaRio.My

''' <summary>
''' Settings window and personal modules: module files through fileINI and the kernel32
''' stand-in, placeholder paths, Save and Cancel of the settings window.
''' </summary>
<Collection("Programma")>
Public Class SettingsModulesTests
    Private ReadOnly Ini As New fileINI.OperazioniFileINI

    <Fact>
    Public Sub ModuloPersonaleScrittoERilettoConFileINI()
        MyProject.Forms.Backup_Restore.Show()
        ' The name is appended straight onto the folder, so var.ZalvaraModFolder has to end with a
        ' separator.
        Dim Modulo As String = var.ZalvaraModFolder & "Appunti.mdl"
        Try
            ' IniWrite returns True on success.
            Assert.True(Ini.IniWrite(Modulo, "Module Info", "Software", "Appunti"))
            ' The folder is stored in placeholder form, so it reads back as %APPLOCAL%/Appunti
            ' rather than a full HOME path.
            Ini.IniWrite(Modulo, "Module Info", "Folder", Modulo_AggiungiSoftware.PercorsoGenerico(Path.Combine(Casa, ".local/share/Appunti")))
            Ini.IniWrite(Modulo, "Author Info", "Author", "Io")

            Assert.Equal("Appunti", Ini.IniRead(Modulo, "Module Info", "Software"))
            Assert.Equal("%APPLOCAL%/Appunti", Ini.IniRead(Modulo, "Module Info", "Folder"))
            Assert.Equal("Io", Ini.IniRead(Modulo, "Author Info", "Author"))
            ' A missing key returns the default passed as the fourth argument.
            Assert.Equal("nessuno", Ini.IniRead(Modulo, "Module Info", "Filename", "nessuno"))
            ' With the last argument True, reading a missing file throws. Assert.Throws needs the
            ' exact type Exception, not a derived one.
            Assert.Throws(Of Exception)(Function() Ini.IniRead(Modulo & ".manca", "Module Info", "Software", "", True))

            ' The settings window lists the module by its name alone, checked because it is a .mdl.
            Dim Finestra As Impostazioni = MyProject.Forms.Impostazioni
            ' Refreshes the list directly, without showing the window.
            Finestra.AttivazioneModuliPersonali()
            Assert.Equal(New Object() {"Appunti"}, Finestra.chklstModuliPersonali.CheckedItems.Cast(Of Object).ToArray())
        Finally
            ' Deletes the module even on failure, so later tests in the collection do not list it.
            File.Delete(Modulo)
        End Try
    End Sub

    <Theory>
    <InlineData(".config/App", "%APPROAMING%/App")>
    <InlineData(".local/share/App", "%APPLOCAL%/App")>
    <InlineData("Notes", "%DOCUMENTS%/Notes")>
    Public Sub PercorsoGenericoEPercorsoCompletoSiInvertono(ByVal Relativo As String, ByVal Generico As String)
        ' Each case is a round trip. For example, Casa/.local/share/App becomes %APPLOCAL%/App and
        ' back. The Notes case shows %DOCUMENTS% maps to Casa itself, while the deeper folders
        ' keep their own placeholders.
        Dim Pieno As String = Path.Combine(Casa, Relativo)
        Assert.Equal(Generico, Modulo_AggiungiSoftware.PercorsoGenerico(Pieno))
        Assert.Equal(Pieno, Modulo_AggiungiSoftware.PercorsoCompleto(Generico))
    End Sub

    <Fact>
    Public Sub PercorsoFuoriDaiFolderNotiRestaUguale()
        ' A path under none of the known folders passes through unchanged both ways.
        Assert.Equal("/opt/Altro", Modulo_AggiungiSoftware.PercorsoGenerico("/opt/Altro"))
        Assert.Equal("/opt/Altro", Modulo_AggiungiSoftware.PercorsoCompleto("/opt/Altro"))
    End Sub

    <Fact>
    Public Sub SalvaMemorizzaLeImpostazioniERicaricaLaCombo()
        Dim Principale As Backup_Restore = MyProject.Forms.Backup_Restore
        Principale.Show()
        ' Diario starts enabled as .mdl and Agenda disabled as .md_. Saving is expected to swap
        ' both extensions, as checked further down.
        Dim Diario As String = var.ZalvaraModFolder & "Diario"
        Dim Agenda As String = var.ZalvaraModFolder & "Agenda"
        Ini.IniWrite(Diario & ".mdl", "Module Info", "Software", "Diario")
        Ini.IniWrite(Agenda & ".md_", "Module Info", "Software", "Agenda")
        Try
            Dim Finestra As Impostazioni = MyProject.Forms.Impostazioni
            Finestra.Show()
            ' The built-in entry is checked at the start, which the cleanup below restores for
            ' later tests.
            Assert.True(Finestra.chklstModuliIntegrati.GetItemChecked(Finestra.CodiceGoogleChrome))
            Finestra.chklstModuliIntegrati.SetItemChecked(Finestra.CodiceGoogleChrome, False)
            Finestra.chklstModuliPersonali.SetItemChecked(Finestra.chklstModuliPersonali.Items.IndexOf("Diario"), False)
            Finestra.chklstModuliPersonali.SetItemChecked(Finestra.chklstModuliPersonali.Items.IndexOf("Agenda"), True)
            Finestra.chkFilenameDate.Checked = True
            ' The saved values are not the indexes: date format index 4 is stored as 5, and
            ' compression index 2 is stored as 9.
            Finestra.cmbDateFilename.SelectedIndex = 4
            Finestra.cmb_CompressionLevel.SelectedIndex = 2
            Finestra.btnSalva.PerformClick()

            Assert.False(MySettings.Default.GoogleChrome)
            Assert.Equal(5, MySettings.Default.DateFormat)
            Assert.Equal(9, MySettings.Default.CompressionLevel)
            Assert.True(File.Exists(Diario & ".md_"))
            Assert.True(File.Exists(Agenda & ".mdl"))
            ' Saving reloads the main window's combo: the unchecked entries are gone and the newly
            ' checked module is added.
            Dim Voci = Principale.combo_software.Items.Cast(Of Object).Select(Function(i) i.ToString())
            Assert.DoesNotContain("Google Chrome", Voci)
            Assert.DoesNotContain("Diario", Voci)
            Assert.Contains("Agenda", Voci)
            Assert.Contains("Mozilla Firefox", Voci)
        Finally
            ' Restores the settings, the module files and the combo, reloading built-in modules
            ' and then personal ones, so later tests start from defaults.
            MySettings.Default.GoogleChrome = True
            MySettings.Default.AppendDate = False
            MySettings.Default.DateFormat = 0
            MySettings.Default.CompressionLevel = 3
            For Each Modulo In {Diario & ".mdl", Diario & ".md_", Agenda & ".mdl", Agenda & ".md_"}
                File.Delete(Modulo)
            Next
            Principale.combo_software.Items.Clear()
            operazioni.CaricaModuliPredefiniti()
            Modulo_AggiungiSoftware.CaricaModuli()
            Principale.combo_software.SelectedIndex = 0
        End Try
    End Sub

    ''' <summary>With portable.txt beside the program, a new module goes to its Modules folder and is listed from there.</summary>
    <Fact>
    Public Sub ConPortableIlModuloStaAccantoAlProgramma()
        MyProject.Forms.Backup_Restore.Show()
        ' A portable.txt beside the test binary makes new modules go to
        ' var.ZalvaraPortableModFolder.
        Dim Marcatore As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "portable.txt")
        Dim Modulo As String = var.ZalvaraPortableModFolder & "Portatile.mdl"
        File.WriteAllText(Marcatore, "")
        Directory.CreateDirectory(var.ZalvaraPortableModFolder)
        ' Creating a module opens modal dialogs, and PerformClick blocks until they close. The
        ' timer ticks inside their message loop and sets DialogResult on each modal form, which
        ' closes it.
        Dim Chiudi As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Chiudi.Tick, Sub()
                                    For Each Finestra In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                        Finestra.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        Try
            Dim Nuovo As Aggiungi_Software = MyProject.Forms.Aggiungi_Software
            Nuovo.Show()
            Nuovo.txt_nome_software.Text = "Portatile"
            Nuovo.txt_nome_file.Text = "portatile"
            Nuovo.txt_cartella.Text = Path.Combine(Casa, "Portatile")
            ' Started right before the click, so it is running while the modal loop is open.
            Chiudi.Start()
            Nuovo.btn_crea_modulo.PerformClick()
            Assert.True(File.Exists(Modulo))
            ' The settings window's list is expected to include the module read from the portable
            ' folder.
            Assert.Contains("Portatile", MyProject.Forms.Impostazioni.chklstModuliPersonali.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        Finally
            Chiudi.Dispose()
            File.Delete(Marcatore)
            File.Delete(Modulo)
            ' Also deletes the copy in the normal folder, in case the module was written there.
            File.Delete(var.ZalvaraModFolder & "Portatile.mdl")
        End Try
    End Sub

    <Fact>
    Public Sub AnnullaScartaLeModifiche()
        Dim Finestra As Impostazioni = MyProject.Forms.Impostazioni
        Finestra.Show()
        Finestra.chklstModuliIntegrati.SetItemChecked(Finestra.CodiceGoogleChrome, False)
        ' The setting is read after the checkbox changes, so the equality below shows that neither
        ' the edit nor Annulla wrote it.
        Finestra.chk_ShowLog.Checked = Not MySettings.Default.log_screen
        Dim Registro As Boolean = MySettings.Default.log_screen
        Finestra.btnAnnulla.PerformClick()
        ' Holds only because the save test restores this setting in its cleanup.
        Assert.True(MySettings.Default.GoogleChrome)
        Assert.Equal(Registro, MySettings.Default.log_screen)
    End Sub

    <Fact>
    Public Sub BackupAutomaticoApreConLaCartellaDisattivata()
        Dim Finestra As BackupAutomatico = MyProject.Forms.BackupAutomatico
        Finestra.Show()
        ' The backup folder group is expected to start disabled when the window opens.
        Assert.False(Finestra.grpCartellaBackup.Enabled)
        Finestra.Close()
    End Sub
End Class
