''' <summary>
''' Main window of the program. On load it carries settings forward, applies the language, fills the
''' software combo from the built-in and saved modules and selects an entry, and that selection
''' fills the icon, homepage link, version, profile folder and size labels. The start button, or
''' Enter in the password box, checks the selection and the password option, stores the password in
''' var_passwordArchivio, hides the controls and passes the chosen entry to Intro7Zip,
''' Intro7Zip_Thunderbird or CercaModulo. The password box slides open and shut through
''' PasswordTargetWidth and AnimationTimerPassword. Menu items open the other windows and web pages.
''' </summary>
Public Class Backup_Restore

    ''' <summary>
    ''' Width in pixels the password box is moving toward. ControlloPasswordChecker sets it to
    ''' PasswordMaxWidth when the switch turns on and to 0 when it turns off.
    ''' AnimationTimerPassword_Tick reads it on every tick and stops the timer once
    ''' txt_ArchivePassword.Width equals it.
    ''' </summary>
    Dim PasswordTargetWidth As Integer = 0
    ''' <summary>
    ''' Fully open width of the password box. It is not a multiple of the 10-pixel step, so opening
    ''' from 0 takes 20 ticks: 19 ticks reach 190, and the 20th gives 200, which the tick handler
    ''' clamps back to 198.
    ''' </summary>
    Const PasswordMaxWidth As Integer = 198

    ''' <summary>
    ''' Order matters here. Settings are upgraded before anything below reads My.Settings, and the
    ''' language is chosen before the combo is filled. The combo must be filled and sorted before an
    ''' index is selected, because setting SelectedIndex raises combo_software_SelectedIndexChanged,
    ''' which fills the info labels from the selected text. The tooltip and the update check come
    ''' last, once the panel holds the selected entry.
    ''' </summary>
    Private Sub Backup_Restore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'al caricamento della finestra principale inseriamo anche il numero di versione corrente
        Me.Text = Me.Text & " " & var_versione_corrente

        '------------------------------------------------------------------------------------
        call UpgradeMySettings()
        CaricaDatiTemporanei()

        '------------------------------------------------------------------------------------

        'selezioniamo la lingua predefinita
        seleziona_lingua()
        'cambio della lingua immediato al caricamento
        cambio_lingua_immediato()

        'carichiamo i moduli salvati internamente
        operazioni.CaricaModuliPredefiniti() 'prima i default (per eliminare il bug del RollBack)
        ' Runs after the defaults. An entry whose text matches none of the named branches in
        ' btn_avvia_Click is handed to CercaModulo there, and an entry without its own Case in
        ' combo_software_SelectedIndexChanged gets the Case Else display.
        Modulo_AggiungiSoftware.CaricaModuli()

        'settiamo l'ordine alfabetico della combo
        combo_software.Sorted = True
        'selezioniamo l'elemento predefinito
        If My.Settings.RememberLastSoftware = True Then
            'settings indicate by the user
            If My.Settings.LastSoftware <> "" Then
                ' The saved name is searched for among the sorted items, so the stored text picks
                ' the entry rather than a stored index, and the choice survives sorting and
                ' changes to the list. If the name is no longer present, the loop selects nothing
                ' and the index stays as it was. With duplicate texts the last match wins, because
                ' the loop does not exit early.
                Dim i As Integer
                For i = 0 To combo_software.Items.Count - 1 Step 1
                    If combo_software.Items(i).ToString = My.Settings.LastSoftware Then
                        ' Setting SelectedIndex to a different value raises SelectedIndexChanged,
                        ' and that event is what fills the info panel at start-up.
                        combo_software.SelectedIndex = i
                    End If
                Next i
            Else        'nel caso fosse stato il primo avvio bisogna cmq settare l'indice predefinito
                ' First start: no name has been saved yet, so the first item of the sorted list is
                ' chosen. Index 0 requires the combo to hold at least one item at this point.
                combo_software.SelectedIndex = 0
            End If
        Else            'settings default to startup > setting the index
            ' Remembering is off, so the first sorted item is shown at every start, whatever
            ' LastSoftware holds.
            combo_software.SelectedIndex = 0
        End If


        ' Making the label a child of the picture box lets Color.Transparent show the picture box
        ' behind the text. The location (5, 8) is then measured from the picture box's top-left
        ' corner, not the form's.
        lblSelezionaSoftware.Parent = pbox_SelezionaSoftware
        lblSelezionaSoftware.BackColor = Color.Transparent
        lblSelezionaSoftware.ForeColor = Color.Gainsboro
        lblSelezionaSoftware.Location = New Point(5, 8)

        'label tooltip control
        controllo_tooltip.SetToolTip(lblProfileFolder, lblProfileFolder.Tag)

        'check if there are software updates
        If My.Settings.check_updates_on_launch= True Then
            ' Runs only when check_updates_on_launch is True, and after the combo and the info
            ' panel have already been filled by the selection above.
            updates.CheckSoftwareUpdates()
        End If
    End Sub

    ''' <summary>
    ''' End stops the program at once, without raising the closing events of this or any other open
    ''' form.
    ''' </summary>
    Private Sub EsciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menu_esci.Click
        End
    End Sub

    Private Sub LinguaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menu_lingua.Click
        ' ShowDialog blocks this window until the language window is closed. The info,
        ' BackupAutomatico, Impostazioni, Migrazione and Ottimizza items follow the same modal
        ' pattern.
        Lingua.ShowDialog()
    End Sub

    Private Sub SitoWebToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menu_sitoweb.Click
        ' Process.Start with a web address hands it to the system's default handler for that
        ' address.
        Process.Start("https://www.zalvara.example/sysario/")
    End Sub

    Private Sub InfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menu_info.Click
        info.ShowDialog()
    End Sub

    Private Sub AggiungiSoftwareToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Aggiungi_Software.ShowDialog()
    End Sub

    Private Sub menuBackupAutomatico_Click(sender As Object, e As EventArgs) Handles menuBackupAutomatico.Click
        BackupAutomatico.ShowDialog()
    End Sub

    Private Sub menu_Impostazioni_Click(sender As Object, e As EventArgs) Handles menu_Impostazioni.Click
        Impostazioni.ShowDialog()
    End Sub

    ''' <summary>
    ''' One-time settings migration. When MustUpgrade is True, the values kept for the previous
    ''' version of the application are brought into the current settings, then the flag is cleared
    ''' and saved so that later starts skip the copy. Load calls this before it reads any other
    ''' setting.
    ''' </summary>
    Public Sub UpgradeMySettings()
        If My.Settings.MustUpgrade = True Then
            ' Upgrade runs before the flag is cleared. If it throws, MustUpgrade stays True and
            ' the copy is attempted again at the next start.
            My.Settings.Upgrade()
            My.Settings.MustUpgrade = False
            ' Saved at once, so the cleared flag is stored from this point on instead of depending
            ' on a later save.
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Returns the size in pixels that the control's current text takes up in its font. It measures
    ''' on a Graphics created from the control, and the Using block disposes that Graphics as soon
    ''' as the size has been read.
    ''' </summary>
    Private Shared Function MeasureControlText(ByVal Control As Control) As SizeF
        Using G As Graphics = Control.CreateGraphics
            Return G.MeasureString(Control.Text, Control.Font)
        End Using
    End Function

    ''' <summary>
    ''' Owner-draws the backup radio button. The whole surface is cleared to Gainsboro, then the
    ''' checked or unchecked 20×20 image is drawn at x = -1 and the text at x = 20, just right of
    ''' the image. The two branches differ only in the image, chosen by Checked at the moment of
    ''' painting.
    ''' </summary>
    Private Sub radio_backup_Paint(sender As Object, e As PaintEventArgs) Handles radio_backup.Paint
        Dim Point As PointF
        Point.X = 20
        Point.Y = 0

        If radio_backup.Checked = True Then
            ' Clearing first wipes what was drawn before, so only the custom image and text stay
            ' visible on the control.
            e.Graphics.Clear(Color.Gainsboro)
            e.Graphics.DrawImage(My.Resources.radiobutton_checked, -1, 0, 20, 20)
            ' The text starts at x = 20, right after the 20-pixel-wide image, and at y = 0, the
            ' top edge of the control.
            e.Graphics.DrawString(radio_backup.Text, radio_backup.Font, Brushes.Black, Point)
        Else
            e.Graphics.Clear(Color.Gainsboro)
            e.Graphics.DrawImage(My.Resources.radiobutton_unchecked, -1, 0, 20, 20)
            e.Graphics.DrawString(radio_backup.Text, radio_backup.Font, Brushes.Black, Point)
        End If
    End Sub

    ''' <summary>
    ''' Same drawing as radio_backup_Paint for the restore button. The text is taken from
    ''' radio_ripristino and the font from radio_backup.
    ''' </summary>
    Private Sub radio_ripristino_Paint(sender As Object, e As PaintEventArgs) Handles radio_ripristino.Paint
        Dim Point As PointF
        Point.X = 20
        Point.Y = 0

        If radio_ripristino.Checked = True Then
            e.Graphics.Clear(Color.Gainsboro)
            e.Graphics.DrawImage(My.Resources.radiobutton_checked, -1, 0, 20, 20)
            e.Graphics.DrawString(radio_ripristino.Text, radio_backup.Font, Brushes.Black, Point)
        Else
            e.Graphics.Clear(Color.Gainsboro)
            e.Graphics.DrawImage(My.Resources.radiobutton_unchecked, -1, 0, 20, 20)
            e.Graphics.DrawString(radio_ripristino.Text, radio_backup.Font, Brushes.Black, Point)
        End If
    End Sub

    Private Property Testo_oggetto As Object

    ''' <summary>
    ''' Only sets the target width and starts the timer; the resizing itself happens over the
    ''' following ticks. Opening makes the box visible before it grows. Closing leaves it visible
    ''' and lets it shrink to width 0.
    ''' </summary>
    Private Sub ControlloPasswordChecker()
        If SwitchPasswordProtected.Checked Then

            PasswordTargetWidth = PasswordMaxWidth
            txt_ArchivePassword.Visible = True
        Else

            PasswordTargetWidth = 0
        End If

        ' Calling Start on a timer that is already running leaves it running. If the switch is
        ' toggled mid-animation, the next tick simply moves the width toward the new target.
        AnimationTimerPassword.Start()

    End Sub

    ''' <summary>
    ''' Moves the box 10 pixels per tick toward PasswordTargetWidth. The last step is clamped so the
    ''' width ends exactly on the target, and then the timer is stopped.
    ''' </summary>
    Private Sub AnimationTimerPassword_Tick(ByVal sender As Object,
                                    ByVal e As EventArgs) Handles AnimationTimerPassword.Tick
        ' The step does not divide 198 evenly, so each direction ends with an overshoot that the
        ' clamps below correct.
        Dim Step_size As Integer = 10

        If txt_ArchivePassword.Width < PasswordTargetWidth Then

            txt_ArchivePassword.Width += Step_size
            ' Overshoot check: when opening, the last step reaches 200, so the width is set back
            ' to 198 before the timer stops.
            If txt_ArchivePassword.Width >= PasswordTargetWidth Then

                txt_ArchivePassword.Width = PasswordTargetWidth
                Me.AnimationTimerPassword.Stop()
            End If
        ElseIf txt_ArchivePassword.Width > PasswordTargetWidth Then

            ' Closing from 198: after 19 ticks the width is 8, and the 20th step takes it to or
            ' below 0.
            txt_ArchivePassword.Width -= Step_size
            ' Mirror of the opening case: the width is forced to the target, 0 when closing, and
            ' the timer stops.
            If txt_ArchivePassword.Width <= PasswordTargetWidth Then

                txt_ArchivePassword.Width = PasswordTargetWidth
                Me.AnimationTimerPassword.Stop()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Puts the window into its busy state before a job. The operation choice, the password switch
    ''' and the password box are hidden, and the start button and combo are disabled, so no second
    ''' start or change of selection can be made. The animated ring picture is shown instead.
    ''' MostraInterfaccia reverses each of these visibility and enabled changes.
    ''' </summary>
    Private Sub NascondiInterfaccia()
        lbl_Operazione.Visible = False 'label "Operazione:"
        radio_backup.Visible = False
        radio_ripristino.Visible = False
        btn_avvia.Enabled = False

        SwitchPasswordProtected.Visible = False
        PasswordSwitchText.Visible = False
        txt_ArchivePassword.Visible = False

        ' The ring image is assigned every time the interface is hidden; MostraInterfaccia only
        ' hides the picture box and leaves the image in place.
        pbox_ProgressCircle.Visible = True                          'PictureBox animata
        pbox_ProgressCircle.Image = My.Resources.Ring_01
        combo_software.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the window to its idle state. It is public so it can be called from outside this
    ''' form, and the Catch in btn_avvia_Click also calls it. It makes the password box visible
    ''' whatever the switch says; how much of the box shows depends on the width animation, not on
    ''' this flag.
    ''' </summary>
    Public Sub MostraInterfaccia()                                  'function for 7zip class
        lbl_Operazione.Visible = True 'label "Operazione:"
        radio_backup.Visible = True
        radio_ripristino.Visible = True
        btn_avvia.Enabled = True

        SwitchPasswordProtected.Visible = True
        PasswordSwitchText.Visible = True
        txt_ArchivePassword.Visible = True

        pbox_ProgressCircle.Visible = False
        combo_software.Enabled = True
    End Sub



    ''' <summary>
    ''' Validates the input, prepares the job and starts it for the selected entry. Both checks come
    ''' first and return early, leaving the interface untouched. Only after both pass is the
    ''' password stored and the interface hidden, so in this method the controls are disabled before
    ''' any branch runs.
    ''' </summary>
    Private Sub btn_avvia_Click(sender As Object, e As EventArgs) Handles btn_avvia.Click
        ' An empty combo text means no entry is selected or typed.
        If combo_software.Text.Length < 1 Then
            MessageBox.Show(lang_selector.var_lingua_selezionasoftware, lang_selector.var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' With protection on, at least 3 characters are required: "ab" is rejected and "abc"
        ' passes. var_passwordArchivio is reset on rejection, so it does not keep a value from an
        ' earlier job.
        If SwitchPasswordProtected.Checked = True And txt_ArchivePassword.Text.Length < 3 Then
            MessageBox.Show(lang_selector.var_lingua_passwordlength, lang_selector.var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            var_passwordArchivio = Nothing
            Return
        End If

        ' Read from the box before any branch runs, and before the switch is reset at the end of
        ' this method, which clears the box.
        var_passwordArchivio = txt_ArchivePassword.Text
        ' Hidden only after both checks pass, so a rejected attempt leaves the form usable for
        ' correction.
        NascondiInterfaccia()

        ' Stored only when remembering is on. Load matches this name against the combo items to
        ' reselect the entry.
        If My.Settings.RememberLastSoftware = True Then
            My.Settings.LastSoftware = combo_software.Text
        End If

        '----------------------------------------------------------------
        'controlliamo il software selezionato (programmatically)
        '----------------------------------------------------------------
        Try
            ' Dispatch goes by the combo's display text, so each string here must equal the item
            ' text exactly; an item renamed without its branch falls through to CercaModulo. The
            ' third argument is the folder to work on. Some branches build it here from the
            ' roaming (ApplicationData) or local (LocalApplicationData) profile root, others take
            ' it from varModuli. These paths are separate from the ones
            ' combo_software_SelectedIndexChanged shows, so changing one does not change the
            ' other.
            If combo_software.Text = "Mozilla Firefox" Then
                Intro7Zip("Mozilla Firefox", "firefox", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Mozilla\Firefox")
            ElseIf combo_software.Text = "Mozilla SeaMonkey" Then
                Intro7Zip("Mozilla SeaMonkey", "seamonkey", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Mozilla\SeaMonkey")
            ElseIf combo_software.Text = "PaleMoon" Then
                Intro7Zip("PaleMoon", "palemoon", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Moonchild Productions\Pale Moon")
            ElseIf combo_software.Text = "Mozilla Thunderbird" Then
                ' Two entries go to Intro7Zip_Thunderbird, which takes a second, local folder
                ' besides the main one. Every other named entry passes a single folder to
                ' Intro7Zip.
                Intro7Zip_Thunderbird("Mozilla Thunderbird", "thunderbird", varModuli.MozillaThunderbirdFolder, varModuli.MozillaThuderbirdLocalFolder)
            ElseIf combo_software.Text = "Google Chrome" Then
                Intro7Zip("Google Chrome", "chrome", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Google\Chrome\User Data")
            ElseIf combo_software.Text = "Comodo Dragon" Then
                Intro7Zip("Comodo Dragon", "dragon", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Comodo\Dragon\User Data")
            ElseIf combo_software.Text = "FileZilla" Then
                Intro7Zip("FileZilla", "filezilla", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\FileZilla")
            ElseIf combo_software.Text = "Maxthon" Then
                Intro7Zip("Maxthon", "Maxthon", varModuli.MaxthonFolder)
            ElseIf combo_software.Text = "Opera" Then
                Intro7Zip("Opera", "opera", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Opera Software")
            ElseIf combo_software.Text = "Waterfox" Then
                Intro7Zip("Waterfox", "waterfox", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Waterfox")
            ElseIf combo_software.Text = "Midori" Then
                Intro7Zip("Midori", "midori", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\midori")
            ElseIf combo_software.Text = "Yandex" Then
                Intro7Zip("Yandex", "yandex", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Yandex\YandexBrowser\User Data")
            ElseIf combo_software.Text = "Lunascape" Then
                Intro7Zip("Lunascape", "Phoebe", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Phoebe")
            ElseIf combo_software.Text = "uTorrent" Then
                Intro7Zip("uTorrent", "utorrent", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\uTorrent")
            ElseIf combo_software.Text = "Google Chrome Canary" Then
                ' The second argument is not unique to an entry, since several branches pass the
                ' same value. The first argument is the one that matches the display text of each
                ' branch.
                Intro7Zip("Google Chrome Canary", "chrome", varModuli.GoogleChromeCanaryFolder)
            ElseIf combo_software.Text = "Epic Privacy Browser" Then
                Intro7Zip("Epic Privacy Browser", "epic", varModuli.EpicFolder)
            ElseIf combo_software.Text = "SlimJet" Then
                Intro7Zip("SlimJet", "slimjet", varModuli.SlimJetFolder)
            ElseIf combo_software.Text = "Vivaldi" Then
                Intro7Zip("Vivaldi", "vivaldi", varModuli.VivaldiFolder)
            ElseIf combo_software.Text = "SRWare Iron" Then
                Intro7Zip("SRWare Iron", "chrome", varModuli.SrWareIronFolder)
            ElseIf combo_software.Text = "Brave" Then
                Intro7Zip("Brave", "Brave", varModuli.BraveFolder)
            ElseIf combo_software.Text = "Basilisk" Then
                Intro7Zip("Basilisk", "basilisk", varModuli.BasiliskFolder)
            ElseIf combo_software.Text = "qBittorrent" Then
                Intro7Zip("qBittorrent", "qbittorrent", varModuli.qBittorentFolder)
            ElseIf combo_software.Text = "eM Client" Then
                Intro7Zip("eM Client", "ClientMail", varModuli.eMClientFolder)
            ElseIf combo_software.Text = "Coc Coc Browser" Then
                Intro7Zip("Coc Coc Browser", "browser", varModuli.CocCocBrowserFolder)
            ElseIf combo_software.Text = "CentBrowser" Then
                Intro7Zip("CentBrowser", "chrome", varModuli.CentBrowserFolder)
            ElseIf combo_software.Text = "Falkon" Then
                Intro7Zip("Falkon", "falkon", varModuli.FalkonFolder)
            ElseIf combo_software.Text = "Microsoft Edge" Then
                Intro7Zip("Microsoft Edge", "msedge", varModuli.EdgeChromiumFolder)
            ElseIf combo_software.Text = "Microsoft Edge Beta" Then
                Intro7Zip("Microsoft Edge Beta", "msedge", varModuli.EdgeChromiumBetaFolder)
            ElseIf combo_software.Text = "Tor Browser" Then
                Intro7Zip("Tor Browser", "firefox", varModuli.TorBrowserFolder)
            ElseIf combo_software.Text = "URBrowser" Then
                Intro7Zip("URBrowser", "urbrowser", varModuli.URBrowserFolder)
            ElseIf combo_software.Text = "Iridium Browser" Then
                Intro7Zip("Iridium Browser", "iridium", varModuli.IridiumBrowserFolder)
            ElseIf combo_software.Text = "CCleaner Browser" Then
                Intro7Zip("CCleaner Browser", "CCleanerBrowser", varModuli.CCleanerBrowserFolder)
            ElseIf combo_software.Text = "Capcut" Then
                Intro7Zip("Capcut", "CapCut", varModuli.CapcutFolder)
            ElseIf combo_software.Text = "LibreWolf" Then
                Intro7Zip("LibreWolf", "librewolf", varModuli.LibreWolfFolder)
            ElseIf combo_software.Text = "Naver Whale" Then
                Intro7Zip("Naver Whale", "whale", varModuli.NaverWhaleFolder)
            ElseIf combo_software.Text = "Microsoft Edge Canary" Then
                Intro7Zip("Microsoft Edge Canary", "msedge", varModuli.MicrosoftEdgeCanaryFolder)
            ElseIf combo_software.Text = "OE Classic" Then
                Intro7Zip("OE Classic", "OEClassic", varModuli.OEClassicFolder)
            ElseIf combo_software.Text = "Supermium" Then
                Intro7Zip("Supermium", "chrome", varModuli.SupermiumFolder)
            ElseIf combo_software.Text = "Mullvad Browser" Then
                Intro7Zip("Mullvad Browser", "mullvadbrowser", varModuli.MullvadBrowserFolder)
            ElseIf combo_software.Text = "Sleipnir" Then
                Intro7Zip("Sleipnir", "Sleipnir", varModuli.SleipnirFolder)
            ElseIf combo_software.Text = "Thorium" Then
                Intro7Zip("Thorium", "thorium", varModuli.ThoriumFolder)
            ElseIf combo_software.Text = "Mercury" Then
                Intro7Zip("Mercury", "mercury", varModuli.MercuryFolder)
            ElseIf combo_software.Text = "Betterbird" Then
                Intro7Zip_Thunderbird("Betterbird", "betterbird", varModuli.BetterbirdFolder, varModuli.BetterbirdLocalFolder)
            ElseIf combo_software.Text = "FloorP" Then
                Intro7Zip("FloorP", "floorp", varModuli.FloorPFolder)
            ElseIf combo_software.Text = "Ungoogled Chromium" Then
                Intro7Zip("Ungoogled Chromium", "chrome", varModuli.UngoogledFolder)
            ElseIf combo_software.Text = "Norton Private Browser" Then
                Intro7Zip("Norton Private Browser", "NortonBrowser", varModuli.NortonPrivateBrowserFolder)
            ElseIf combo_software.Text = "Catsxp" Then
                Intro7Zip("Catsxp", "catsxp", varModuli.CatsxpFolder)
            ElseIf combo_software.Text = "Avast Secure Browser" Then
                Intro7Zip("Avast Secure Browser", "AvastBrowser", varModuli.AvastSecureBrowserFolder)
            ElseIf combo_software.Text = "AVG Secure Browser" Then
                Intro7Zip("AVG Secure Browser", "AVGBrowser", varModuli.AVGSecureBrowserFolder)
            ElseIf combo_software.Text = "Avira Secure Browser" Then
                Intro7Zip("Avira Secure Browser", "AviraBrowser", varModuli.AviraSecureBrowserFolder)
            ElseIf combo_software.Text = "Zen Browser" Then
                Intro7Zip("Zen Browser", "zen", varModuli.ZenBrowserFolder)
            ElseIf combo_software.Text = "Opera GX" Then
                Intro7Zip("Opera GX", "opera", varModuli.OperaGXFolder)
            ElseIf combo_software.Text = "Ray" Then
                Intro7Zip("Ray", "ray", varModuli.RayBrowserFolder)
            ElseIf combo_software.Text = "Perplexity Comet" Then
                Intro7Zip("Perplexity Comet", "comet", varModuli.PerplexityCometFolder)
            Else
                'moduli caricati di default nella cartella moduli
                CercaModulo(combo_software.Text)
            End If
        Catch ex As Exception
            ' Any exception thrown by the dispatched call ends up here. Its message is shown and
            ' MostraInterfaccia re-enables the controls so another attempt can be made. On the
            ' normal path this method does not call MostraInterfaccia, so the controls are still
            ' hidden and the combo disabled when it returns.
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MostraInterfaccia()
        End Try

        ' This runs after every attempt that passed validation, even when the Catch above
        ' reported an error. Turning the switch off raises CheckedChanged, which clears, disables
        ' and collapses the password box, so each protected job needs the password typed again.
        ' var_passwordArchivio already holds its own reference to the text, so clearing the box
        ' does not change it. This line is not reached when validation fails, so the switch and
        ' the typed text stay in place for correction.
        SwitchPasswordProtected.Checked = False

    End Sub

    Private Sub MigrazioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MigrazioneToolStripMenuItem.Click
        Migrazione.ShowDialog()
    End Sub

    Private Sub OttimizzazioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OttimizzazioneToolStripMenuItem.Click
        Ottimizza.ShowDialog()
    End Sub

    Private Sub menu_Donate_Click(sender As Object, e As EventArgs) Handles menu_Donate.Click
        ' Opens a web page in the default handler, in the same way as menu_sitoweb.
        Process.Start("https://www.zalvara.example/donate/")
    End Sub

    Private Sub PluginScannerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menu_PluginScanner.Click
        ' Show rather than ShowDialog: the scanner window is modeless, so this window stays usable
        ' while it is open.
        PluginScanner.Show()
    End Sub

    ''' <summary>
    ''' Refreshes the info panel for the newly selected entry. The name label is filled first, the
    ''' version is looked up, and the version label is placed right after the name. The profile
    ''' label shows a loading text until a Case replaces it. Each named Case then sets the icon, the
    ''' homepage link, the profile folder and the size, and Case Else clears them.
    ''' </summary>
    Private Sub combo_software_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combo_software.SelectedIndexChanged
        lblSoftwareName.Text = combo_software.Text
        ' The version text comes from passing the result of TrovaPercorsoEseguibile for the
        ' display name to varModuli.TrovaVersioneSoftware. This runs for every entry, including
        ' those that reach Case Else below.
        lblVersion.Text = varModuli.TrovaVersioneSoftware(TrovaPercorsoEseguibile(combo_software.Text))
        ' Places the version right after the name using the name label's current size: with
        ' lblSoftwareName at Left 100 and Width 80, lblVersion goes to Left 180.
        lblVersion.Left = lblSoftwareName.Left + lblSoftwareName.Size.Width

        'cambiando software, si devono aggiornare alcune risorse necessarie
        'update homepage  ------  update picture box
        lblProfileFolder.Text = varLingua_Profile & ": loading..."
        ' Each named Case writes the folder into both Text, prefixed by varLingua_Profile for
        ' display, and Tag, which holds the bare path. Tag is what the size calculation, the
        ' tooltip and lblProfileFolder_Click use, so the two must name the same folder. This list
        ' is kept apart from the branches in btn_avvia_Click, and an entry without its own Case
        ' here gets the Case Else display even if it has a start branch there.
        Select Case combo_software.Text
            Case "uTorrent"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.utorrent
                ' The address goes into Tag and only a caption into Text;
                ' lbl_SoftwareHomePage_MouseClick opens whatever Tag holds.
                lbl_SoftwareHomePage.Tag = "https://www.utorrent.com/"
                ' varLingua_VisitSoftwareWebsite is used as a format string with the display name
                ' as its only argument.
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "uTorrent")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.uTorrentFolder
                lblProfileFolder.Tag = varModuli.uTorrentFolder
                ' CalcolaDimensioniCartellaThread receives the Tag set just above, so it measures
                ' the folder this Case displays, and its result is appended after varLingua_Size.
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Mozilla Thunderbird"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.thunderbird
                lbl_SoftwareHomePage.Tag = "https://www.thunderbird.net/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Mozilla Thunderbird")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.MozillaThunderbirdFolder
                lblProfileFolder.Tag = varModuli.MozillaThunderbirdFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Mozilla SeaMonkey"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.seamonkey
                lbl_SoftwareHomePage.Tag = "http://www.seamonkey-project.org/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Mozilla SeaMonkey")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.MozillaSeaMonkeyFolder
                lblProfileFolder.Tag = varModuli.MozillaSeaMonkeyFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Opera"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.opera
                lbl_SoftwareHomePage.Tag = "https://www.opera.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Opera")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.OperaNewFolder
                lblProfileFolder.Tag = varModuli.OperaNewFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Waterfox"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.waterfox
                lbl_SoftwareHomePage.Tag = "https://www.waterfox.net/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Waterfox")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.WaterfoxFolder
                lblProfileFolder.Tag = varModuli.WaterfoxFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Maxthon"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.maxthon
                lbl_SoftwareHomePage.Tag = "https://www.maxthon.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Maxthon")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.MaxthonFolder
                lblProfileFolder.Tag = varModuli.MaxthonFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Lunascape"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.lunascape
                lbl_SoftwareHomePage.Tag = "https://www.lunascape.org/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Lunascape")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.LunascapeFolder
                lblProfileFolder.Tag = varModuli.LunascapeFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Yandex"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.yandex
                lbl_SoftwareHomePage.Tag = "https://browser.yandex.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Yandex")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.YandexFolder
                lblProfileFolder.Tag = varModuli.YandexFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Epic Privacy Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.epic
                lbl_SoftwareHomePage.Tag = "https://www.epicbrowser.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Epic Privacy Browser")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.EpicFolder
                lblProfileFolder.Tag = varModuli.EpicFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Comodo Dragon"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.dragon
                lbl_SoftwareHomePage.Tag = "https://www.comodo.com/home/browsers-toolbars/browser.php"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Comodo Dragon")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.ComodoDragonFolder
                lblProfileFolder.Tag = varModuli.ComodoDragonFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Google Chrome Canary"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.canary
                lbl_SoftwareHomePage.Tag = "https://www.google.com/intl/en_us/chrome/canary/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Google Chrome Canary")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.GoogleChromeCanaryFolder
                lblProfileFolder.Tag = varModuli.GoogleChromeCanaryFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Google Chrome"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.chrome
                lbl_SoftwareHomePage.Tag = "https://www.google.com/intl/en_us/chrome/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Google Chrome")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.GoogleChromeFolder
                lblProfileFolder.Tag = varModuli.GoogleChromeFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Vivaldi"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.vivaldi
                lbl_SoftwareHomePage.Tag = "https://vivaldi.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Vivaldi")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.VivaldiFolder
                lblProfileFolder.Tag = varModuli.VivaldiFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Mozilla Firefox"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.firefox
                lbl_SoftwareHomePage.Tag = "https://www.mozilla.org/firefox/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Mozilla Firefox")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.MozillaFirefoxFolder
                lblProfileFolder.Tag = varModuli.MozillaFirefoxFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "FileZilla"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.filezilla
                lbl_SoftwareHomePage.Tag = "https://filezilla-project.org/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "FileZilla")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.FilezillaFolder
                lblProfileFolder.Tag = varModuli.FilezillaFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Midori"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.midori
                lbl_SoftwareHomePage.Tag = "https://astian.org/midori-browser/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Midori")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.MidoriFolder
                lblProfileFolder.Tag = varModuli.MidoriFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "SlimJet"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.slimjet
                lbl_SoftwareHomePage.Tag = "https://www.slimjet.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "SlimJet")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.SlimJetFolder
                lblProfileFolder.Tag = varModuli.SlimJetFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "PaleMoon"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.palemoon
                lbl_SoftwareHomePage.Tag = "https://www.palemoon.org/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "PaleMoon")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.PaleMoonFolder
                lblProfileFolder.Tag = varModuli.PaleMoonFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "SRWare Iron"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.srwareiron
                lbl_SoftwareHomePage.Tag = "https://www.srware.net/iron/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "SRWare Iron")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.SrWareIronFolder
                lblProfileFolder.Tag = varModuli.SrWareIronFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Brave"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.brave
                lbl_SoftwareHomePage.Tag = "https://brave.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Brave")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.BraveFolder
                lblProfileFolder.Tag = varModuli.BraveFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Basilisk"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.basilisk
                lbl_SoftwareHomePage.Tag = "https://www.basilisk-browser.org/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Basilisk")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.BasiliskFolder
                lblProfileFolder.Tag = varModuli.BasiliskFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "qBittorrent"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.qbittorrent
                lbl_SoftwareHomePage.Tag = "https://www.qbittorrent.org/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "qBittorrent")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.qBittorentFolder
                lblProfileFolder.Tag = varModuli.qBittorentFolder
            lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "eM Client"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.emclient
                lbl_SoftwareHomePage.Tag = "https://www.emclient.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "eM Client")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.eMClientFolder
                lblProfileFolder.Tag = varModuli.eMClientFolder
            lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Coc Coc Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.coccocbrowser
                lbl_SoftwareHomePage.Tag = "https://coccoc.com/en"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Coc Coc Browser")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.CocCocBrowserFolder
                lblProfileFolder.Tag = varModuli.CocCocBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "CentBrowser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.cent
                lbl_SoftwareHomePage.Tag = "https://www.centbrowser.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "CentBrowser")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.CentBrowserFolder
                lblProfileFolder.Tag = varModuli.CentBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Tor Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.torbrowser
                lbl_SoftwareHomePage.Tag = "https://www.torproject.org/download/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Tor Browser")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.TorBrowserFolder
                lblProfileFolder.Tag = varModuli.TorBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Microsoft Edge Beta"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.edge_chromium
                lbl_SoftwareHomePage.Tag = "https://www.microsoftedgeinsider.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Microsoft Edge Beta")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.EdgeChromiumBetaFolder
                lblProfileFolder.Tag = varModuli.EdgeChromiumBetaFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            ' Uses the same icon resource as the previous Case; only the texts and the folder
            ' differ.
            Case "Microsoft Edge"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.edge_chromium
                lbl_SoftwareHomePage.Tag = "https://www.microsoft.com/en-us/edge/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Microsoft Edge")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.EdgeChromiumFolder
                lblProfileFolder.Tag = varModuli.EdgeChromiumFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "URBrowser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.urbrowser
                lbl_SoftwareHomePage.Tag = "https://www.ur-browser.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "URBrowser")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.URBrowserFolder
                lblProfileFolder.Tag = varModuli.URBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Iridium Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.iridiumbrowser
                lbl_SoftwareHomePage.Tag = "https://iridiumbrowser.de/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Iridium Browser")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.IridiumBrowserFolder
                lblProfileFolder.Tag = varModuli.IridiumBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "CCleaner Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.ccleanerbrowser
                lbl_SoftwareHomePage.Tag = "https://www.ccleaner.com/ccleaner/browser"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "CCleaner Browser")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.CCleanerBrowserFolder
                lblProfileFolder.Tag = varModuli.CCleanerBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Capcut"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.capcut
                lbl_SoftwareHomePage.Tag = "https://www.capcut.com/it-it/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Capcut")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.CapcutFolder
                lblProfileFolder.Tag = varModuli.CapcutFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "LibreWolf"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.librewolf
                lbl_SoftwareHomePage.Tag = "https://librewolf.net/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "LibreWolf")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.LibreWolfFolder
                lblProfileFolder.Tag = varModuli.LibreWolfFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Naver Whale"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.naverwhale
                lbl_SoftwareHomePage.Tag = "https://whale.naver.com/en/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Naver Whale")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.NaverWhaleFolder
                lblProfileFolder.Tag = varModuli.NaverWhaleFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Microsoft Edge Canary"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.msedgecanary
                lbl_SoftwareHomePage.Tag = "https://www.microsoftedgeinsider.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Microsoft Edge Canary")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.MicrosoftEdgeCanaryFolder
                lblProfileFolder.Tag = varModuli.MicrosoftEdgeCanaryFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "OE Classic"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.OEClassic
                lbl_SoftwareHomePage.Tag = "https://www.oeclassic.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "OE Classic")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.OEClassicFolder
                lblProfileFolder.Tag = varModuli.OEClassicFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Supermium"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.supermium
                lbl_SoftwareHomePage.Tag = "https://win32subsystem.live/supermium/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Supermium")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.SupermiumFolder
                lblProfileFolder.Tag = varModuli.SupermiumFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Mullvad Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.mullvad
                lbl_SoftwareHomePage.Tag = "https://mullvad.net/browser"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Mullvad Browser")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.MullvadBrowserFolder
                lblProfileFolder.Tag = varModuli.MullvadBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Sleipnir"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.sleipnir
                lbl_SoftwareHomePage.Tag = "https://www.fenrir-inc.com/jp/news/?category=product"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Sleipnir")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.SleipnirFolder
                lblProfileFolder.Tag = varModuli.SleipnirFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Thorium"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.thorium
                lbl_SoftwareHomePage.Tag = "https://thorium.rocks/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Thorium")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.ThoriumFolder
                lblProfileFolder.Tag = varModuli.ThoriumFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Mercury"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.mercury
                lbl_SoftwareHomePage.Tag = "https://thorium.rocks/mercury"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Mercury")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.MercuryFolder
                lblProfileFolder.Tag = varModuli.MercuryFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Betterbird"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.betterbird
                lbl_SoftwareHomePage.Tag = "https://www.betterbird.eu/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Betterbird")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.BetterbirdFolder
                lblProfileFolder.Tag = varModuli.BetterbirdFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "FloorP"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.floorp
                lbl_SoftwareHomePage.Tag = "https://floorp.app/en"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "FloorP")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.FloorPFolder
                lblProfileFolder.Tag = varModuli.FloorPFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Ungoogled Chromium"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.ungoogled
                lbl_SoftwareHomePage.Tag = "https://ungoogled-software.github.io/ungoogled-chromium-binaries/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Ungoogled Chromium")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.UngoogledFolder
                lblProfileFolder.Tag = varModuli.UngoogledFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Norton Private Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.nortonprivatebrowser
                lbl_SoftwareHomePage.Tag = "https://us.norton.com/products/norton-private-browser"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Norton Private Browser")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.NortonPrivateBrowserFolder
                lblProfileFolder.Tag = varModuli.NortonPrivateBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Catsxp"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.catsxp
                lbl_SoftwareHomePage.Tag = "https://www.catsxp.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Catsxp")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.CatsxpFolder
                lblProfileFolder.Tag = varModuli.CatsxpFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Avast Secure Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.avastsecurebrowser
                lbl_SoftwareHomePage.Tag = "https://www.avast.com/secure-browser"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Avast Secure Browser")
                    '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.AvastSecureBrowserFolder
                lblProfileFolder.Tag = varModuli.AvastSecureBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "AVG Secure Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.avgsecurebrowser
                lbl_SoftwareHomePage.Tag = "https://www.avg.com/secure-browser"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "AVG Secure Browser")
                    '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.AVGSecureBrowserFolder
                lblProfileFolder.Tag = varModuli.AVGSecureBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Avira Secure Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.avirasecurebrowser
                lbl_SoftwareHomePage.Tag = "https://www.avira.com/en/avira-secure-browser"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Avira Secure Browser")
                    '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.AviraSecureBrowserFolder
                lblProfileFolder.Tag = varModuli.AviraSecureBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Zen Browser"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.zenbrowser
                lbl_SoftwareHomePage.Tag = "https://zen-browser.app/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Zen Browser")
                    '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.ZenBrowserFolder
                lblProfileFolder.Tag = varModuli.ZenBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Opera GX"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.operagx
                lbl_SoftwareHomePage.Tag = "https://www.opera.com/gx"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Opera GX")
                    '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.OperaGXFolder
                lblProfileFolder.Tag = varModuli.OperaGXFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)
            Case "Ray"
                pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.raybrowser
                lbl_SoftwareHomePage.Tag = "https://playonray.com/"
                lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Ray")
                    '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.RayBrowserFolder
                lblProfileFolder.Tag = varModuli.RayBrowserFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)

        Case "Perplexity Comet"
            pbox_Icona.Image = Global.SysaRio.My.Resources.Resources.perplexitycomet
            lbl_SoftwareHomePage.Tag = "https://www.perplexity.ai/comet"
            lbl_SoftwareHomePage.Text = String.Format(varLingua_VisitSoftwareWebsite, "Perplexity Comet")
                '---------
                lblProfileFolder.Text = varLingua_Profile & ": " & varModuli.PerplexityCometFolder
                lblProfileFolder.Tag = varModuli.PerplexityCometFolder
                lblFolderSize.Text = varLingua_Size & ": " & varModuli.CalcolaDimensioniCartellaThread(lblProfileFolder.Tag)

        ' Any other entry, such as one loaded as a module, gets a generic icon and a caption built
        ' from varLingua_NoWebsite. Its link and profile folder are emptied, so the link, the
        ' folder click and the tooltip no longer point at the previously selected entry. The
        ' loading text set before the Select is replaced here as well.
        Case Else
                pbox_Icona.Image = My.Resources.Operazione
                lbl_SoftwareHomePage.Text = String.Format(varLingua_NoWebsite, combo_software.Text)
                ' Setting Tag to Nothing is what makes a click on the homepage label do nothing
                ' for these entries.
                lbl_SoftwareHomePage.Tag = Nothing
                lblProfileFolder.Text = varLingua_Profile & ": "
                lblProfileFolder.Tag = ""
                lblFolderSize.Text = varLingua_Size & ": "
        End Select
        ' Needed after the Select because each Case sets lblProfileFolder.Text before its Tag. The
        ' TextChanged handler therefore runs while Tag still holds the previous folder, and this
        ' final call replaces that tooltip with the current one.
        controllo_tooltip.SetToolTip(lblProfileFolder, lblProfileFolder.Tag)
    End Sub

    ''' <summary>
    ''' Opens the homepage only when Tag holds a non-empty value. Case Else stores Nothing there, so
    ''' a click does nothing for those entries.
    ''' </summary>
    Private Sub lbl_SoftwareHomePage_MouseClick(sender As Object, e As MouseEventArgs) Handles lbl_SoftwareHomePage.MouseClick
        If lbl_SoftwareHomePage.Tag IsNot Nothing Then
            If lbl_SoftwareHomePage.Tag.ToString.Length > 0 Then
                Process.Start(lbl_SoftwareHomePage.Tag.ToString)
            End If
        End If
    End Sub

    Private Sub ProfileSwitcherToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menu_profileswitcher.Click
        ' Modeless like the plugin scanner: Show returns at once and this window stays usable.
        ProfileSwitcher.Show()
    End Sub

    ''' <summary>
    ''' Enter (carriage return) in the password box runs the same start routine as the button,
    ''' including both validation checks. The sender passed is the text box, which btn_avvia_Click
    ''' does not use.
    ''' </summary>
    Private Sub txt_ArchivePassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_ArchivePassword.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            btn_avvia_Click(sender, New System.EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Handles every change of the switch, including the reset at the end of btn_avvia_Click. The
    ''' width animation is started first. When the switch turns on, the box is then enabled and
    ''' focused so typing can begin at once, and its masking follows the HiddenPassword setting.
    ''' </summary>
    Private Sub SwitchPasswordProtected_CheckedChanged(sender As Object, e As EventArgs) Handles SwitchPasswordProtected.CheckedChanged
        ControlloPasswordChecker()                  'verifichiamo l'opzione della password check

        If SwitchPasswordProtected.Checked = True Then
            txt_ArchivePassword.Enabled = True
            ' Focus comes after Enabled is set, since a disabled control cannot take focus.
            txt_ArchivePassword.Focus()
            ' "*" masks every typed character, and vbNullChar turns masking off so the text shows
            ' as typed. HiddenPassword is read each time the switch turns on, so a changed setting
            ' takes effect at the next toggle.
            If My.Settings.HiddenPassword = True Then
                txt_ArchivePassword.PasswordChar = "*"
            ElseIf My.Settings.HiddenPassword = False Then
                txt_ArchivePassword.PasswordChar = vbNullChar
            End If
        Else
            If SwitchPasswordProtected.Checked = False Then
                txt_ArchivePassword.Enabled = False
                txt_ArchivePassword.Text = Nothing
            Else
                txt_ArchivePassword.Enabled = False
                txt_ArchivePassword.Text = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires whenever the profile text changes, but it reads Tag, which at that moment may still
    ''' belong to the previous entry. The call at the end of combo_software_SelectedIndexChanged
    ''' sets the final tooltip.
    ''' </summary>
    Private Sub lblProfileFolder_TextChanged(sender As Object, e As EventArgs) Handles lblProfileFolder.TextChanged
        'label tooltip control
        controllo_tooltip.SetToolTip(lblProfileFolder, lblProfileFolder.Tag)
    End Sub

    ''' <summary>
    ''' Opens the folder held in Tag only if it exists as a directory, so an outdated or absent
    ''' profile path does nothing instead of making Process.Start throw. The path is handed to the
    ''' shell, which opens it in a file window.
    ''' </summary>
    Private Sub lblProfileFolder_Click(sender As Object, e As EventArgs) Handles lblProfileFolder.Click
        'apriamo il percorso in Explorer
        If My.Computer.FileSystem.DirectoryExists(lblProfileFolder.Tag) Then
            Process.Start(lblProfileFolder.Tag)
        End If
    End Sub
End Class
