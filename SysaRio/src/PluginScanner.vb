''' <summary>
''' Lists the extensions of the chosen browser's profiles; the plugin_scanner module fills lstPlugins.
''' </summary>
Public Class PluginScanner
    ''' <summary>
    ''' The browsers of var.BrowserChrome and var.BrowserFirefox with their profile folder. Opera is
    ''' left out: its profile has no Default folder, which ScanChromeBasedBrowser reads.
    ''' </summary>
    Private ReadOnly BrowserBasatiChromium As New Dictionary(Of String, String) From {
        {"Avast Secure Browser", varModuli.AvastSecureBrowserFolder}, {"AVG Secure Browser", varModuli.AVGSecureBrowserFolder},
        {"Avira Secure Browser", varModuli.AviraSecureBrowserFolder}, {"Catsxp", varModuli.CatsxpFolder},
        {"CCleaner Browser", varModuli.CCleanerBrowserFolder}, {"CentBrowser", varModuli.CentBrowserFolder},
        {"Coc Coc Browser", varModuli.CocCocBrowserFolder}, {"Comodo Dragon", varModuli.ComodoDragonFolder},
        {"Google Chrome", varModuli.GoogleChromeFolder}, {"Google Chrome Canary", varModuli.GoogleChromeCanaryFolder},
        {"Iridium Browser", varModuli.IridiumBrowserFolder}, {"Microsoft Edge", varModuli.EdgeChromiumFolder},
        {"Microsoft Edge Beta", varModuli.EdgeChromiumBetaFolder}, {"Microsoft Edge Canary", varModuli.MicrosoftEdgeCanaryFolder},
        {"Naver Whale", varModuli.NaverWhaleFolder}, {"Norton Private Browser", varModuli.NortonPrivateBrowserFolder},
        {"SlimJet", varModuli.SlimJetFolder}, {"SRWare Iron", varModuli.SrWareIronFolder}, {"Supermium", varModuli.SupermiumFolder},
        {"Thorium", varModuli.ThoriumFolder}, {"Ungoogled Chromium", varModuli.UngoogledFolder},
        {"URBrowser", varModuli.URBrowserFolder}, {"Vivaldi", varModuli.VivaldiFolder}}
    Private ReadOnly BrowserBasatiFirefox As New Dictionary(Of String, String) From {
        {"Basilisk", varModuli.BasiliskFolder}, {"FloorP", varModuli.FloorPFolder}, {"LibreWolf", varModuli.LibreWolfFolder},
        {"Mercury", varModuli.MercuryFolder}, {"Mozilla Firefox", varModuli.MozillaFirefoxFolder},
        {"Mullvad Browser", varModuli.MullvadBrowserFolder}, {"PaleMoon", varModuli.PaleMoonFolder},
        {"Waterfox", varModuli.WaterfoxFolder}, {"Zen Browser", varModuli.ZenBrowserFolder}}

    ''' <summary>
    ''' The texts are set here, not in cambio_lingua_immediato, because the window is opened with
    ''' Show and a closed window comes back as a new instance.
    ''' </summary>
    Private Sub PluginScanner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = varLingua_PluginScanner
        lblScegliBrowser.Text = var_lingua_ChooseBrowser
        btnScan.Text = var_lingua_Scan
        colNome.Text = varLingua_pluginscanner_name
        colID.Text = varLingua_pluginscanner_id
        colDescrizione.Text = varLingua_pluginscanner_description
        colSicurezza.Text = varLingua_pluginscanner_safe
        colProfilo.Text = varLingua_pluginscanner_profile
        cmbBrowser.Items.AddRange(BrowserBasatiChromium.Keys.Concat(BrowserBasatiFirefox.Keys).ToArray())
        cmbBrowser.SelectedItem = "Google Chrome"
    End Sub

    Private Sub btnScan_Click(sender As Object, e As EventArgs) Handles btnScan.Click
        If BrowserBasatiChromium.ContainsKey(cmbBrowser.Text) Then
            ScanChromeBasedBrowser(BrowserBasatiChromium(cmbBrowser.Text))
        Else
            ScanFirefoxBasedBrowsers(BrowserBasatiFirefox(cmbBrowser.Text))
        End If
    End Sub

    ''' <summary>
    ''' The .xpi scan leaves the files it pulled out in the program's Temp folder.
    ''' </summary>
    Private Sub PluginScanner_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ClearTempFolder(ZalvaraAppDataFolder & "Temp")
    End Sub
End Class
