' Loads stored preferences into a settings window, lets the user change them, and writes them back
' when the save button is pressed. Built-in modules live in one checked list, and each item's
' position is looked up by name in NomCodici. Every load, save and auto-detect routine reaches an
' item through that position. Personal modules are files in a module folder, and the extension
' (.mdl or .md_) records whether each one is active: the list is rebuilt from disk, and saving
' renames files to match the marks. The other controls map onto My.Settings values, except the
' Windows start option, which also writes or removes a Run registry value.
Imports System.IO
Imports Microsoft.Win32

Public Class Impostazioni
    'Associo a ogni browser un Codice
    Public NomCodici() As String = {"Avast Secure Browser", "AVG Secure Browser", "Avira Secure Browser", "CodiceBasilisk", "CodiceBetterbird", "CodiceBrave", "CodiceCapcut", "CodiceCatsxp", "CodiceCCleanerBrowser", "CodiceCentBrowser", "CodiceCocCoc", "CodiceComodoDragon", "CodiceEmClient", "CodiceEpic", "CodiceFileZilla", "CodiceFloorP", "CodiceGoogleChrome", "CodiceGoogleChromeCanary", "CodiceIridiumBrowser", "CodiceLibreWolf", "CodiceLunascape", "CodiceMaxthon", "CodiceMercury",
                                      "CodiceEdgeChromium", "CodiceEdgeChromiumBeta", "CodiceEdgeCanary", "CodiceMidori", "CodiceFirefox", "CodiceSeaMonkey", "CodiceThunderbird",
                                      "CodiceMullvad", "CodiceNaverWhale", "CodiceNortonPrivateBrowser", "CodiceOEClassic", "CodiceOpera", "CodiceOperaGX", "CodicePaleMoon", "Perplexity Comet", "CodiceqBittorent", "CodiceRayBrowser", "CodiceSleipnir", "CodiceSlimJet", "CodiceSrWareIron", "CodiceSupermium", "CodiceThorium",
                                      "CodiceTorBrowser", "CodiceUngoogled", "CodiceURBrowser", "CodiceuTorrent", "CodiceVivaldi", "CodiceWaterfox", "CodiceYandex", "CodiceZenBrowser"}
    ''' <summary>
    ''' Field initializers run in declaration order when the form is constructed, so NomCodici is
    ''' already filled when the first Codice field calls OttieniCodiceSoftware. Declaring the array
    ''' below these fields would hand Array.IndexOf a Nothing array.
    ''' </summary>
    Public CodiceBasilisk As Integer = OttieniCodiceSoftware("CodiceBasilisk")

    ''' <summary>
    ''' The assignments need not follow the array's order, since each field looks up its own name. A
    ''' name missing from NomCodici gives -1, and passing -1 to SetItemChecked or GetItemChecked
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Public CodiceBetterbird As Integer = OttieniCodiceSoftware("CodiceBetterbird")
    Public CodiceBrave As Integer = OttieniCodiceSoftware("CodiceBrave")
    Public CodiceCapcut As Integer = OttieniCodiceSoftware("CodiceCapcut")
    Public CodiceCCleanerBrowser As Integer = OttieniCodiceSoftware("CodiceCCleanerBrowser")
    Public CodiceCentBrowser As Integer = OttieniCodiceSoftware("CodiceCentBrowser")
    Public CodiceCocCoc As Integer = OttieniCodiceSoftware("CodiceCocCoc")
    Public CodiceComodoDragon As Integer = OttieniCodiceSoftware("CodiceComodoDragon")
    Public CodiceEmClient As Integer = OttieniCodiceSoftware("CodiceEmClient")
    Public CodiceEpic As Integer = OttieniCodiceSoftware("CodiceEpic")
    Public CodiceFileZilla As Integer = OttieniCodiceSoftware("CodiceFileZilla")
    Public CodiceFloorP As Integer = OttieniCodiceSoftware("CodiceFloorP")
    Public CodiceGoogleChrome As Integer = OttieniCodiceSoftware("CodiceGoogleChrome")
    Public CodiceGoogleChromeCanary As Integer = OttieniCodiceSoftware("CodiceGoogleChromeCanary")
    Public CodiceIridiumBrowser As Integer = OttieniCodiceSoftware("CodiceIridiumBrowser")
    Public CodiceLibreWolf As Integer = OttieniCodiceSoftware("CodiceLibreWolf")
    Public CodiceLunascape As Integer = OttieniCodiceSoftware("CodiceLunascape")
    Public CodiceMaxthon As Integer = OttieniCodiceSoftware("CodiceMaxthon")
    Public CodiceMercury As Integer = OttieniCodiceSoftware("CodiceMercury")
    Public CodiceEdgeChromium As Integer = OttieniCodiceSoftware("CodiceEdgeChromium")
    Public CodiceEdgeChromiumBeta As Integer = OttieniCodiceSoftware("CodiceEdgeChromiumBeta")
    Public CodiceEdgeCanary As Integer = OttieniCodiceSoftware("CodiceEdgeCanary")
    Public CodiceMidori As Integer = OttieniCodiceSoftware("CodiceMidori")
    Public CodiceFirefox As Integer = OttieniCodiceSoftware("CodiceFirefox")
    Public CodiceSeaMonkey As Integer = OttieniCodiceSoftware("CodiceSeaMonkey")
    Public CodiceThunderbird As Integer = OttieniCodiceSoftware("CodiceThunderbird")
    Public CodiceMullvad As Integer = OttieniCodiceSoftware("CodiceMullvad")
    Public CodiceNaverWhale As Integer = OttieniCodiceSoftware("CodiceNaverWhale")
    Public CodiceNortonPrivateBrowser As Integer = OttieniCodiceSoftware("CodiceNortonPrivateBrowser")
    Public CodiceOEClassic As Integer = OttieniCodiceSoftware("CodiceOEClassic")
    Public CodiceOpera As Integer = OttieniCodiceSoftware("CodiceOpera")
    Public CodicePaleMoon As Integer = OttieniCodiceSoftware("CodicePaleMoon")
    Public CodiceqBittorent As Integer = OttieniCodiceSoftware("CodiceqBittorent")
    Public CodiceSleipnir As Integer = OttieniCodiceSoftware("CodiceSleipnir")
    Public CodiceSlimJet As Integer = OttieniCodiceSoftware("CodiceSlimJet")
    Public CodiceSrWareIron As Integer = OttieniCodiceSoftware("CodiceSrWareIron")
    Public CodiceSupermium As Integer = OttieniCodiceSoftware("CodiceSupermium")
    Public CodiceThorium As Integer = OttieniCodiceSoftware("CodiceThorium")
    Public CodiceTorBrowser As Integer = OttieniCodiceSoftware("CodiceTorBrowser")
    Public CodiceUngoogled As Integer = OttieniCodiceSoftware("CodiceUngoogled")
    Public CodiceURBrowser As Integer = OttieniCodiceSoftware("CodiceURBrowser")
    Public CodiceuTorrent As Integer = OttieniCodiceSoftware("CodiceuTorrent")
    Public CodiceVivaldi As Integer = OttieniCodiceSoftware("CodiceVivaldi")
    Public CodiceWaterfox As Integer = OttieniCodiceSoftware("CodiceWaterfox")
    Public CodiceYandex As Integer = OttieniCodiceSoftware("CodiceYandex")
    Public CodiceCatsxp As Integer = OttieniCodiceSoftware("CodiceCatsxp")
    ''' <summary>
    ''' These three fields and CodicePerplexityComet use names with spaces instead of the Codice
    ''' prefix. The string here must match the array entry exactly, because string equality in
    ''' Array.IndexOf is case-sensitive.
    ''' </summary>
    Public CodiceAvastSecureBrowser As Integer = OttieniCodiceSoftware("Avast Secure Browser")
    Public CodiceAVGSecureBrowser As Integer = OttieniCodiceSoftware("AVG Secure Browser")
    Public CodiceAviraSecureBrowser As Integer = OttieniCodiceSoftware("Avira Secure Browser")
    Public CodiceZenBrowser As Integer = OttieniCodiceSoftware("CodiceZenBrowser")
    Public CodiceOperaGX As Integer = OttieniCodiceSoftware("CodiceOperaGX")
    Public CodiceRayBrowser As Integer = OttieniCodiceSoftware("CodiceRayBrowser")
    Public CodicePerplexityComet As Integer = OttieniCodiceSoftware("Perplexity Comet")

    ''' <summary>
    ''' Scans NomCodici from the start with string equality; each field runs it once, at
    ''' construction. No return type is declared, so the index comes back as Object and is converted
    ''' to Integer where each field is assigned.
    ''' </summary>
    Private Function OttieniCodiceSoftware(NomeSoftware As String)
        Return Array.IndexOf(NomCodici, NomeSoftware)
    End Function

    ''' <summary>
    ''' Fills every page from stored values: the built-in marks first, then the personal list
    ''' rebuilt from the module folder, then the date previews and the remaining options. Nothing is
    ''' written here; values reach My.Settings only through btnSalva_Click.
    ''' </summary>
    Private Sub Impostazioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'pagina moduli
        AttivazioneModuli()

        'pagina moduli personali
        AttivazioneModuliPersonali()

        'pagina altro
        CaricaModuliData()
        ' CaricaModuliData, called just above, must fill cmbDateFilename before the DateFormat
        ' lookup further down, because setting SelectedIndex on an empty combo throws.
        If My.Settings.AppendDate = True Then
            chkFilenameDate.Checked = True
            cmbDateFilename.Enabled = True
        Else
            chkFilenameDate.Checked = False
            cmbDateFilename.Enabled = False
        End If
        If My.Settings.RememberLastSoftware = True Then
            chkLastSoftware.Checked = True
        Else
            chkLastSoftware.Checked = False
        End If
        ' Only the stored flag is shown. The registry Run value is not read here, so the box can
        ' differ from what the registry actually holds.
        If My.Settings.LaunchAtStartup = True Then
            chkLaunchAtWindowsStart.Checked = True
        Else
            chkLaunchAtWindowsStart.Checked = False
        End If

        ' DateFormat stores the combo index plus one, keeping 0 for "no date". A stored 3 selects
        ' index 2, the "yyyy-MM-dd" preview. A stored 0 falls back to the first entry, so the
        ' combo still shows a choice when re-enabled. Stored values from 0 to 10 fit the ten
        ' previews; a larger one makes SelectedIndex throw.
        If My.Settings.DateFormat <> 0 Then
            cmbDateFilename.SelectedIndex = My.Settings.DateFormat - 1
        Else
            cmbDateFilename.SelectedIndex = 0
        End If

        If My.Settings.check_updates_on_launch = True Then
            chk_CheckUpdateOnLaunch.Checked = True
        Else
            chk_CheckUpdateOnLaunch.Checked = False
        End If

        ' Only the stored levels 0, 3 and 9 have a combo position (indexes 0, 1 and 2). Any other
        ' stored value leaves the combo's selection as it was before Load ran. btnSalva_Click maps
        ' the positions back the same way.
        If My.Settings.CompressionLevel = 0 Then
            cmb_CompressionLevel.SelectedIndex = 0
        ElseIf My.Settings.CompressionLevel = 3 Then
            cmb_CompressionLevel.SelectedIndex = 1
        ElseIf My.Settings.CompressionLevel = 9 Then
            cmb_CompressionLevel.SelectedIndex = 2
        End If

        If My.Settings.HiddenPassword = True Then
            chk_HidePassword.Checked = True
        Else
            chk_HidePassword.Checked = False
        End If

        If My.Settings.log_screen = True Then
            chk_ShowLog.Checked = True
        Else
            chk_ShowLog.Checked = False
        End If

        ' ColumnWidth sets the pixel width of each column and affects the list only when it is
        ' laid out in multiple columns.
        chklstModuliIntegrati.ColumnWidth = 170
    End Sub

    ''' <summary>
    ''' Copies each built-in module flag from My.Settings onto its list item. Setting names and
    ''' Codice fields don't always share a stem: MozillaFirefox pairs with CodiceFirefox, QBittorent
    ''' with CodiceqBittorent, MullvadBrowser with CodiceMullvad. A new module therefore needs a
    ''' block here, in SalvataggioModuli and in btnSelezionaSoftwareInstallati_Click, plus its
    ''' NomCodici entry, list item and setting.
    ''' </summary>
    Private Sub AttivazioneModuli()
        'ha la priorita la categoria delle impostazioni
        If My.Settings.ComodoDragon = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceComodoDragon, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceComodoDragon, False)
        End If

        ' The blocks are independent and can come in any order, because each reaches its item
        ' through its own index field rather than through its place in this method.
        If My.Settings.Filezilla = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceFileZilla, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceFileZilla, False)
        End If

        If My.Settings.GoogleChrome = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceGoogleChrome, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceGoogleChrome, False)
        End If

        If My.Settings.Lunascape = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceLunascape, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceLunascape, False)
        End If

        If My.Settings.Maxthon = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceMaxthon, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceMaxthon, False)
        End If

        If My.Settings.Midori = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceMidori, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceMidori, False)
        End If

        If My.Settings.MozillaFirefox = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceFirefox, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceFirefox, False)
        End If

        If My.Settings.MozillaSeaMonkey = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceSeaMonkey, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSeaMonkey, False)
        End If

        If My.Settings.MozillaThunderbird = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceThunderbird, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceThunderbird, False)
        End If

        If My.Settings.Opera = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceOpera, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceOpera, False)
        End If

        If My.Settings.PaleMoon = True Then
            chklstModuliIntegrati.SetItemChecked(CodicePaleMoon, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodicePaleMoon, False)
        End If

        If My.Settings.uTorrent = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceuTorrent, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceuTorrent, False)
        End If

        If My.Settings.Waterfox = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceWaterfox, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceWaterfox, False)
        End If

        If My.Settings.Yandex = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceYandex, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceYandex, False)
        End If

        If My.Settings.GoogleChromeCanary = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceGoogleChromeCanary, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceGoogleChromeCanary, False)
        End If

        If My.Settings.Epic = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceEpic, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEpic, False)
        End If

        If My.Settings.SlimJet = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceSlimJet, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSlimJet, False)
        End If

        If My.Settings.Vivaldi = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceVivaldi, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceVivaldi, False)
        End If

        If My.Settings.SRWareIron = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceSrWareIron, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSrWareIron, False)
        End If

        If My.Settings.Brave = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceBrave, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceBrave, False)
        End If

        If My.Settings.Basilisk = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceBasilisk, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceBasilisk, False)
        End If

        ' The setting keeps the spelling QBittorent with a capital Q, while the index field is
        ' CodiceqBittorent. The setting name is the stored key, so renaming it would drop
        ' previously saved values.
        If My.Settings.QBittorent = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceqBittorent, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceqBittorent, False)
        End If

        If My.Settings.eMClient = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceEmClient, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEmClient, False)
        End If

        If My.Settings.CocCocBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceCocCoc, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCocCoc, False)
        End If

        If My.Settings.CentBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceCentBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCentBrowser, False)
        End If

        If My.Settings.TorBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceTorBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceTorBrowser, False)
        End If

        ' EdgeChromiumBeta and EdgeChromium are separate items, at indexes 24 and 23. Checking one
        ' never affects the other.
        If My.Settings.EdgeChromiumBeta = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeChromiumBeta, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeChromiumBeta, False)
        End If

        If My.Settings.EdgeChromium = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeChromium, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeChromium, False)
        End If

        If My.Settings.URBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceURBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceURBrowser, False)
        End If

        If My.Settings.IridiumBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceIridiumBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceIridiumBrowser, False)
        End If

        If My.Settings.CCleanerBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceCCleanerBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCCleanerBrowser, False)
        End If

        If My.Settings.Capcut = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceCapcut, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCapcut, False)
        End If

        If My.Settings.LibreWolf = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceLibreWolf, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceLibreWolf, False)
        End If

        If My.Settings.NaverWhale = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceNaverWhale, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceNaverWhale, False)
        End If

        If My.Settings.EdgeCanary = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeCanary, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeCanary, False)
        End If
        If My.Settings.OEClassic = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceOEClassic, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceOEClassic, False)
        End If
        If My.Settings.Supermium = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceSupermium, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSupermium, False)
        End If
        If My.Settings.MullvadBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceMullvad, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceMullvad, False)
        End If
        If My.Settings.Sleipnir = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceSleipnir, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSleipnir, False)
        End If
        If My.Settings.Thorium = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceThorium, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceThorium, False)
        End If
        If My.Settings.Mercury = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceMercury, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceMercury, False)
        End If
        If My.Settings.Betterbird = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceBetterbird, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceBetterbird, False)
        End If
        If My.Settings.FloorP = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceFloorP, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceFloorP, False)
        End If
        ' The stored flag is UngoogledChromium, while the index field is CodiceUngoogled; only
        ' these matching blocks link the two.
        If My.Settings.UngoogledChromium = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceUngoogled, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceUngoogled, False)
        End If
        If My.Settings.NortonPrivateBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceNortonPrivateBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceNortonPrivateBrowser, False)
        End If
        If My.Settings.Catsxp = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceCatsxp, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCatsxp, False)
        End If
        If My.Settings.AvastSecureBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceAvastSecureBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceAvastSecureBrowser, False)
        End If
        If My.Settings.AVGSecureBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceAVGSecureBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceAVGSecureBrowser, False)
        End If
        If My.Settings.AviraSecureBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceAviraSecureBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceAviraSecureBrowser, False)
        End If
        If My.Settings.ZenBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceZenBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceZenBrowser, False)
        End If
        If My.Settings.OperaGX = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceOperaGX, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceOperaGX, False)
        End If
        If My.Settings.RayBrowser = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceRayBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceRayBrowser, False)
        End If
        If My.Settings.PerplexityComet = True Then
            chklstModuliIntegrati.SetItemChecked(CodicePerplexityComet, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodicePerplexityComet, False)
        End If
    End Sub

    ''' <summary>
    ''' The inverse of AttivazioneModuli: reads each item's mark by the same index and writes the
    ''' matching setting. Only the list is read, so marks set by the select-all, deselect-all or
    ''' detect buttons are saved exactly as shown. Every flag is rewritten on each save, including
    ''' ones the user left alone.
    ''' </summary>
    Private Sub SalvataggioModuli()
        If chklstModuliIntegrati.GetItemChecked(CodiceComodoDragon) = True Then
            My.Settings.ComodoDragon = True
        Else
            My.Settings.ComodoDragon = False
        End If

        If chklstModuliIntegrati.GetItemChecked(CodiceFileZilla) = True Then
            My.Settings.Filezilla = True
        Else
            My.Settings.Filezilla = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceGoogleChrome) = True Then
            My.Settings.GoogleChrome = True
        Else
            My.Settings.GoogleChrome = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceLunascape) = True Then
            My.Settings.Lunascape = True
        Else
            My.Settings.Lunascape = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceMaxthon) = True Then
            My.Settings.Maxthon = True
        Else
            My.Settings.Maxthon = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceMidori) = True Then
            My.Settings.Midori = True
        Else
            My.Settings.Midori = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceFirefox) = True Then
            My.Settings.MozillaFirefox = True
        Else
            My.Settings.MozillaFirefox = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceSeaMonkey) = True Then
            My.Settings.MozillaSeaMonkey = True
        Else
            My.Settings.MozillaSeaMonkey = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceThunderbird) = True Then
            My.Settings.MozillaThunderbird = True
        Else
            My.Settings.MozillaThunderbird = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceOpera) = True Then
            My.Settings.Opera = True
        Else
            My.Settings.Opera = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodicePaleMoon) = True Then
            My.Settings.PaleMoon = True
        Else
            My.Settings.PaleMoon = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceuTorrent) = True Then
            My.Settings.uTorrent = True
        Else
            My.Settings.uTorrent = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceWaterfox) = True Then
            My.Settings.Waterfox = True
        Else
            My.Settings.Waterfox = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceYandex) = True Then
            My.Settings.Yandex = True
        Else
            My.Settings.Yandex = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceGoogleChromeCanary) = True Then
            My.Settings.GoogleChromeCanary = True
        Else
            My.Settings.GoogleChromeCanary = False
        End If
        ' Epic
        If chklstModuliIntegrati.GetItemChecked(CodiceEpic) = True Then
            My.Settings.Epic = True
        Else
            My.Settings.Epic = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceSlimJet) = True Then
            My.Settings.SlimJet = True
        Else
            My.Settings.SlimJet = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceVivaldi) = True Then
            My.Settings.Vivaldi = True
        Else
            My.Settings.Vivaldi = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceSrWareIron) = True Then
            My.Settings.SRWareIron = True
        Else
            My.Settings.SRWareIron = False
        End If
        ' Brave
        If chklstModuliIntegrati.GetItemChecked(CodiceBrave) = True Then
            My.Settings.Brave = True
        Else
            My.Settings.Brave = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceBasilisk) = True Then
            My.Settings.Basilisk = True
        Else
            My.Settings.Basilisk = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceqBittorent) = True Then
            My.Settings.QBittorent = True
        Else
            My.Settings.QBittorent = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceEmClient) = True Then
            My.Settings.eMClient = True
        Else
            My.Settings.eMClient = False
        End If

        If chklstModuliIntegrati.GetItemChecked(CodiceCocCoc) = True Then
            My.Settings.CocCocBrowser = True
        Else
            My.Settings.CocCocBrowser = False
        End If

        If chklstModuliIntegrati.GetItemChecked(CodiceCentBrowser) = True Then
            My.Settings.CentBrowser = True
        Else
            My.Settings.CentBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceTorBrowser) = True Then
            My.Settings.TorBrowser = True
        Else
            My.Settings.TorBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceEdgeChromiumBeta) = True Then
            My.Settings.EdgeChromiumBeta = True
        Else
            My.Settings.EdgeChromiumBeta = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceEdgeChromium) = True Then
            My.Settings.EdgeChromium = True
        Else
            My.Settings.EdgeChromium = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceURBrowser) = True Then
            My.Settings.URBrowser = True
        Else
            My.Settings.URBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceIridiumBrowser) = True Then
            My.Settings.IridiumBrowser = True
        Else
            My.Settings.IridiumBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceCCleanerBrowser) = True Then
            My.Settings.CCleanerBrowser = True
        Else
            My.Settings.CCleanerBrowser = False
        End If

        If chklstModuliIntegrati.GetItemChecked(CodiceCapcut) = True Then
            My.Settings.Capcut = True
        Else
            My.Settings.Capcut = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceLibreWolf) = True Then
            My.Settings.LibreWolf = True
        Else
            My.Settings.LibreWolf = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceNaverWhale) = True Then
            My.Settings.NaverWhale = True
        Else
            My.Settings.NaverWhale = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceEdgeCanary) = True Then
            My.Settings.EdgeCanary = True
        Else
            My.Settings.EdgeCanary = False
        End If

        If chklstModuliIntegrati.GetItemChecked(CodiceOEClassic) = True Then
            My.Settings.OEClassic = True
        Else
            My.Settings.OEClassic = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceSupermium) = True Then
            My.Settings.Supermium = True
        Else
            My.Settings.Supermium = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceMullvad) = True Then
            My.Settings.MullvadBrowser = True
        Else
            My.Settings.MullvadBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceSleipnir) = True Then
            My.Settings.Sleipnir = True
        Else
            My.Settings.Sleipnir = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceThorium) = True Then
            My.Settings.Thorium = True
        Else
            My.Settings.Thorium = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceMercury) = True Then
            My.Settings.Mercury = True
        Else
            My.Settings.Mercury = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceBetterbird) = True Then
            My.Settings.Betterbird = True
        Else
            My.Settings.Betterbird = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceFloorP) = True Then
            My.Settings.FloorP = True
        Else
            My.Settings.FloorP = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceUngoogled) = True Then
            My.Settings.UngoogledChromium = True
        Else
            My.Settings.UngoogledChromium = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceNortonPrivateBrowser) = True Then
            My.Settings.NortonPrivateBrowser = True
        Else
            My.Settings.NortonPrivateBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceCatsxp) = True Then
            My.Settings.Catsxp = True
        Else
            My.Settings.Catsxp = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceAvastSecureBrowser) = True Then
            My.Settings.AvastSecureBrowser = True
        Else
            My.Settings.AvastSecureBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceAVGSecureBrowser) = True Then
            My.Settings.AVGSecureBrowser = True
        Else
            My.Settings.AVGSecureBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceAviraSecureBrowser) = True Then
            My.Settings.AviraSecureBrowser = True
        Else
            My.Settings.AviraSecureBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceZenBrowser) = True Then
            My.Settings.ZenBrowser = True
        Else
            My.Settings.ZenBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceOperaGX) = True Then
            My.Settings.OperaGX = True
        Else
            My.Settings.OperaGX = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodiceRayBrowser) = True Then
            My.Settings.RayBrowser = True
        Else
            My.Settings.RayBrowser = False
        End If
        If chklstModuliIntegrati.GetItemChecked(CodicePerplexityComet) = True Then
            My.Settings.PerplexityComet = True
        Else
            My.Settings.PerplexityComet = False
        End If
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: built-in flags, then personal module renames, then the rebuild of
    ''' the software combo on Backup_Restore, then the general options. The form closes last.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        ' When the user has unchecked everything, the CodiceEdgeChromium item is switched on
        ' before saving, so at least one built-in module flag is always stored as true.
        If chklstModuliIntegrati.CheckedItems.Count = 0 Then
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeChromium, True)
        End If
        ' Flags are written before the reload calls below, so anything those calls read from
        ' My.Settings sees the values just chosen.
        SalvataggioModuli()
        ' Renaming personal module files happens before the reloads, so a reload that reads the
        ' module folder sees the new extensions.
        SalvataggioModuliPersonali()
        ' The combo is emptied first, so the reload calls fill it from scratch instead of
        ' appending duplicates.
        Backup_Restore.combo_software.Items.Clear()
        CaricaModuliPredefiniti()
        Modulo_AggiungiSoftware.CaricaModuli()
        ' Turning Sorted on after the combo is filled sorts the items already present. Index 0
        ' below is therefore the alphabetically first entry, not the first one added.
        Backup_Restore.combo_software.Sorted = True
        ' Setting SelectedIndex to 0 throws if the combo has no items, so this relies on the
        ' reload calls above adding at least one.
        Backup_Restore.combo_software.SelectedIndex = 0

        'pagina General
        If chkLastSoftware.Checked = True Then
            My.Settings.RememberLastSoftware = True
        Else
            My.Settings.RememberLastSoftware = False
        End If

        ' The combo position is stored plus one; with the box unchecked, DateFormat is reset to 0
        ' whatever was selected. Picking the fifth preview, "dd-MM-yyyy" at index 4, stores 5.
        If chkFilenameDate.Checked = True Then
            My.Settings.AppendDate = True
            My.Settings.DateFormat = cmbDateFilename.SelectedIndex + 1
        Else
            My.Settings.AppendDate = False
            My.Settings.DateFormat = 0
        End If

        ' Only the registry step is guarded. A failure here does not stop the remaining options
        ' from being saved or the form from closing.
        Try
            If chkLaunchAtWindowsStart.Checked = True Then 'crea la chiave di registro o elimina
                My.Settings.LaunchAtStartup = True
                ' Writes under HKEY_LOCAL_MACHINE, which needs administrator rights. Without them
                ' SetValue throws; the Catch below tells the user and the rest of the save goes on.
                ' The path is wrapped in quotes so a folder with spaces stays one command.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", "SysaRio", """" + Application.ExecutablePath + """", RegistryValueKind.String)
            Else
                ' The stored flag is cleared whether or not the Run value exists.
                My.Settings.LaunchAtStartup = False
                ' GetValue returns the supplied default, Nothing, both when the value is absent
                ' and when the key itself is missing. Deletion is therefore attempted only when
                ' something is there to remove.
                If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", "SysaRio", Nothing) IsNot Nothing Then
                    ' The key must be opened writable (second argument True) for DeleteValue to
                    ' work. OpenSubKey on the hive object takes a relative path, without the
                    ' HKEY_LOCAL_MACHINE prefix that GetValue needs.
                    Using ChiaveRun As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                        ' With True as the second argument, DeleteValue throws if the value has
                        ' vanished since the check above; that error lands in the Catch.
                        ChiaveRun.DeleteValue("SysaRio", True)
                    End Using
                End If
            End If
        Catch ex As Exception
            ' The Run value stayed as it was, and the flag follows it.
            My.Settings.LaunchAtStartup = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", "SysaRio", Nothing) IsNot Nothing
            ' Whatever the actual exception was, the user sees the administrator message; the
            ' exception's own text is not shown.
            MessageBox.Show(varLinguaErroreAmministrazione, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If chk_CheckUpdateOnLaunch.Checked = True Then
            My.Settings.check_updates_on_launch = True
        Else
            My.Settings.check_updates_on_launch = False
        End If

        ' Reverses the Load mapping: indexes 0, 1 and 2 store 0, 3 and 9. With no selection (index
        ' -1), the stored level becomes 3.
        If cmb_CompressionLevel.SelectedIndex = 0 Then
            My.Settings.CompressionLevel = 0
        ElseIf cmb_CompressionLevel.SelectedIndex = 1 Then
            My.Settings.CompressionLevel = 3
        ElseIf cmb_CompressionLevel.SelectedIndex = 2 Then
            My.Settings.CompressionLevel = 9
        Else
            My.Settings.CompressionLevel = 3
        End If

        If chk_HidePassword.Checked = True Then
            My.Settings.HiddenPassword = True
        Else
            My.Settings.HiddenPassword = False
        End If

        If chk_ShowLog.Checked = True Then
            My.Settings.log_screen = True
        Else
            My.Settings.log_screen = False
        End If

        ' Close runs only after every option is written. Backup_Restore was already refreshed by
        ' the calls above while this form was still open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks every item without touching My.Settings; the marks are written only if btnSalva_Click
    ''' runs afterwards.
    ''' </summary>
    Private Sub btnSelezionaTutti_Click(sender As Object, e As EventArgs) Handles btnSelezionaTutti.Click
        Dim c As Integer

        For c = 0 To chklstModuliIntegrati.Items.Count - 1
            chklstModuliIntegrati.SetItemChecked(c, True)
        Next
    End Sub

    ''' <summary>
    ''' Clearing every mark is allowed here; btnSalva_Click later turns CodiceEdgeChromium back on
    ''' if nothing is checked.
    ''' </summary>
    Private Sub btnDeselezionaTutti_Click(sender As Object, e As EventArgs) Handles btnDeselezionaTutti.Click
        Dim c As Integer

        For c = 0 To chklstModuliIntegrati.Items.Count - 1
            chklstModuliIntegrati.SetItemChecked(c, False)
        Next
    End Sub

    ''' <summary>
    ''' Closes without writing anything, so every change on every page is dropped. Personal module
    ''' files keep their extensions, because renaming happens only in SalvataggioModuliPersonali.
    ''' </summary>
    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces every built-in mark with a folder test. A module is checked when its folder from
    ''' varModuli exists and unchecked otherwise, so earlier manual marks are overwritten. Nothing
    ''' is saved until btnSalva_Click.
    ''' </summary>
    Private Sub btnSelezionaSoftwareInstallati_Click(sender As Object, e As EventArgs) Handles btnSelezionaSoftwareInstallati.Click
        If My.Computer.FileSystem.DirectoryExists(varModuli.ComodoDragonFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceComodoDragon, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceComodoDragon, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.FilezillaFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceFileZilla, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceFileZilla, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.GoogleChromeFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceGoogleChrome, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceGoogleChrome, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.LunascapeFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceLunascape, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceLunascape, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.MaxthonFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceMaxthon, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceMaxthon, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.MidoriFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceMidori, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceMidori, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.MozillaFirefoxFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceFirefox, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceFirefox, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.MozillaSeaMonkeyFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceSeaMonkey, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSeaMonkey, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.MozillaThunderbirdFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceThunderbird, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceThunderbird, False)
        End If

        ' Two folders are tested for this one item, and either one being present checks it. VB's
        ' Or evaluates both DirectoryExists calls before combining the results.
        If My.Computer.FileSystem.DirectoryExists(varModuli.OperaFolder) = True Or My.Computer.FileSystem.DirectoryExists(varModuli.OperaNewFolder) = True Then
            chklstModuliIntegrati.SetItemChecked(CodiceOpera, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceOpera, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.PaleMoonFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodicePaleMoon, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodicePaleMoon, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.uTorrentFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceuTorrent, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceuTorrent, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.WaterfoxFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceWaterfox, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceWaterfox, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.YandexFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceYandex, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceYandex, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.GoogleChromeCanaryFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceGoogleChromeCanary, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceGoogleChromeCanary, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.EpicFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceEpic, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEpic, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.SlimJetFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceSlimJet, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSlimJet, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.VivaldiFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceVivaldi, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceVivaldi, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.SrWareIronFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceSrWareIron, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSrWareIron, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.BraveFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceBrave, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceBrave, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.BasiliskFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceBasilisk, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceBasilisk, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.qBittorentFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceqBittorent, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceqBittorent, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.eMClientFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceEmClient, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEmClient, False)
        End If


        If My.Computer.FileSystem.DirectoryExists(varModuli.CocCocBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceCocCoc, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCocCoc, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.CentBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceCentBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCentBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.TorBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceTorBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceTorBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.EdgeChromiumBetaFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeChromiumBeta, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeChromiumBeta, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.EdgeChromiumFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeChromium, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeChromium, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.URBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceURBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceURBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.IridiumBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceIridiumBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceIridiumBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.CCleanerBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceCCleanerBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCCleanerBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.CapcutFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceCapcut, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCapcut, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.LibreWolfFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceLibreWolf, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceLibreWolf, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.NaverWhaleFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceNaverWhale, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceNaverWhale, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.MicrosoftEdgeCanaryFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeCanary, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceEdgeCanary, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.OEClassicFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceOEClassic, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceOEClassic, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.SupermiumFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceSupermium, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSupermium, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.MullvadBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceMullvad, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceMullvad, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.SleipnirFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceSleipnir, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceSleipnir, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.ThoriumFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceThorium, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceThorium, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.MercuryFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceMercury, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceMercury, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.BetterbirdFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceBetterbird, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceBetterbird, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.FloorPFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceFloorP, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceFloorP, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.UngoogledFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceUngoogled, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceUngoogled, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.NortonPrivateBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceNortonPrivateBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceNortonPrivateBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.CatsxpFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceCatsxp, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceCatsxp, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.AvastSecureBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceAvastSecureBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceAvastSecureBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.AVGSecureBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceAVGSecureBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceAVGSecureBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.AviraSecureBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceAviraSecureBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceAviraSecureBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.ZenBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceZenBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceZenBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.OperaGXFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceOperaGX, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceOperaGX, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.RayBrowserFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodiceRayBrowser, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodiceRayBrowser, False)
        End If

        If My.Computer.FileSystem.DirectoryExists(varModuli.PerplexityCometFolder) Then
            chklstModuliIntegrati.SetItemChecked(CodicePerplexityComet, True)
        Else
            chklstModuliIntegrati.SetItemChecked(CodicePerplexityComet, False)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the personal module list from disk. Active files (.mdl) become checked items, then
    ''' inactive ones (.md_) are appended unchecked. Marks come only from the file extensions, so
    ''' calling this discards any mark the user changed but has not saved.
    ''' </summary>
    Sub AttivazioneModuliPersonali()
        ' The list is cleared first because this method runs again after adding, editing or
        ' deleting a module; otherwise each reload would append duplicates.
        chklstModuliPersonali.Items.Clear()

        Dim str_fileName As String
        Dim str_Software As String
        Dim col_files As ObjectModel.ReadOnlyCollection(Of String)

        Dim strModuleFolder As String = ""

        ' A file named portable.txt beside the executable switches to the portable module folder.
        ' The save, delete and edit handlers repeat the same test, so all of them use the same
        ' folder.
        If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "portable.txt")) Then
            strModuleFolder = var.ZalvaraPortableModFolder
        Else
            strModuleFolder = var.ZalvaraModFolder
        End If

        ' The search includes subfolders. However, the save, delete and edit handlers build paths
        ' as folder plus name, so only files directly in the module folder line up with those
        ' paths. The folder value is joined by plain concatenation there, so it must end with a
        ' path separator.
        col_files = My.Computer.FileSystem.GetFiles(strModuleFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.mdl")

        Dim x As Integer
        ' x walks the .mdl files in the order GetFiles returns them, and that order becomes the
        ' item order in the list.
        For x = 0 To col_files.Count - 1
            ' Keeps the file name (GetFiles gives "/" separators under Mono) and drops the last four
            ' characters, the extension: a path ending in \MyApp.mdl gives MyApp.
            str_fileName = Path.GetFileName(col_files(x))
            str_fileName = str_fileName.Remove(str_fileName.Length - 4)
            chklstModuliPersonali.Items.Add(str_fileName)
            ' After each Add the list holds at least one item. The inner loop then checks every
            ' item whose text appears anywhere in the current .mdl path, which always includes the
            ' item just added. With A.mdl already listed, adding AB.mdl re-checks A (its text is
            ' inside the AB.mdl path) and checks AB. Every .mdl item ends up checked.
            If chklstModuliPersonali.Items.Count > 0 Then
                Dim i As Integer
                ' i restarts at 0 for each file, so the total work grows with the square of the
                ' number of .mdl files.
                For i = 0 To chklstModuliPersonali.Items.Count - 1
                    str_Software = chklstModuliPersonali.Items(i).ToString
                    If col_files(x).Contains(str_Software) Then
                        chklstModuliPersonali.SetItemChecked(i, True)
                    End If
                Next
            Else : chklstModuliPersonali.SetItemChecked(0, True)
            End If
        Next x

        'Aggiungiamo un elenco con i moduli disattivati/modificati
        col_files = My.Computer.FileSystem.GetFiles(strModuleFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.md_")
        ' Inactive modules are listed after all active ones and stay unchecked. A name present
        ' both as .mdl and as .md_ shows up twice.
        Dim y As Integer
        For y = 0 To col_files.Count - 1
            str_fileName = Path.GetFileName(col_files(y))
            str_fileName = str_fileName.Remove(str_fileName.Length - 4)
            chklstModuliPersonali.Items.Add(str_fileName)
        Next y
    End Sub

    ''' <summary>
    ''' Applies the check marks by renaming: checked items must end in .mdl and unchecked ones in
    ''' .md_. RenameFile takes only the new name, not a path. The whole loop sits inside one Try,
    ''' so the first rename that fails (missing source, name clash, file in use) ends processing of
    ''' the remaining items, and its error is shown.
    ''' </summary>
    Private Sub SalvataggioModuliPersonali()
        Dim Filename As String
        Dim strModuleFolder As String = ""

        If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "portable.txt")) Then
            strModuleFolder = var.ZalvaraPortableModFolder
        Else
            strModuleFolder = var.ZalvaraModFolder
        End If

        Try ' Aggiungiamo l'estensione mdl/md_ a seconda dello stato nella listbox. Checked=mdl ; Unckecked= md_
            ' With an empty list the loop is skipped and no file is touched.
            If chklstModuliPersonali.Items.Count > 0 Then
                Dim x As Integer
                For x = 0 To chklstModuliPersonali.Items.Count - 1
                    If chklstModuliPersonali.GetItemChecked(x) = True Then
                        Filename = chklstModuliPersonali.Items(x).ToString & ".mdl"
                        ' If the wanted .mdl already exists, nothing is renamed, so an item left
                        ' in its loaded state does no file work. An item Foo that is checked while
                        ' only Foo.md_ exists gets renamed to Foo.mdl. If both Foo.mdl and Foo.md_
                        ' exist, neither file changes.
                        If Not My.Computer.FileSystem.FileExists(strModuleFolder & Filename) Then
                            My.Computer.FileSystem.RenameFile(strModuleFolder & chklstModuliPersonali.Items(x).ToString & ".md_", Filename)
                        End If
                    Else
                        Filename = chklstModuliPersonali.Items(x).ToString & ".md_"
                        ' The mirror case: an unchecked item whose .md_ file is missing has its
                        ' .mdl renamed to .md_, which deactivates it.
                        If Not My.Computer.FileSystem.FileExists(strModuleFolder & Filename) Then
                            My.Computer.FileSystem.RenameFile(strModuleFolder & chklstModuliPersonali.Items(x).ToString & ".mdl", Filename)
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ' Only ex.Message is shown. After the box is closed, btnSalva_Click carries on, so
            ' built-in flags and general options are still written.
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the ten date-format previews from the current time. DateFormat indexes this order
    ''' (stored value minus one), so inserting a preview changes the meaning of every stored value
    ''' after it.
    ''' </summary>
    Private Sub CaricaModuliData()
        cmbDateFilename.Items.Clear()
        ' The first two previews join numbers without zero padding, so their length varies: a
        ' month of 3 and a day of 7 join as "37", not "0307".
        cmbDateFilename.Items.Add(DateTime.Now.Year & DateTime.Now.Month & DateTime.Now.Day & DateTime.Now.Hour & DateTime.Now.Minute)
        cmbDateFilename.Items.Add(DateTime.Now.Year & DateTime.Now.Month & DateTime.Now.Day)
        cmbDateFilename.Items.Add(DateTime.Now.ToString("yyyy-MM-dd"))
        cmbDateFilename.Items.Add(DateTime.Now.ToString("yyyy-dd-MM"))
        cmbDateFilename.Items.Add(DateTime.Now.ToString("dd-MM-yyyy"))
        cmbDateFilename.Items.Add(DateTime.Now.ToString("MM-dd-yyyy"))
        ' MonthName returns the full month name in the current culture, so these four previews
        ' follow the system language.
        cmbDateFilename.Items.Add(DateTime.Now.Year & " " & MonthName(DateTime.Now.Month) & " " & DateTime.Now.Day)
        cmbDateFilename.Items.Add(DateTime.Now.Year & " " & MonthName(DateTime.Now.Month) & " " & DateTime.Now.Day & " - " & DateTime.Now.Hour & "." & DateTime.Now.Minute)
        cmbDateFilename.Items.Add(DateTime.Now.Day & " " & MonthName(DateTime.Now.Month) & " " & DateTime.Now.Year)
        cmbDateFilename.Items.Add(MonthName(DateTime.Now.Month) & " " & DateTime.Now.Day & " " & DateTime.Now.Year)

        ' Selects the first preview as a default; Load replaces it with the stored DateFormat
        ' right after this returns.
        cmbDateFilename.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Keeps the format combo usable only while dates are wanted. Load still sets Enabled itself,
    ''' because this handler runs only when Checked actually changes value.
    ''' </summary>
    Private Sub chkFilenameDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilenameDate.CheckedChanged
        If chkFilenameDate.Checked = True Then
            cmbDateFilename.Enabled = True
        Else
            cmbDateFilename.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Setting ModificaModuloPersonale to 0 puts the shared flag in add mode before the dialog
    ''' opens; btnEditModule_Click sets 1 instead. ShowDialog blocks until the dialog closes, so the
    ''' reload afterwards picks up any file written, but it also resets unsaved marks to the files'
    ''' state.
    ''' </summary>
    Private Sub btnAddPersonalModule_Click(sender As Object, e As EventArgs) Handles btnAddPersonalModule.Click
        ModificaModuloPersonale = 0
        Aggiungi_Software.ShowDialog()
        AttivazioneModuliPersonali()
    End Sub

    ''' <summary>
    ''' Acts on the highlighted item (SelectedItems), not on the checked ones. The active .mdl file
    ''' is preferred; the .md_ file is tried only when no .mdl exists for that name.
    ''' </summary>
    Private Sub btnDeleteModule_Click(sender As Object, e As EventArgs) Handles btnDeleteModule.Click
        If chklstModuliPersonali.SelectedItems.Count > 0 Then
            Dim strModuleFolder As String = ""

            If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "portable.txt")) Then
                strModuleFolder = var.ZalvaraPortableModFolder
            Else
                strModuleFolder = var.ZalvaraModFolder
            End If

            'cancellazione del modulo attivo
            If My.Computer.FileSystem.FileExists(strModuleFolder & chklstModuliPersonali.SelectedItems(0).ToString & ".mdl") Then
                If MessageBox.Show(varLingua_Delete & " " & chklstModuliPersonali.SelectedItems(0).ToString & "?", varLinguaEliminaModuloPersonale, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' SendToRecycleBin moves the file to the recycle bin instead of removing it,
                    ' and OnlyErrorDialogs limits shell dialogs to errors.
                    My.Computer.FileSystem.DeleteFile(strModuleFolder & chklstModuliPersonali.SelectedItems(0).ToString & ".mdl", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                End If
            Else
                'cancellazione del modulo disattivato/modificato per errore di sistema
                If My.Computer.FileSystem.FileExists(strModuleFolder & chklstModuliPersonali.SelectedItems(0).ToString & ".md_") Then
                    If MessageBox.Show(varLingua_Delete & " " & chklstModuliPersonali.SelectedItems(0).ToString & "?", varLinguaEliminaModuloPersonale, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        My.Computer.FileSystem.DeleteFile(strModuleFolder & chklstModuliPersonali.SelectedItems(0).ToString & ".md_", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    End If
                End If
            End If
            ' The list is rebuilt whether or not anything was deleted, including after a No
            ' answer, so unsaved marks are dropped in both cases.
            AttivazioneModuliPersonali()
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected module's fields into the shared Temp variables. It then opens the same
    ''' dialog used for adding, with ModificaModuloPersonale set to 1 to mark edit mode.
    ''' </summary>
    Private Sub btnEditModule_Click(sender As Object, e As EventArgs) Handles btnEditModule.Click
        If chklstModuliPersonali.SelectedItems.Count > 0 Then
            Dim strModuleFolder As String = ""

            If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "portable.txt")) Then
                strModuleFolder = var.ZalvaraPortableModFolder
            Else
                strModuleFolder = var.ZalvaraModFolder
            End If

            Dim strFile As String = ""
            ' The .mdl file is looked for first. If neither file exists, strFile stays empty and
            ' the reads below receive an empty path.
            If My.Computer.FileSystem.FileExists(strModuleFolder & chklstModuliPersonali.SelectedItems(0).ToString & ".mdl") Then
                strFile = strModuleFolder & chklstModuliPersonali.SelectedItems(0).ToString & ".mdl"
            Else
                If My.Computer.FileSystem.FileExists(strModuleFolder & chklstModuliPersonali.SelectedItems(0).ToString & ".md_") Then
                    strFile = strModuleFolder & chklstModuliPersonali.SelectedItems(0).ToString & ".md_"
                End If
            End If

            ModificaModuloPersonale = 1
            Dim OperFileIni As New fileINI.OperazioniFileINI
            ' Reads five keys from two sections of the module file, each with an empty default:
            ' Software, Filename and Folder under Module Info, and Author and Version under Author
            ' Info.
            TempSoftwarePersonale = OperFileIni.IniRead(strFile, "Module Info", "Software", "", False)
            TempFilePersonale = OperFileIni.IniRead(strFile, "Module Info", "Filename", "", False)
            TempCartellaPersonale = OperFileIni.IniRead(strFile, "Module Info", "Folder", "", False)
            TempAutorePersonale = OperFileIni.IniRead(strFile, "Author Info", "Author", "", False)
            TempVersionePersonale = OperFileIni.IniRead(strFile, "Author Info", "Version", "", False)

            ' The Temp values must be set before this point, because the dialog opens modally
            ' here. After it closes, the list is rebuilt to show any renamed or rewritten module.
            Aggiungi_Software.ShowDialog()
            AttivazioneModuliPersonali()
        End If
    End Sub
End Class
