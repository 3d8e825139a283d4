''' <summary>
''' Fills the main combo with the built-in modules and names backup archives.
''' </summary>
Module operazioni

    ''' <summary>
    ''' Adds one combo item per built-in module whose My.Settings flag is on, through the start
    ''' helper of the engine that backs it up.
    ''' </summary>
    Public Sub CaricaModuliPredefiniti()
        ' Maps each combo label to the My.Settings flag that enables it. The label is the only
        ' value passed on, so renaming a key changes what the start helper receives.
        Dim Moduli As New Dictionary(Of String, Boolean) From {
            {"Avast Secure Browser", My.Settings.AvastSecureBrowser}, {"AVG Secure Browser", My.Settings.AVGSecureBrowser},
            {"Avira Secure Browser", My.Settings.AviraSecureBrowser}, {"Basilisk", My.Settings.Basilisk}, {"Brave", My.Settings.Brave},
            {"Capcut", My.Settings.Capcut}, {"Catsxp", My.Settings.Catsxp}, {"CCleaner Browser", My.Settings.CCleanerBrowser},
            {"CentBrowser", My.Settings.CentBrowser}, {"Coc Coc Browser", My.Settings.CocCocBrowser}, {"Comodo Dragon", My.Settings.ComodoDragon},
            {"eM Client", My.Settings.eMClient}, {"Epic Privacy Browser", My.Settings.Epic}, {"FileZilla", My.Settings.Filezilla},
            {"FloorP", My.Settings.FloorP}, {"Google Chrome", My.Settings.GoogleChrome}, {"Google Chrome Canary", My.Settings.GoogleChromeCanary},
            {"Iridium Browser", My.Settings.IridiumBrowser}, {"LibreWolf", My.Settings.LibreWolf}, {"Lunascape", My.Settings.Lunascape},
            {"Maxthon", My.Settings.Maxthon}, {"Mercury", My.Settings.Mercury}, {"Microsoft Edge", My.Settings.EdgeChromium},
            {"Microsoft Edge Beta", My.Settings.EdgeChromiumBeta}, {"Microsoft Edge Canary", My.Settings.EdgeCanary}, {"Midori", My.Settings.Midori},
            {"Mozilla Firefox", My.Settings.MozillaFirefox}, {"Mozilla SeaMonkey", My.Settings.MozillaSeaMonkey},
            {"Mullvad Browser", My.Settings.MullvadBrowser}, {"Naver Whale", My.Settings.NaverWhale},
            {"Norton Private Browser", My.Settings.NortonPrivateBrowser}, {"OE Classic", My.Settings.OEClassic}, {"Opera GX", My.Settings.OperaGX},
            {"PaleMoon", My.Settings.PaleMoon}, {"Perplexity Comet", My.Settings.PerplexityComet}, {"qBittorrent", My.Settings.QBittorent},
            {"Ray", My.Settings.RayBrowser}, {"Sleipnir", My.Settings.Sleipnir}, {"SlimJet", My.Settings.SlimJet}, {"SRWare Iron", My.Settings.SRWareIron},
            {"Supermium", My.Settings.Supermium}, {"Thorium", My.Settings.Thorium}, {"Tor Browser", My.Settings.TorBrowser},
            {"Ungoogled Chromium", My.Settings.UngoogledChromium}, {"URBrowser", My.Settings.URBrowser}, {"uTorrent", My.Settings.uTorrent},
            {"Vivaldi", My.Settings.Vivaldi}, {"Waterfox", My.Settings.Waterfox}, {"Yandex", My.Settings.Yandex}, {"Zen Browser", My.Settings.ZenBrowser}}
        For Each Modulo In Moduli
            ' Only modules whose flag is True get an item. A False flag adds nothing.
            If Modulo.Value Then OneFolder_Start(Modulo.Key)
        Next
        ' Opera, Thunderbird and Betterbird stay out of the dictionary because each goes through
        ' its own start helper. Their items, when enabled, follow all the dictionary entries.
        If My.Settings.Opera Then Opera_Start()
        If My.Settings.MozillaThunderbird Then Thunderbird_Start()
        If My.Settings.Betterbird Then TwoFolder_Start("Betterbird")
    End Sub

    ''' <summary>
    ''' The date appended to an archive name in the style stored in DateFormat (the index of the
    ''' settings window's list plus one); empty for 0, which means no date.
    ''' </summary>
    Public Function CreaDataSalvataggio(ByVal Formato As Integer) As String
        ' The clock is read once, so every part of the stamp comes from the same moment.
        Dim Ora As DateTime = DateTime.Now
        ' Every non-empty result begins with a space, so the caller can append it straight after
        ' the archive name.
        Select Case Formato
            ' The numbers are joined with no padding or separator. On 5 March 2024 at 9:07 this
            ' gives " 2024359 7" without the space, that is " 20243597".
            Case 1 : Return " " & Ora.Year & Ora.Month & Ora.Day & Ora.Hour & Ora.Minute
            Case 2 : Return " " & Ora.Year & Ora.Month & Ora.Day
            Case 3 : Return " " & Ora.ToString("yyyy-MM-dd")
            ' Day comes before month here, the reverse of case 3: 5 March 2024 gives "
            ' 2024-05-03".
            Case 4 : Return " " & Ora.ToString("yyyy-dd-MM")
            Case 5 : Return " " & Ora.ToString("dd-MM-yyyy")
            Case 6 : Return " " & Ora.ToString("MM-dd-yyyy")
            ' MonthName gives the full month name in the current culture, for example " 2024 March
            ' 5".
            Case 7 : Return " " & Ora.Year & " " & MonthName(Ora.Month) & " " & Ora.Day
            ' Hour and minute are not padded, so 9:07 shows as "9.7", giving " 2024 March 5 -
            ' 9.7".
            Case 8 : Return " " & Ora.Year & " " & MonthName(Ora.Month) & " " & Ora.Day & " - " & Ora.Hour & "." & Ora.Minute
            Case 9 : Return " " & Ora.Day & " " & MonthName(Ora.Month) & " " & Ora.Year
            Case 10 : Return " " & MonthName(Ora.Month) & " " & Ora.Day & " " & Ora.Year
            ' Zero, negative numbers and anything above 10 all return an empty string, so no date
            ' is appended.
            Case Else : Return ""
        End Select
    End Function
End Module
