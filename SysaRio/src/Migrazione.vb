''' <summary>
''' Converts a browser backup file made for one browser into a backup for another browser of the
''' same engine group. On load, the source list is built from the enabled browser flags in
''' My.Settings. Choosing a source rebuilds the destination list from that browser's group,
''' var.BrowserFirefox or var.BrowserChrome. Starting reads the comment stored in the source backup
''' through the shared OperazioniMigrazione instance. The reply "HBR_ERROR" leads to a plain file
''' copy in NuovaMigrazione, while a comment equal to the selected source starts
''' MigrazioneBackupStessoEngine, whose StatoConversione the timer polls. Controls are locked while
''' work runs and unlocked by each branch that reports a final outcome.
''' </summary>
Public Class Migrazione

    ''' <summary>
    ''' One migration helper is kept for the life of the form. BtnAvvia_Click starts work on it and
    ''' TimerMigrazione_Tick reads its StatoConversione, so both must use this same instance.
    ''' </summary>
    Dim OperazioniMigrazione As New migration.migration

    ''' <summary>
    ''' Fills the destination list with every name in GruppoBrowser except BrowserSelezionato, so a
    ''' backup can only go to a different browser of the same group. The group must hold at least
    ''' one other name, because index 0 has to exist when it is selected at the end.
    ''' </summary>
    Public Sub CaricaDatiBrowserMigrazione(BrowserSelezionato As String, GruppoBrowser As String())
        cmbMigrationDestination.Items.Clear()
        For Each browser As String In GruppoBrowser
            ' Names are compared as plain strings. For example, with source "Vivaldi" and
            ' var.BrowserChrome, every Chrome-group name except "Vivaldi" is added.
            If Not browser = BrowserSelezionato Then
                cmbMigrationDestination.Items.Add(browser)
            End If
        Next
        ' Sorting after the adds reorders the whole list, so index 0 is the alphabetically first
        ' destination, not the first one added.
        cmbMigrationDestination.Sorted = True
        cmbMigrationDestination.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Maps the selected source name to its engine group and rebuilds the destination list. Mozilla
    ''' Firefox, PaleMoon, Waterfox, Basilisk, LibreWolf, Mullvad Browser, Mercury, FloorP and Zen
    ''' Browser use var.BrowserFirefox, and every other listed name uses var.BrowserChrome. The Case
    ''' strings must match the names added in Migrazione_Load exactly.
    ''' </summary>
    Private Sub cmbMigrationSource_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMigrationSource.SelectedIndexChanged
        Dim selezione As Integer = cmbMigrationSource.SelectedIndex
        Dim browsertext As String = cmbMigrationSource.Items.Item(selezione).ToString()
        ' This Clear ensures the destination list is empty when the source name has no Case below.
        ' When a Case does match, CaricaDatiBrowserMigrazione clears the list again.
        cmbMigrationDestination.Items.Clear()
        Select Case browsertext
            Case "Mozilla Firefox"
                CaricaDatiBrowserMigrazione("Mozilla Firefox", var.BrowserFirefox)
            Case "Google Chrome"
                CaricaDatiBrowserMigrazione("Google Chrome", var.BrowserChrome)
            Case "Comodo Dragon"
                CaricaDatiBrowserMigrazione("Comodo Dragon", var.BrowserChrome)
            Case "Comodo Chromium Secure"
                CaricaDatiBrowserMigrazione("Comodo Chromium Secure", var.BrowserChrome)
            Case "PaleMoon"
                CaricaDatiBrowserMigrazione("PaleMoon", var.BrowserFirefox)
            Case "Google Chrome Canary"
                CaricaDatiBrowserMigrazione("Google Chrome Canary", var.BrowserChrome)
            Case "SlimJet"
                CaricaDatiBrowserMigrazione("SlimJet", var.BrowserChrome)
            Case "Vivaldi"
                CaricaDatiBrowserMigrazione("Vivaldi", var.BrowserChrome)
            Case "SRWare Iron"
                CaricaDatiBrowserMigrazione("SRWare Iron", var.BrowserChrome)
            Case "Waterfox"
                CaricaDatiBrowserMigrazione("Waterfox", var.BrowserFirefox)
            Case "Basilisk"
                CaricaDatiBrowserMigrazione("Basilisk", var.BrowserFirefox)
            Case "Coc Coc Browser"
                CaricaDatiBrowserMigrazione("Coc Coc Browser", var.BrowserChrome)
            Case "CentBrowser"
                CaricaDatiBrowserMigrazione("CentBrowser", var.BrowserChrome)
            Case "URBrowser"
                CaricaDatiBrowserMigrazione("URBrowser", var.BrowserChrome)
            Case "Iridium Browser"
                CaricaDatiBrowserMigrazione("Iridium Browser", var.BrowserChrome)
            Case "CCleaner Browser"
                CaricaDatiBrowserMigrazione("CCleaner Browser", var.BrowserChrome)
            Case "Naver Whale"
                CaricaDatiBrowserMigrazione("Naver Whale", var.BrowserChrome)
            Case "LibreWolf"
                CaricaDatiBrowserMigrazione("LibreWolf", var.BrowserFirefox)
            Case "Microsoft Edge"
                CaricaDatiBrowserMigrazione("Microsoft Edge", var.BrowserChrome)
            Case "Microsoft Edge Beta"
                CaricaDatiBrowserMigrazione("Microsoft Edge Beta", var.BrowserChrome)
            Case "Microsoft Edge Canary"
                CaricaDatiBrowserMigrazione("Microsoft Edge Canary", var.BrowserChrome)
            Case "Supermium"
                CaricaDatiBrowserMigrazione("Supermium", var.BrowserChrome)
            Case "Mullvad Browser"
                CaricaDatiBrowserMigrazione("Mullvad Browser", var.BrowserFirefox)
            Case "Thorium"
                CaricaDatiBrowserMigrazione("Thorium", var.BrowserChrome)
            Case "Mercury"
                CaricaDatiBrowserMigrazione("Mercury", var.BrowserFirefox)
            Case "FloorP"
                CaricaDatiBrowserMigrazione("FloorP", var.BrowserFirefox)
            Case "Ungoogled Chromium"
                CaricaDatiBrowserMigrazione("Ungoogled Chromium", var.BrowserChrome)
            Case "Norton Private Browser"
                CaricaDatiBrowserMigrazione("Norton Private Browser", var.BrowserChrome)
            Case "Catsxp"
                CaricaDatiBrowserMigrazione("Catsxp", var.BrowserChrome)
            Case "Avast Secure Browser"
                CaricaDatiBrowserMigrazione("Avast Secure Browser", var.BrowserChrome)
            Case "AVG Secure Browser"
                CaricaDatiBrowserMigrazione("AVG Secure Browser", var.BrowserChrome)
            Case "Avira Secure Browser"
                CaricaDatiBrowserMigrazione("Avira Secure Browser", var.BrowserChrome)
            Case "Opera"
                CaricaDatiBrowserMigrazione("Opera", var.BrowserChrome)
            Case "Zen Browser"
                CaricaDatiBrowserMigrazione("Zen Browser", var.BrowserFirefox)
        End Select
    End Sub


    ''' <summary>
    ''' Rebuilds the source list from the per-browser flags in My.Settings, adding one or more names
    ''' for each enabled flag. It then sorts the list and selects the first entry, which raises
    ''' SelectedIndexChanged and so fills the destination list.
    ''' </summary>
    Private Sub Migrazione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbMigrationSource.Items.Clear()
        ' Reparenting the label onto the picture box lets Color.Transparent show the picture box
        ' behind it. From here on, Location is relative to the picture box.
        lblMigrazioneOrigine.Parent = pbox_SelezionaSoftware
        lblMigrazioneOrigine.BackColor = Color.Transparent
        lblMigrazioneOrigine.ForeColor = Color.Gainsboro
        lblMigrazioneOrigine.Location = New Point(5, 11)

        ' Both path boxes are cleared on every load, so paths chosen on an earlier visit to the
        ' form are not carried over.
        txtFileOrigine.Text = ""
        txtFileDestinazione.Text = ""

        If My.Settings.Basilisk = True Then
            cmbMigrationSource.Items.Add("Basilisk")
        End If
        If My.Settings.CentBrowser = True Then
            cmbMigrationSource.Items.Add("CentBrowser")
        End If
        If My.Settings.CocCocBrowser = True Then
            cmbMigrationSource.Items.Add("Coc Coc Browser")
        End If
        ' The single ComodoDragon flag controls two entries, "Comodo Chromium Secure" and "Comodo
        ' Dragon", which are added together.
        If My.Settings.ComodoDragon = True Then
            cmbMigrationSource.Items.Add("Comodo Chromium Secure")
        End If
        If My.Settings.ComodoDragon = True Then
            cmbMigrationSource.Items.Add("Comodo Dragon")
        End If
        If My.Settings.GoogleChrome = True Then
            cmbMigrationSource.Items.Add("Google Chrome")
        End If
        If My.Settings.GoogleChromeCanary = True Then
            cmbMigrationSource.Items.Add("Google Chrome Canary")
        End If
        If My.Settings.MozillaFirefox = True Then
            cmbMigrationSource.Items.Add("Mozilla Firefox")
        End If
        If My.Settings.PaleMoon = True Then
            cmbMigrationSource.Items.Add("PaleMoon")
        End If
        If My.Settings.SlimJet = True Then
            cmbMigrationSource.Items.Add("SlimJet")
        End If
        If My.Settings.SRWareIron = True Then
            cmbMigrationSource.Items.Add("SRWare Iron")
        End If
        If My.Settings.Vivaldi = True Then
            cmbMigrationSource.Items.Add("Vivaldi")
        End If
        If My.Settings.Waterfox = True Then
            cmbMigrationSource.Items.Add("Waterfox")
        End If
        If My.Settings.URBrowser = True Then
            cmbMigrationSource.Items.Add("URBrowser")
        End If
        If My.Settings.IridiumBrowser = True Then
            cmbMigrationSource.Items.Add("Iridium Browser")
        End If
        If My.Settings.CCleanerBrowser = True Then
            cmbMigrationSource.Items.Add("CCleaner Browser")
        End If
        If My.Settings.LibreWolf = True Then
            cmbMigrationSource.Items.Add("LibreWolf")
        End If
        If My.Settings.NaverWhale = True Then
            cmbMigrationSource.Items.Add("Naver Whale")
        End If
        If My.Settings.EdgeChromium = True Then
            cmbMigrationSource.Items.Add("Microsoft Edge")
        End If
        If My.Settings.EdgeChromiumBeta = True Then
            cmbMigrationSource.Items.Add("Microsoft Edge Beta")
        End If
        If My.Settings.EdgeCanary = True Then
            cmbMigrationSource.Items.Add("Microsoft Edge Canary")
        End If
        If My.Settings.Supermium = True Then
            cmbMigrationSource.Items.Add("Supermium")
        End If
        If My.Settings.MullvadBrowser = True Then
            cmbMigrationSource.Items.Add("Mullvad Browser")
        End If
        If My.Settings.Thorium = True Then
            cmbMigrationSource.Items.Add("Thorium")
        End If
        If My.Settings.Mercury = True Then
            cmbMigrationSource.Items.Add("Mercury")
        End If
        If My.Settings.FloorP = True Then
            cmbMigrationSource.Items.Add("FloorP")
        End If
        If My.Settings.UngoogledChromium = True Then
            cmbMigrationSource.Items.Add("Ungoogled Chromium")
        End If
        If My.Settings.NortonPrivateBrowser = True Then
            cmbMigrationSource.Items.Add("Norton Private Browser")
        End If
        If My.Settings.Catsxp = True Then
            cmbMigrationSource.Items.Add("Catsxp")
        End If
        If My.Settings.AvastSecureBrowser = True Then
            cmbMigrationSource.Items.Add("Avast Secure Browser")
        End If
        If My.Settings.AVGSecureBrowser = True Then
            cmbMigrationSource.Items.Add("AVG Secure Browser")
        End If
        If My.Settings.AviraSecureBrowser = True Then
            cmbMigrationSource.Items.Add("Avira Secure Browser")
        End If
        If My.Settings.Opera = True Then
            cmbMigrationSource.Items.Add("Opera")
        End If
        If My.Settings.ZenBrowser = True Then
            cmbMigrationSource.Items.Add("Zen Browser")
        End If
        ' The list is sorted after all the adds, so the entry selected at index 0 is the first
        ' name alphabetically. At least one flag must be enabled for that index to exist.
        cmbMigrationSource.Sorted = True
        cmbMigrationSource.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Only a confirmed dialog replaces the source path; cancelling keeps the previous text.
    ''' </summary>
    Private Sub btnFileOrigine_Click(sender As Object, e As EventArgs) Handles btnFileOrigine.Click
        If CaricaBackup.ShowDialog = DialogResult.OK Then
            txtFileOrigine.Text = CaricaBackup.FileName
        End If
    End Sub

    Private Sub btnFileDestinazione_Click(sender As Object, e As EventArgs) Handles btnFileDestinazione.Click
        ' The save dialog suggests the destination browser's name as the file name.
        SalvaBackup.FileName = cmbMigrationDestination.Text
        If SalvaBackup.ShowDialog = DialogResult.OK Then
            txtFileDestinazione.Text = SalvaBackup.FileName
        End If
    End Sub


    ''' <summary>
    ''' Shows the current destination path as a tooltip on the hovered box, so a path longer than
    ''' the field can still be read.
    ''' </summary>
    Private Sub txtFileDestinazione_MouseHover(sender As Object, e As EventArgs) Handles txtFileDestinazione.MouseHover
        tipMigrazione.Active = True
        tipMigrazione.InitialDelay = 200
        tipMigrazione.ReshowDelay = 200
        tipMigrazione.Show(txtFileDestinazione.Text, sender)
    End Sub

    ''' <summary>
    ''' Same as the destination tooltip, but shows the source path.
    ''' </summary>
    Private Sub txtFileOrigine_MouseHover(sender As Object, e As EventArgs) Handles txtFileOrigine.MouseHover
        tipMigrazione.Active = True
        tipMigrazione.InitialDelay = 200
        tipMigrazione.ReshowDelay = 200
        tipMigrazione.Show(txtFileOrigine.Text, sender)
    End Sub

    ''' <summary>
    ''' Dispatches on the comment read from the source backup. "HBR_FILENOTEXISTS" only notifies,
    ''' "HBR_ERROR" hands the work to NuovaMigrazione, and any other text is checked against the
    ''' chosen source browser. For example, source "Vivaldi" with comment "Vivaldi" starts the
    ''' same-engine migration, while comment "Opera" shows the mismatch message instead.
    ''' </summary>
    Private Sub BtnAvvia_Click(sender As Object, e As EventArgs) Handles btnAvvia.Click
        Dim CommentoBackup As String = OperazioniMigrazione.LeggiCommentoBackup(txtFileOrigine.Text)
        Select Case CommentoBackup

            Case "HBR_FILENOTEXISTS"
                Dim NotificaPopup As New ToastNotification(lang_selector.var_lingua_errore, lang_selector.varLinguaOrigineNonTrovata, My.Resources.Resources.error_icon)
                NotificaPopup.Show()
            Case "HBR_ERROR"
                NuovaMigrazione()
            Case Else ' se il fuile di origine è una vecchia migrazione

                ' The timer is started and the controls are locked before the call.
                ' TimerMigrazione_Tick can then read StatoConversione and unlock the form once a
                ' final code appears.
                If cmbMigrationSource.Text = CommentoBackup Then
                    TimerMigrazione.Enabled = True
                    TimerMigrazione.Start()
                    DisattivaElementi()
                    ' Passes both paths and the destination browser name; the tick handler learns
                    ' the result only through StatoConversione.
                    OperazioniMigrazione.MigrazioneBackupStessoEngine(txtFileOrigine.Text, txtFileDestinazione.Text, cmbMigrationDestination.Text.ToString())

                Else
                    ' An empty comment is reported as a corrupt source, not as a browser mismatch.
                    If CommentoBackup = "" Then
                        Dim NotificaPopup As New ToastNotification(var.conSoftwareName, lang_selector.varLinguaOrigineCorrotta, My.Resources.Resources.error_icon)
                        NotificaPopup.Show()

                    Else
                        ' The three localized strings are joined with newlines into one format
                        ' string. cmbMigrationSource.Text and CommentoBackup fill its placeholders
                        ' in that order, so the localized text decides where each value appears.
                        MessageBox.Show(String.Format(lang_selector.varLinguaFileOrigineDifferente + vbNewLine + lang_selector.varLinguaSoftwareSelezionato + vbNewLine + lang_selector.varLinguaBackupSelezionato, cmbMigrationSource.Text, CommentoBackup))
                    End If

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Locks the seven inputs and buttons so paths and selections cannot change while a migration
    ''' runs. AttivaElementi undoes exactly these seven changes.
    ''' </summary>
    Public Sub DisattivaElementi()
        cmbMigrationSource.Enabled = False
        cmbMigrationDestination.Enabled = False
        txtFileDestinazione.Enabled = False
        txtFileOrigine.Enabled = False
        btnAvvia.Enabled = False
        btnFileOrigine.Enabled = False
        btnFileDestinazione.Enabled = False
    End Sub

    ''' <summary>
    ''' Called from every final-outcome branch in NuovaMigrazione and TimerMigrazione_Tick. These
    ''' are the only places in the form that unlock it after DisattivaElementi.
    ''' </summary>
    Public Sub AttivaElementi()
        cmbMigrationSource.Enabled = True
        cmbMigrationDestination.Enabled = True
        txtFileDestinazione.Enabled = True
        txtFileOrigine.Enabled = True
        btnAvvia.Enabled = True
        btnFileOrigine.Enabled = True
        btnFileDestinazione.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the source backup to the destination path and notifies with the destination browser's
    ''' logo, or tells a failed copy with the error icon. Either way the timer is stopped, so it does not go on polling
    ''' StatoConversione.
    ''' </summary>
    Private Sub NuovaMigrazione()
        TimerMigrazione.Enabled = True
        TimerMigrazione.Start()

        DisattivaElementi()
        ' Passing True to CopyFile overwrites a destination file that already exists. Any
        ' exception from the copy, such as one caused by an empty path, goes to the Catch, and its
        ' message becomes the notification text.
        Try
            'Copio il file di backup del software che effettua il ripristino nel software che effettua il backup
            My.Computer.FileSystem.CopyFile(txtFileOrigine.Text, txtFileDestinazione.Text, True)
            TimerMigrazione.Stop()
            TimerMigrazione.Enabled = False

            'Mostro la notifica
            Dim Logo As Image = Nothing
            ' The logo is chosen by the destination browser's name. Microsoft Edge and Microsoft
            ' Edge Beta share one image, and any name without a Case gets the program's own logo.
            Select Case cmbMigrationDestination.Text
                Case "CentBrowser"
                    Logo = My.Resources.Resources.cent
                Case "Coc Coc Browser"
                    Logo = My.Resources.Resources.coccocbrowser
                Case "Comodo Dragon"
                    Logo = My.Resources.Resources.dragon
                Case "Google Chrome"
                    Logo = My.Resources.Resources.chrome
                Case "Google Chrome Canary"
                    Logo = My.Resources.Resources.canary
                Case "Slimjet"
                    Logo = My.Resources.Resources.slimjet
                Case "SRWare Iron"
                    Logo = My.Resources.Resources.srwareiron
                Case "Vivaldi"
                    Logo = My.Resources.Resources.vivaldi
                Case "Basilisk"
                    Logo = My.Resources.Resources.basilisk
                Case "Mozilla Firefox"
                    Logo = My.Resources.Resources.firefox
                Case "PaleMoon"
                    Logo = My.Resources.Resources.palemoon
                Case "Waterfox"
                    Logo = My.Resources.Resources.waterfox
                Case "URBrowser"
                    Logo = My.Resources.Resources.urbrowser
                Case "Iridium Browser"
                    Logo = My.Resources.Resources.iridiumbrowser
                Case "CCleaner Browser"
                    Logo = My.Resources.Resources.ccleanerbrowser
                Case "Naver Whale"
                    Logo = My.Resources.Resources.naverwhale
                Case "LibreWolf"
                    Logo = My.Resources.Resources.librewolf
                Case "Microsoft Edge"
                    Logo = My.Resources.Resources.edge_chromium
                Case "Microsoft Edge Beta"
                    Logo = My.Resources.Resources.edge_chromium
                Case "Microsoft Edge Canary"
                    Logo = My.Resources.Resources.msedgecanary
                Case "Supermium"
                    Logo = My.Resources.Resources.supermium
                Case "Mullvad Browser"
                    Logo = My.Resources.Resources.mullvad
                Case "Thorium"
                    Logo = My.Resources.Resources.thorium
                Case "Mercury"
                    Logo = My.Resources.Resources.mercury
                Case "FloorP"
                    Logo = My.Resources.Resources.floorp
                Case "Ungoogled Chromium"
                    Logo = My.Resources.Resources.ungoogled
                Case "Norton Private Browser"
                    Logo = My.Resources.Resources.nortonprivatebrowser
                Case "Catsxp"
                    Logo = My.Resources.Resources.catsxp
                Case "Avast Secure Browser"
                    Logo = My.Resources.Resources.avastsecurebrowser
                Case "AVG Secure Browser"
                    Logo = My.Resources.Resources.avgsecurebrowser
                Case "Avira Secure Browser"
                    Logo = My.Resources.Resources.avirasecurebrowser
                Case "Zen Browser"
                    Logo = My.Resources.Resources.zenbrowser
                Case Else
                    Logo = My.Resources.logo150_2024
            End Select
            Dim NotificaPopup As New ToastNotification(lang_selector.var_lingua_notice, lang_selector.varLinguaMigrazioneCompleta, Logo)
            NotificaPopup.Show()
            AttivaElementi()
        Catch ex As Exception
            ' Does the same cleanup as the success path, so a failed copy still leaves the timer
            ' off and the controls usable.
            TimerMigrazione.Stop()
            TimerMigrazione.Enabled = False
            Dim NotificaPopup As New ToastNotification(lang_selector.var_lingua_errore, ex.Message, My.Resources.Resources.error_icon)
            NotificaPopup.Show()
            AttivaElementi()
        End Try
    End Sub


    ''' <summary>
    ''' Polls the status code of the same-engine migration. Codes 1, 2, 7, 8 and 9 end the run with
    ''' an error notice, and 99 ends it with the completion notice; each of these stops the timer
    ''' and unlocks the controls. Any value with no statements here, including 3 to 6, changes
    ''' nothing, so polling simply continues on the next tick.
    ''' </summary>
    Private Sub TimerMigrazione_Tick(sender As Object, e As EventArgs) Handles TimerMigrazione.Tick
        Select Case OperazioniMigrazione.StatoConversione
            Case 1
                TimerMigrazione.Stop()
                TimerMigrazione.Enabled = False
                Dim NotificaPopup As New ToastNotification(lang_selector.var_lingua_errore, lang_selector.varLinguaOrigineNonTrovata, My.Resources.Resources.error_icon)
                NotificaPopup.Show()
                AttivaElementi()
            Case 2
                TimerMigrazione.Stop()
                TimerMigrazione.Enabled = False
                Dim NotificaPopup As New ToastNotification(lang_selector.var_lingua_errore, lang_selector.varLinguaDestinazioneNonTrovata, My.Resources.Resources.error_icon)
                NotificaPopup.Show()
                AttivaElementi()
            ' Codes 7 and 8 both show the same conversion-failure message.
            Case 7
                TimerMigrazione.Stop()
                TimerMigrazione.Enabled = False
                Dim NotificaPopup As New ToastNotification(lang_selector.var_lingua_errore, lang_selector.varLinguaErroreImpossibileConvertire, My.Resources.Resources.error_icon)
                NotificaPopup.Show()
                AttivaElementi()
            Case 8
                TimerMigrazione.Stop()
                TimerMigrazione.Enabled = False
                Dim NotificaPopup As New ToastNotification(lang_selector.var_lingua_errore, lang_selector.varLinguaErroreImpossibileConvertire, My.Resources.Resources.error_icon)
                NotificaPopup.Show()
                AttivaElementi()
            Case 9
                TimerMigrazione.Stop()
                TimerMigrazione.Enabled = False
                ' The message for this code tells of a temporary folder that could not be deleted;
                ' the run is still treated as finished and the form is unlocked.
                Dim NotificaPopup As New ToastNotification(lang_selector.var_lingua_errore, lang_selector.varLinguaImpossibileCancellareCartellaTemp, My.Resources.Resources.error_icon)
                NotificaPopup.Show()
                AttivaElementi()
            Case 99
                TimerMigrazione.Stop()
                TimerMigrazione.Enabled = False
                ' Success uses the program's own logo, not the destination browser's logo that
                ' NuovaMigrazione picks.
                Dim NotificaPopup As New ToastNotification(lang_selector.var_lingua_notice, lang_selector.varLinguaMigrazioneCompleta, My.Resources.logo150_2024)
                NotificaPopup.Show()
                AttivaElementi()
            ' These codes have no statements, so the timer keeps running and the controls stay
            ' locked until a later tick reads a final code.
            Case 3, 4, 5, 6
        End Select
    End Sub
End Class
