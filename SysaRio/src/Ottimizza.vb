Public Class Ottimizza

    ''' <summary>
    ''' Each browser of the picker, with the scan and the optimization of the ottimizzazione module
    ''' that serve it, in this order. Names are the ones of the main window's software list.
    ''' </summary>
    Private ReadOnly Routine As New Dictionary(Of String, Action()) From {
        {"Avast Secure Browser", {AddressOf ScansionaAvastSecureBrowser, AddressOf OttimizzaAvastSecureBrowser}},
        {"AVG Secure Browser", {AddressOf ScansionaAVGSecureBrowser, AddressOf OttimizzaAVGSecureBrowser}},
        {"Avira Secure Browser", {AddressOf ScansionaAviraSecureBrowser, AddressOf OttimizzaAviraSecureBrowser}},
        {"Catsxp", {AddressOf ScansionaCatsxp, AddressOf OttimizzaCatsxp}},
        {"Comodo Dragon", {AddressOf ScansionaDragon, AddressOf OttimizzaComodoDragon}},
        {"Epic Privacy Browser", {AddressOf ScansionaEpic, AddressOf OttimizzaEpic}},
        {"FloorP", {AddressOf ScansionaFloorP, AddressOf OttimizzaFloorP}},
        {"Google Chrome", {AddressOf ScansionaGoogleChrome, AddressOf OttimizzaGoogleChrome}},
        {"Google Chrome Canary", {AddressOf ScansionaGoogleChromeCanary, AddressOf OttimizzaGoogleChromeCanary}},
        {"LibreWolf", {AddressOf ScansionaLibreWolf, AddressOf OttimizzaLibreWolf}},
        {"Maxthon", {AddressOf ScansionaMaxthon, AddressOf OttimizzaMaxthon}},
        {"Mercury", {AddressOf ScansionaMercury, AddressOf OttimizzaMercury}},
        {"Microsoft Edge", {AddressOf ScansionaMicrosoftEdge, AddressOf OttimizzaMicrosoftEdge}},
        {"Mozilla Thunderbird", {AddressOf ScansionaThunderbird, AddressOf OttimizzaThunderbird}},
        {"Mullvad Browser", {AddressOf ScansionaMullvadBrowser, AddressOf OttimizzaMullvadBrowser}},
        {"Naver Whale", {AddressOf ScansionaNaverWhale, AddressOf OttimizzaNaverWhale}},
        {"Norton Private Browser", {AddressOf ScansionaNortonPrivateBrowser, AddressOf OttimizzaNortonPrivateBrowser}},
        {"PaleMoon", {AddressOf ScansionaPaleMoon, AddressOf OttimizzaPaleMoon}},
        {"SRWare Iron", {AddressOf ScansionaSRWareIron, AddressOf OttimizzaSRWareIron}},
        {"Supermium", {AddressOf ScansionaSupermium, AddressOf OttimizzaSupermium}},
        {"Thorium", {AddressOf ScansionaThorium, AddressOf OttimizzaThorium}},
        {"Ungoogled Chromium", {AddressOf ScansionaUngoogledChromium, AddressOf OttimizzaUngoogledChromium}},
        {"Vivaldi", {AddressOf ScansionaVivaldi, AddressOf OttimizzaVivaldi}},
        {"Zen Browser", {AddressOf ScansionaZenBrowser, AddressOf OttimizzaZenBrowser}}
    }

    Private Sub Ottimizza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = varLinguaOttimizza
        btnScansiona.Text = varLinguaScansione
        btnOttimizza.Text = varLinguaOttimizza
        lblInformazioniSoftware.Text = varLinguaInformazioniSoftware
        lblOttimizzazioni.Text = varLinguaOttimizzazioni
        combo_browser.Items.AddRange(Routine.Keys.ToArray())
        combo_browser.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The lists of one browser are never left under another, since the optimizations match the
    ''' checked items by text or position only.
    ''' </summary>
    Private Sub combo_browser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combo_browser.SelectedIndexChanged
        AzzeraDati()
    End Sub

    ''' <summary>
    ''' Runs the scan of the picked browser. Refresh repaints every check box, since Mono does not
    ''' draw the mark of the last item added checked.
    ''' </summary>
    Private Sub btnScansiona_Click(sender As Object, e As EventArgs) Handles btnScansiona.Click
        Routine(combo_browser.Text)(0)()
        listSoftwareOptimization.Refresh()
    End Sub

    ''' <summary>
    ''' Runs the optimization of the picked browser, which scans again when it has deleted.
    ''' </summary>
    Private Sub btnOttimizza_Click(sender As Object, e As EventArgs) Handles btnOttimizza.Click
        Routine(combo_browser.Text)(1)()
        listSoftwareOptimization.Refresh()
    End Sub
End Class
