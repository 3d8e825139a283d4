' Fills the PluginScanner form's lstPlugins list view with the extensions found in browser
' profiles, one row per extension. Each row holds the name, the identifier or file name, the
' description, a safe/unsafe/unknown rating and the profile name. The Chrome-based scan reads each
' extension's first version folder and its English messages.json. The Firefox-based scan opens
' packed archives through EstraiFileInfoFirefox, or reads install.rdf from unpacked folders.
' Ratings come from exact name matches against the fixed arrays below, and rows whose name could
' not be read are then patched from hard-coded tables keyed on the identifier column.
' EstraiFileInfoFirefox and DatiNuoviPlugin share the module field DescrizionePlugin, so
' extraction must run before the manifest is parsed.
Imports System.Collections.ObjectModel
Imports System.IO.Compression
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Module plugin_scanner
    ''' <summary>
    ''' Target type for Newtonsoft deserialization of a whole manifest.json. Newtonsoft matches
    ''' property names without regard to case by default, so the manifest's lowercase name and
    ''' description keys fill Name and Description. Keys with no matching property are ignored.
    ''' </summary>
    Public Class Account
        Public Property ID As String
        Public Property Name As String
        Public Property Description As String
    End Class

    ''' <summary>
    ''' Compared by exact, case-sensitive equality with column 0 of Firefox rows. A match rates the
    ''' row safe unless DangerousFirefoxPlugin also matches, because that array is checked
    ''' afterwards. The text parsers below copy attribute text without decoding XML entities, so an
    ''' entry such as the one holding &amp;amp; matches the raw form.
    ''' </summary>
    Private safepluginfirefox = {"Firebug", "Greasemonkey", "Adblock Plus", "Tab Memory Usage", "Referrer Control", "RefControl", "Element Hiding Helper for Adblock Plus", "Italian dictionary", "NetVideoHunter", "English dictionary", "uBlock Origin", "Enhancer for YouTube™", "Language Manager", "DevEdition theme enabler", "ZenMate Security, Privacy &amp; Unblock VPN", "AdBlock", "AdBlocker for YouTube™", "Video Downloader Prime", "Google search link fix", "Referer Control", "S3.Translator", "Facebook Container", "Italiano (IT) Language Pack", "Popup Blocker Ultimate", "Channel Blocker", "Feedbro", "Tampermonkey", "Zalvara Pass Generator", "Live Stream Downloader", "CouponBirds - SmartCoupon Coupon Finder", "Block Site"}
    ''' <summary>
    ''' Checked after safepluginfirefox in both Firefox loops, so a name listed in both arrays ends
    ''' up rated unsafe.
    ''' </summary>
    Private DangerousFirefoxPlugin = {"HoluHola VPN Proxy", "FF Protect AntiVir", "FF Helper Checker", "FF Search Informer", "Avira Browser Safety", "AVG Web TuneUp"}
    ''' <summary>
    ''' Read only by GoogleExtSafe. It is matched against the name GoogleExtName read from
    ''' messages.json, or against the literal Cannot Retrieve.
    ''' </summary>
    Private safepluginchrome = {"Slides", "Docs", "Google Drive", "YouTube", "Adblock Plus", "Sheets", "Google Docs Offline", "Chrome Web Store Payments", "Gmail", "Adobe Acrobat", "Ace Script", "Honey", "Chrome Media Router", "ColorZilla", "AdBlock", "Tampermonkey", "Zalvara Pass Generator"}
    ''' <summary>
    ''' Checked after safepluginchrome in GoogleExtSafe, so this array wins for a name that appears
    ''' in both.
    ''' </summary>
    Private dangerouspluginchrome = {"HoluHola VPN Proxy", "FindMeFreebies", "Unlimited Free VPN - Hola", "Hola", "ShopGenius", "Hover Zoom", "AVG Web TuneUp", "Avira Browser Safety"}
    ''' <summary>
    ''' Holds the text of the English messages.json from the last archive that EstraiFileInfoFirefox
    ''' found one in, and DatiNuoviPlugin reads it afterwards. Nothing in this module clears it, so
    ''' it keeps that text until another archive supplies a messages file.
    ''' </summary>
    Private DescrizionePlugin As String = Nothing

    ''' <summary>
    ''' Expects the browser's user-data folder, which contains Default\Extensions with one folder
    ''' per extension id and version subfolders inside it. Only the Default profile is read. A
    ''' failure on one extension shows a message box, and the loop then moves on to the next
    ''' extension.
    ''' </summary>
    Public Sub ScanChromeBasedBrowser(Browser_ProfileFolder As String)
        ' The list is cleared first because the patch loop at the end walks every row in it, and
        ' rows from an earlier scan would otherwise be patched and shown again.
        PluginScanner.lstPlugins.Items.Clear()
        ' Both guards show a message and return before anything is added, so the list stays empty
        ' when a folder is missing.
        If My.Computer.FileSystem.DirectoryExists(Browser_ProfileFolder & "\Default") = False Then
            MessageBox.Show("Profile folder not found")
            Exit Sub
        End If
        If My.Computer.FileSystem.DirectoryExists(Browser_ProfileFolder & "\Default\Extensions") = False Then
            MessageBox.Show("Extensions folder not found")
            Exit Sub
        End If
        ' Each child folder's name is the extension id, which goes into column 1 and is the key
        ' for the patch table further down.
        For Each googleext As String In My.Computer.FileSystem.GetDirectories(Browser_ProfileFolder & "\Default\Extensions")
            Dim extension As String = Browser_ProfileFolder & "\Default\Extensions\"
            ' Six slots are allocated but only indexes 0 to 4 are filled: name, id, description,
            ' rating and the profile label. The ListViewItem therefore gets a sixth, empty
            ' subitem.
            Dim varcontenitore_pluginscanner(5) As String
            Dim lstrow As ListViewItem = Nothing
            Try
                Dim conta As ReadOnlyCollection(Of String) = Nothing
                ' A folder named Temp is skipped and gets no row.
                If My.Computer.FileSystem.GetDirectoryInfo(googleext).Name = "Temp" Then

                Else
                    ' conta(0) is taken as the extension's files, the first version subfolder. An
                    ' extension folder with no subfolders makes conta(0) throw, so the Catch shows
                    ' the error and that extension gets no row.
                    conta = My.Computer.FileSystem.GetDirectories(googleext)
                    ' Locale folders are tried in the order en_US, en_GB, en, and the first one
                    ' present is used. The three branches differ only in the folder name. A locale
                    ' folder without messages.json throws on the read, and the extension is
                    ' skipped through the Catch.
                    If My.Computer.FileSystem.DirectoryExists(conta(0) & "\_locales\en_US") Then
                        ' The file is parsed here before anything is filled in, so text that is
                        ' not valid JSON throws first and the extension gets no row.
                        Dim jsonResult0 As JObject = JObject.Parse(My.Computer.FileSystem.ReadAllText(conta(0) & "\_locales\en_US\messages.json"))
                        varcontenitore_pluginscanner(0) = GoogleExtName(My.Computer.FileSystem.ReadAllText(conta(0) & "\_locales\en_US\messages.json"))
                        varcontenitore_pluginscanner(1) = My.Computer.FileSystem.GetDirectoryInfo(googleext).Name
                        varcontenitore_pluginscanner(2) = GoogleExtDescription(My.Computer.FileSystem.ReadAllText(conta(0) & "\_locales\en_US\messages.json"))
                        ' The rating depends only on the name just read, so an extension whose
                        ' messages.json carries a different display name is rated unknown.
                        varcontenitore_pluginscanner(3) = GoogleExtSafe(varcontenitore_pluginscanner(0))
                        varcontenitore_pluginscanner(4) = "Default"
                        lstrow = New ListViewItem(varcontenitore_pluginscanner)
                        ' The Tag keeps the full extension folder path for code that acts on the
                        ' selected row.
                        lstrow.Tag = googleext
                        PluginScanner.lstPlugins.Items.Add(lstrow)
                    ElseIf My.Computer.FileSystem.DirectoryExists(conta(0) & "\_locales\en_GB") Then
                        Dim jsonResult0 As JObject = JObject.Parse(My.Computer.FileSystem.ReadAllText(conta(0) & "\_locales\en_GB\messages.json"))
                        varcontenitore_pluginscanner(0) = GoogleExtName(My.Computer.FileSystem.ReadAllText(conta(0) & "\_locales\en_GB\messages.json"))
                        varcontenitore_pluginscanner(1) = My.Computer.FileSystem.GetDirectoryInfo(googleext).Name
                        varcontenitore_pluginscanner(2) = GoogleExtDescription(My.Computer.FileSystem.ReadAllText(conta(0) & "\_locales\en_GB\messages.json"))
                        varcontenitore_pluginscanner(3) = GoogleExtSafe(varcontenitore_pluginscanner(0))
                        varcontenitore_pluginscanner(4) = "Default"
                        lstrow = New ListViewItem(varcontenitore_pluginscanner)
                        lstrow.Tag = googleext
                        PluginScanner.lstPlugins.Items.Add(lstrow)
                    ElseIf My.Computer.FileSystem.DirectoryExists(conta(0) & "\_locales\en") Then
                        Dim jsonResult0 As JObject = JObject.Parse(My.Computer.FileSystem.ReadAllText(conta(0) & "\_locales\en\messages.json"))
                        varcontenitore_pluginscanner(0) = GoogleExtName(My.Computer.FileSystem.ReadAllText(conta(0) & "\_locales\en\messages.json"))
                        varcontenitore_pluginscanner(1) = My.Computer.FileSystem.GetDirectoryInfo(googleext).Name
                        varcontenitore_pluginscanner(2) = GoogleExtDescription(My.Computer.FileSystem.ReadAllText(conta(0) & "\_locales\en\messages.json"))
                        varcontenitore_pluginscanner(3) = GoogleExtSafe(varcontenitore_pluginscanner(0))
                        varcontenitore_pluginscanner(4) = "Default"
                        lstrow = New ListViewItem(varcontenitore_pluginscanner)
                        lstrow.Tag = googleext
                        PluginScanner.lstPlugins.Items.Add(lstrow)
                    Else
                        ' When there is no English locale folder, both name and description are
                        ' Cannot Retrieve. GoogleExtSafe then returns the unknown label, and the
                        ' row relies on the id table below to get real values.
                        varcontenitore_pluginscanner(0) = "Cannot Retrieve"
                        varcontenitore_pluginscanner(1) = My.Computer.FileSystem.GetDirectoryInfo(googleext).Name
                        varcontenitore_pluginscanner(2) = "Cannot Retrieve"
                        varcontenitore_pluginscanner(3) = GoogleExtSafe(varcontenitore_pluginscanner(0))
                        varcontenitore_pluginscanner(4) = "Default"
                        lstrow = New ListViewItem(varcontenitore_pluginscanner)
                        lstrow.Tag = googleext
                        PluginScanner.lstPlugins.Items.Add(lstrow)
                    End If

                End If
            Catch ex As Exception
                ' The error is shown once per failing extension, and the loop carries on with the
                ' next folder.
                MessageBox.Show(ex.Message)
            End Try
        Next

        'decrypt plugins
        For index4 As Integer = 0 To PluginScanner.lstPlugins.Items.Count - 1
            ' This runs after every row has been added. Rows named Cannot Retrieve, whether from a
            ' missing locale folder or from GoogleExtName finding none of its keys, are matched by
            ' the id in column 1. A match replaces name, description and rating with fixed text.
            ' Rows with an unlisted id keep Cannot Retrieve, and rows whose name was read are
            ' never touched.
            If PluginScanner.lstPlugins.Items(index4).Text = "Cannot Retrieve" Then
                Select Case PluginScanner.lstPlugins.Items(index4).SubItems(1).Text
                    Case "efaidnbmnnnibpcajpcglclefindmkaj"
                        PluginScanner.lstPlugins.Items(index4).Text = "Adobe Acrobat"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Convert current web page to an Adobe PDF file (Windows only)"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                    Case "mjbepbhonbojpoaenhckjocchgfiaofo"
                        PluginScanner.lstPlugins.Items(index4).Text = "Ace Script"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "User Script Manager with the support of Ace Stream technologies"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                    Case "ndcljioonkecdnaaihodjgiliohngojp"
                        PluginScanner.lstPlugins.Items(index4).Text = "RecordRTC"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Record screen activity, camera, tab, speakers in 4K HD video format"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                    Case "bmnlcjabgnpnenekpadlanbbkooimhnj"
                        PluginScanner.lstPlugins.Items(index4).Text = "Honey"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Automatically find and apply coupon codes when you shop online!"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                    Case "pkedcjkdefgpdelpbcmbmeomcjbeemfm"
                        PluginScanner.lstPlugins.Items(index4).Text = "Chrome Media Router"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Provider for discovery and services for mirroring of Chrome Media Router"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                    Case "bhlhnicpbhignbdhedgjhgdocnmhomnp"
                        PluginScanner.lstPlugins.Items(index4).Text = "ColorZilla"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Advanced Eyedropper, Color Picker, Gradient Generator and other colorful goodies"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                    Case "dehdhmbfpjfihgpekceokjdeeheinkfo"
                        PluginScanner.lstPlugins.Items(index4).Text = "Ultrasound Filter"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Filters inaudible beacons used for device tracking"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_unknown
                    Case "gldbhgnhlaiagaifjoilpoldndcgnkfd"
                        PluginScanner.lstPlugins.Items(index4).Text = "HTTPS Everywhere"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Encrypt the Web! Automatically use HTTPS security on many sites."
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_unknown
                    Case "heedlljjfegnjeijpnkbhpofeejflkea"
                        PluginScanner.lstPlugins.Items(index4).Text = "BrowseSafe"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Regain control of the web and surf more securely."
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_unknown
                    Case "jbblmbimjemfdipkoiioihcopmhkeldf"
                        PluginScanner.lstPlugins.Items(index4).Text = "EpicProxy"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "proxy useragent"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_unknown
                    Case "lnbljomoelmhegncbidenhndbelgdahg"
                        PluginScanner.lstPlugins.Items(index4).Text = "Umbrella Button"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "chrome_settings"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_unknown
                    Case "pfjniikfaocbakmdfbjnhgjnhicdppoi"
                        PluginScanner.lstPlugins.Items(index4).Text = "Epic Video Downloader"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Epic Video Downloader"
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_unknown
                    Case "bplndkoaeeikioegkfiholocjdfbmnbp"
                        PluginScanner.lstPlugins.Items(index4).Text = "Zalvara Pass Generator"
                        PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Zalvara Pass Generator can generate a secure password using a pattern defined by the user."
                        PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' The keys are tried in this order and the first one present wins. A key that has no message
    ''' child throws, and the caller catches that.
    ''' </summary>
    Public Function GoogleExtName(TestoJson As String) As String
        Dim varrestituito As String = Nothing

        ' Each key is expected to hold an object with a message property, the layout of
        ' messages.json. ToString on a string token gives its raw text. Example:
        ' {"extName":{"message":"Foo"}} fails the appName and name checks and returns Foo.
        Dim Json As JObject = JObject.Parse(TestoJson)
        If Json("appName") IsNot Nothing Then
            varrestituito = Json("appName")("message").ToString()
        ElseIf Json("name") IsNot Nothing Then
            varrestituito = Json("name")("message").ToString()
        ElseIf Json("extName") IsNot Nothing Then
            varrestituito = Json("extName")("message").ToString()
        ElseIf Json("app_name") IsNot Nothing Then
            varrestituito = Json("app_name")("message").ToString()
        Else
            ' None of the four keys is present, and this exact text is what the patch loop in
            ' ScanChromeBasedBrowser looks for.
            varrestituito = "Cannot Retrieve"
        End If

        Return varrestituito
    End Function
    ''' <summary>
    ''' Works like GoogleExtName with the keys appDesc, description, extDesc and app_description, in
    ''' that order. A present key without a message child throws to the caller's Catch. Example:
    ''' {"description":{"message":"Bar"}} returns Bar.
    ''' </summary>
    Public Function GoogleExtDescription(TestoJson As String) As String
        Dim varrestituito As String = Nothing

        Dim Json As JObject = JObject.Parse(TestoJson)
        If Json("appDesc") IsNot Nothing Then
            varrestituito = Json("appDesc")("message").ToString()
        ElseIf Json("description") IsNot Nothing Then
            varrestituito = Json("description")("message").ToString()
        ElseIf Json("extDesc") IsNot Nothing Then
            varrestituito = Json("extDesc")("message").ToString()
        ElseIf Json("app_description") IsNot Nothing Then
            varrestituito = Json("app_description")("message").ToString()
        Else
            varrestituito = "Cannot Retrieve"
        End If

        Return varrestituito
    End Function
    ''' <summary>
    ''' Walks both arrays in full and keeps the last match, so the dangerous list overrides the safe
    ''' one. Matching is exact and case-sensitive. Cannot Retrieve, or any unlisted name, falls
    ''' through to the unknown label.
    ''' </summary>
    Public Function GoogleExtSafe(ExtensionName As String) As String
        Dim varRestituito As String = Nothing

        For Each itm As Object In safepluginchrome
            If itm.ToString() = ExtensionName Then
                varRestituito = varLingua_pluginscanner_safe
            End If
        Next

        For Each itm As Object In dangerouspluginchrome
            If itm.ToString() = ExtensionName Then
                varRestituito = varLingua_pluginscanner_unsafe
            End If
        Next

        ' Is compares string references. The test holds because varRestituito is assigned straight
        ' from those same label variables, so the result is unknown whenever neither loop matched
        ' and varRestituito is still Nothing.
        If Not varRestituito Is varLingua_pluginscanner_safe And Not varRestituito Is varLingua_pluginscanner_unsafe Then
            varRestituito = varLingua_pluginscanner_unknown
        End If

        Return varRestituito
    End Function

    ''' <summary>
    ''' Expects a folder holding Profiles, with one subfolder per profile. In each profile it reads
    ''' the top-level files of extensions as archives first, then the top-level subfolders as
    ''' unpacked extensions. A row that fails to parse is dropped silently by its empty Catch.
    ''' </summary>
    Public Sub ScanFirefoxBasedBrowsers(Browser_ProfileFolder As String)
        PluginScanner.lstPlugins.Items.Clear()
        ' Only a missing Profiles folder is reported. A profile without an extensions folder is
        ' skipped without a message.
        If My.Computer.FileSystem.DirectoryExists(Browser_ProfileFolder & "\Profiles") = False Then
            MessageBox.Show("Profile folder not found")
            Exit Sub
        End If
        For Each profilefirefox As String In My.Computer.FileSystem.GetDirectories(Browser_ProfileFolder & "\Profiles")
            If My.Computer.FileSystem.DirectoryExists(profilefirefox & "\extensions") Then
                'plugins ends with .xpi
                Dim pluginsx As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(profilefirefox & "\extensions", FileIO.SearchOption.SearchTopLevelOnly)
                ' Every top-level file is tried, not only .xpi files. A file that cannot be opened
                ' as a zip makes EstraiFileInfoFirefox return Nothing, the Contains call below
                ' then throws, and the Catch drops that file.
                For indexfirefox As Integer = 0 To pluginsx.Count - 1
                    Dim varcontenitore_pluginscanner(5) As String
                    Dim lstrow As ListViewItem = Nothing
                    Try
                        ' contenutopluginsrdf becomes the name and contenutopluginsrdfsub the
                        ' description. Both start as the full install.rdf or manifest.json text
                        ' and are cut down by whichever format branch matches first.
                        Dim contenutopluginsrdf As String = EstraiFileInfoFirefox(pluginsx(indexfirefox))
                        Dim contenutopluginsrdfsub As String = contenutopluginsrdf
                        ' This is the RDF attribute form. Example: x em:name="Foo" y becomes x
                        ' HBRNAME"Foo" y. The start lands on the opening quote, seven characters
                        ' past HBRNAME. The closing quote is searched from two characters further
                        ' on, so the substring is "Foo, and removing quotes leaves Foo.
                        If contenutopluginsrdf.Contains("em:name=") Then
                            contenutopluginsrdf = contenutopluginsrdf.Replace("em:name=", "HBRNAME")
                            Dim inizio As Integer = contenutopluginsrdf.IndexOf("HBRNAME") + 7
                            Dim lunghezza As Integer = contenutopluginsrdf.IndexOf("""", inizio + 2) - inizio
                            contenutopluginsrdf = contenutopluginsrdf.Substring(inizio, lunghezza)
                            contenutopluginsrdf = contenutopluginsrdf.Replace("""", "")
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Replace("em:description", "HBRDESC")
                            ' Here the start lands on the = of HBRDESC="Bar", so the substring is
                            ' ="Bar up to the closing quote, and removing =" leaves Bar. This
                            ' branch assumes an em:description attribute is also present.
                            Dim inizio4 = contenutopluginsrdfsub.IndexOf("HBRDESC") + 7
                            Dim lunghezza4 = contenutopluginsrdfsub.IndexOf("""", inizio4 + 2) - inizio4
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Substring(inizio4, lunghezza4)
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Replace("=""", "")
                        ElseIf contenutopluginsrdf.Contains("<em:name>") Then
                            contenutopluginsrdf = contenutopluginsrdf.Replace("<em:name>", "HBRNAME")
                            contenutopluginsrdf = contenutopluginsrdf.Replace("</em:name>", "HBRNAME")
                            Dim inizio2 As Integer = contenutopluginsrdf.IndexOf("HBRNAME") + 7
                            Dim lunghezza2 As Integer = contenutopluginsrdf.IndexOf("HBRNAME", inizio2 + 2) - inizio2
                            contenutopluginsrdf = contenutopluginsrdf.Substring(inizio2, lunghezza2)
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Replace("<em:description>", "HBRDESC")
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Replace("</em:description>", "HBRDESC")
                            Dim inizio3 As Integer = contenutopluginsrdfsub.IndexOf("HBRDESC") + 7
                            Dim lunghezza3 As Integer = contenutopluginsrdfsub.IndexOf("HBRDESC", inizio3 + 2) - inizio3
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Substring(inizio3, lunghezza3)
                        ElseIf contenutopluginsrdf.Contains("""applications"": {") Then
                            'New Firefox Format
                            DatiNuoviPlugin(contenutopluginsrdf, contenutopluginsrdfsub)
                        ElseIf contenutopluginsrdf.Contains("""name"":") Then
                            ' This handles a manifest.json without an applications block. The name
                            ' and description keys are copied as written, so a locale placeholder
                            ' such as __MSG_appName__ stays as the name until the patch loop
                            ' below.
                            Dim account = JsonConvert.DeserializeObject(Of Account)(contenutopluginsrdf)
                            contenutopluginsrdf = account.Name
                            contenutopluginsrdfsub = account.Description
                        End If
                        ' If no branch matched, both columns keep the whole file text unchanged.
                        varcontenitore_pluginscanner(0) = contenutopluginsrdf
                        varcontenitore_pluginscanner(1) = My.Computer.FileSystem.GetFileInfo(pluginsx(indexfirefox)).Name
                        varcontenitore_pluginscanner(2) = contenutopluginsrdfsub
                        ' This is the same rating rule as GoogleExtSafe, written inline: safe list
                        ' first, dangerous list second, then unknown if neither set the value.
                        ' Column 3 starts as Nothing, so the Is checks fall to unknown when
                        ' nothing matched.
                        For Each itm As Object In safepluginfirefox
                            If itm.ToString() = varcontenitore_pluginscanner(0) Then
                                varcontenitore_pluginscanner(3) = varLingua_pluginscanner_safe
                            End If
                        Next
                        For Each itm As Object In DangerousFirefoxPlugin
                            If itm.ToString() = varcontenitore_pluginscanner(0) Then
                                varcontenitore_pluginscanner(3) = varLingua_pluginscanner_unsafe
                            End If
                        Next

                        If Not varcontenitore_pluginscanner(3) Is varLingua_pluginscanner_safe And Not varcontenitore_pluginscanner(3) Is varLingua_pluginscanner_unsafe Then
                            varcontenitore_pluginscanner(3) = varLingua_pluginscanner_unknown
                        End If

                        ' The profile column holds the profile folder's own name, so rows from
                        ' different profiles can be told apart.
                        varcontenitore_pluginscanner(4) = My.Computer.FileSystem.GetDirectoryInfo(profilefirefox).Name
                        lstrow = New ListViewItem(varcontenitore_pluginscanner)
                        ' FileInfo.ToString returns the path it was built from, so the Tag holds
                        ' the archive's full path.
                        lstrow.Tag = My.Computer.FileSystem.GetFileInfo(pluginsx(indexfirefox)).ToString
                        PluginScanner.lstPlugins.Items.Add(lstrow)
                    Catch ex As Exception

                    End Try
                Next

                ' Unpacked extensions are read only through install.rdf. A folder without that
                ' file throws on ReadAllText and is dropped by the empty Catch, and there is no
                ' manifest.json branch here.
                Dim plugins As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetDirectories(profilefirefox & "\extensions", FileIO.SearchOption.SearchTopLevelOnly)
                For index2 As Integer = 0 To plugins.Count - 1
                    Dim varcontenitore_pluginscanner(5) As String
                    Dim lstrow As ListViewItem = Nothing
                    Try
                        Dim contenutopluginsrdf As String = My.Computer.FileSystem.ReadAllText(plugins(index2) & "\install.rdf")
                        Dim contenutopluginsrdfsub As String = contenutopluginsrdf
                        If contenutopluginsrdf.Contains("em:name=") Then
                            contenutopluginsrdf = contenutopluginsrdf.Replace("em:name=", "HBRNAME")
                            Dim inizio As Integer = contenutopluginsrdf.IndexOf("HBRNAME") + 7
                            Dim lunghezza As Integer = contenutopluginsrdf.IndexOf("""", inizio + 2) - inizio
                            contenutopluginsrdf = contenutopluginsrdf.Substring(inizio, lunghezza)
                            contenutopluginsrdf = contenutopluginsrdf.Replace("""", "")
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Replace("em:description", "HBRDESC")
                            Dim inizio4 = contenutopluginsrdfsub.IndexOf("HBRDESC") + 7
                            Dim lunghezza4 = contenutopluginsrdfsub.IndexOf("""", inizio4 + 2) - inizio4
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Substring(inizio4, lunghezza4)
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Replace("=""", "")
                        ElseIf contenutopluginsrdf.Contains("<em:name>") Then
                            contenutopluginsrdf = contenutopluginsrdf.Replace("<em:name>", "HBRNAME")
                            contenutopluginsrdf = contenutopluginsrdf.Replace("</em:name>", "HBRNAME")
                            Dim inizio2 As Integer = contenutopluginsrdf.IndexOf("HBRNAME") + 7
                            Dim lunghezza2 As Integer = contenutopluginsrdf.IndexOf("HBRNAME", inizio2 + 2) - inizio2
                            contenutopluginsrdf = contenutopluginsrdf.Substring(inizio2, lunghezza2)
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Replace("<em:description>", "HBRDESC")
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Replace("</em:description>", "HBRDESC")
                            Dim inizio3 As Integer = contenutopluginsrdfsub.IndexOf("HBRDESC") + 7
                            Dim lunghezza3 As Integer = contenutopluginsrdfsub.IndexOf("HBRDESC", inizio3 + 2) - inizio3
                            contenutopluginsrdfsub = contenutopluginsrdfsub.Substring(inizio3, lunghezza3)
                        End If
                        varcontenitore_pluginscanner(0) = contenutopluginsrdf
                        ' GetFileInfo on a folder path still yields its last segment through Name,
                        ' so column 1 holds the folder name.
                        varcontenitore_pluginscanner(1) = My.Computer.FileSystem.GetFileInfo(plugins(index2)).Name
                        varcontenitore_pluginscanner(2) = contenutopluginsrdfsub
                        For Each itm As Object In safepluginfirefox
                            If itm.ToString() = varcontenitore_pluginscanner(0) Then
                                varcontenitore_pluginscanner(3) = varLingua_pluginscanner_safe
                            End If
                        Next
                        For Each itm As Object In DangerousFirefoxPlugin
                            If itm.ToString() = varcontenitore_pluginscanner(0) Then
                                varcontenitore_pluginscanner(3) = varLingua_pluginscanner_unsafe
                            End If
                        Next

                        If Not varcontenitore_pluginscanner(3) Is varLingua_pluginscanner_safe And Not varcontenitore_pluginscanner(3) Is varLingua_pluginscanner_unsafe Then
                            varcontenitore_pluginscanner(3) = varLingua_pluginscanner_unknown
                        End If
                        varcontenitore_pluginscanner(4) = My.Computer.FileSystem.GetDirectoryInfo(profilefirefox).Name
                        lstrow = New ListViewItem(varcontenitore_pluginscanner)
                        lstrow.Tag = My.Computer.FileSystem.GetFileInfo(plugins(index2)).ToString
                        PluginScanner.lstPlugins.Items.Add(lstrow)


                    Catch ex As Exception

                    End Try
                Next

                'decrypt plugins
                For index4 As Integer = 0 To PluginScanner.lstPlugins.Items.Count - 1
                    ' This walks every row in the list, including the rows added from .xpi
                    ' files and folders above, once per profile after both loops.
                    ' Entries that end in .xpi match the file-name column of .xpi rows. A
                    ' match overwrites the name, the description and the rating.
                    If PluginScanner.lstPlugins.Items(index4).Text = "Cannot Retrieve" Or PluginScanner.lstPlugins.Items(index4).Text = "__MSG_appName__" Or PluginScanner.lstPlugins.Items(index4).Text = "__MSG_app_name__" Then
                        ' Or evaluates all three comparisons. The two placeholder texts come from
                        ' manifests whose name was left as a locale reference, such as those read
                        ' through the "name" branch above or by DatiNuoviPlugin when no messages
                        ' file supplied a replacement.
                        Select Case PluginScanner.lstPlugins.Items(index4).SubItems(1).Text
                            Case "Tab-Session-Manager@tabsessiondev.xpi"
                                PluginScanner.lstPlugins.Items(index4).Text = "Tab Session Manager"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Save and restore the state of windows and tabs. It also supports automatic saving."
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                            Case "{b9db16a4-6edc-47ec-a1f4-b86292ed211d}.xpi"
                                PluginScanner.lstPlugins.Items(index4).Text = "Video DownloadHelper"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Download Videos from the Web."
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                            Case "{e4a8a97b-f2ed-450b-b12d-ee082ba24781}.xpi"
                                PluginScanner.lstPlugins.Items(index4).Text = "Greasemonkey"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "A User Script manager for Firefox."
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                            Case "{7b1bf0b6-a1b9-42b0-b75d-252036438bdc}.xpi"
                                PluginScanner.lstPlugins.Items(index4).Text = "YouTube High Definition"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "YouTube High Definition is powerful tool that will let you play all YouTube videos in HD and change video player size automatically."
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                            Case "YoutubeDownloader@videodev.example.xpi"
                                PluginScanner.lstPlugins.Items(index4).Text = "1-Click YouTube Video Downloader"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Download YouTube Videos in MP4, FLV, WEBM, 3GP and more (High Defintion and iPod compatible High-Quality) in a single click."
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                            Case "s3google@translator.xpi"
                                PluginScanner.lstPlugins.Items(index4).Text = "S3.Translator"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Translation of selected text, introduced by a phrase or a fully web-site from any language to any language"
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                            Case "bestproxyswitcher@bestproxyswitcher.com.xpi"
                                PluginScanner.lstPlugins.Items(index4).Text = "Best Proxy Switcher"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Use best proxy switcher with your proxy servers or let it download most recently checked list from our web site FREE for LIFETIME!"
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                            Case "@contain-facebook.xpi"
                                PluginScanner.lstPlugins.Items(index4).Text = "Facebook Container"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Facebook Container isolates your Facebook activity from the rest of your web activity in order to prevent Facebook from tracking you outside of the Facebook website via third party cookies."
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                            Case "firefox@tampermonkey.net.xpi"
                                PluginScanner.lstPlugins.Items(index4).Text = "Tampermonkey"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "The world's most popular userscript manager, with over 10 million users"
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                            Case "passgenerator@zalvara"
                                PluginScanner.lstPlugins.Items(index4).Text = "Zalvara Pass Generator"
                                PluginScanner.lstPlugins.Items(index4).SubItems(2).Text = "Zalvara Pass Generator can generate a secure password using a pattern defined by the user."
                                PluginScanner.lstPlugins.Items(index4).SubItems(3).Text = varLingua_pluginscanner_safe
                        End Select
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Both parameters are ByRef and change meaning. NomeFile comes in as the manifest.json text
    ''' and leaves as the extension name, and DescrizioneFile leaves as the description. Locale
    ''' placeholders in the name are resolved from the messages.json text that EstraiFileInfoFirefox
    ''' left in DescrizionePlugin.
    ''' </summary>
    Public Sub DatiNuoviPlugin(ByRef NomeFile As String, ByRef DescrizioneFile As String)
        Dim account = JsonConvert.DeserializeObject(Of Account)(NomeFile)
        NomeFile = account.Name
        ' The raw messages.json text is the default description, and it is kept whenever no
        ' message could be picked out of it.
        DescrizioneFile = DescrizionePlugin

        ' In Visual Basic a string equals Nothing when it is Nothing or empty, so an empty
        ' messages file is treated like a missing one and the name keeps the manifest value.
        If Not DescrizionePlugin = Nothing Then
            Try
                ' The JSON shape is chosen by a plain substring test. Text that mentions
                ' extShortDesc anywhere is read as DescrizionePluginClass, and anything else as
                ' DescrizionePluginClass2.
                If DescrizionePlugin.Contains("extShortDesc") Then
                    Dim descrizionerecuperata2 As DescrizionePluginClass
                    descrizionerecuperata2 = JsonConvert.DeserializeObject(Of DescrizionePluginClass)(DescrizionePlugin)
                    ' If the extShortDesc key is missing, or a placeholder's key is missing, the
                    ' .message access throws. The outer Catch then swallows it, leaving the
                    ' manifest name and the raw messages text already assigned.
                    If Not descrizionerecuperata2.extShortDesc.message = Nothing Then
                        DescrizioneFile = descrizionerecuperata2.extShortDesc.message
                    Else
                        DescrizioneFile = DescrizionePlugin
                    End If
                    ' Only exact placeholder names are replaced. Example: a manifest name
                    ' __MSG_extName__ with a messages entry extName whose message is Foo gives
                    ' Foo.
                    If NomeFile = "__MSG_name__" Then
                        NomeFile = descrizionerecuperata2.name.message
                    End If
                    If NomeFile = "__MSG_extName__" Then
                        NomeFile = descrizionerecuperata2.extName.message
                    End If
                Else
                    Try
                        Dim descrizionerecuperata2 As DescrizionePluginClass2
                        ' In this shape a failure is caught by the inner Catch, which overwrites
                        ' both outputs with Cannot Retrieve, unlike the extShortDesc branch above.
                        descrizionerecuperata2 = JsonConvert.DeserializeObject(Of DescrizionePluginClass2)(DescrizionePlugin)
                        If Not descrizionerecuperata2.description.message = Nothing Then
                            DescrizioneFile = descrizionerecuperata2.description.message
                        Else
                            DescrizioneFile = DescrizionePlugin
                        End If
                        If NomeFile = "__MSG_name__" Then
                            NomeFile = descrizionerecuperata2.name.message
                        End If
                        ' Contains is used here, so a name with text around __MSG_extName__ is
                        ' resolved too. The description is then replaced by the extDescription
                        ' message, and if that key is absent the access throws into the inner
                        ' Catch, which turns both outputs into Cannot Retrieve.
                        If NomeFile.Contains("__MSG_extName__") Then
                            NomeFile = descrizionerecuperata2.extName.message
                            DescrizioneFile = descrizionerecuperata2.extDescription.message
                        End If
                        If NomeFile = "__MSG_appName__" Then
                            NomeFile = descrizionerecuperata2.appname.message
                        End If
                    Catch ex As Exception
                        ' Cannot Retrieve makes the row eligible for the file-name patch table in
                        ' ScanFirefoxBasedBrowsers.
                        NomeFile = "Cannot Retrieve"
                        DescrizioneFile = "Cannot Retrieve"
                    End Try
                End If

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the text of install.rdf or manifest.json from a packed extension, or Nothing if the
    ''' archive has neither or anything fails. As a side effect it may store the English
    ''' messages.json text in DescrizionePlugin for DatiNuoviPlugin.
    ''' </summary>
    Public Function EstraiFileInfoFirefox(filename As String) As String
        ' ZalvaraAppDataFolder is concatenated directly, so it has to end with a path separator
        ' for the extracted files to land inside Temp.
        Dim folderextract As String = ZalvaraAppDataFolder & "Temp\"
        Dim varContenutoRestituito As String = Nothing
        Try
            'file elimina vecchi da estrarre
            If My.Computer.FileSystem.FileExists(folderextract & "install.rdf") Then
                ' Files left over from the previous archive are removed first. Otherwise an
                ' archive lacking install.rdf would be read as though it still contained the last
                ' one's file.
                My.Computer.FileSystem.DeleteFile(folderextract & "install.rdf", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            End If
            If My.Computer.FileSystem.FileExists(folderextract & "manifest.json") Then
                My.Computer.FileSystem.DeleteFile(folderextract & "manifest.json", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            End If
            If My.Computer.FileSystem.DirectoryExists(folderextract & "_locales") Then
                ' The whole _locales tree goes, so a messages.json from an earlier archive cannot
                ' be picked up for this one.
                My.Computer.FileSystem.DeleteDirectory(folderextract & "_locales", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            'crea la cartella
            If My.Computer.FileSystem.DirectoryExists(folderextract) = False Then
                My.Computer.FileSystem.CreateDirectory(folderextract)
            End If
            'estrai file
            ExtractFileFromZip(filename, folderextract, "install.rdf")
            ' ExtractFileFromZip skips a name the archive does not contain. A file that is not a
            ' zip throws on the first extraction, the Catch swallows it, and the method returns
            ' Nothing.
            ExtractFileFromZip(filename, folderextract, "manifest.json")
            ExtractFileFromZip(filename, folderextract, "_locales/en/messages.json")
            ExtractFileFromZip(filename, folderextract, "_locales/en_US/messages.json")
            'carica il file install.rdf

            If My.Computer.FileSystem.FileExists(folderextract & "\install.rdf") Then
                ' install.rdf takes priority. When it exists, the manifest and DescrizionePlugin
                ' are left alone, since the RDF parsers in the caller do not use locale text.
                varContenutoRestituito = My.Computer.FileSystem.ReadAllText(folderextract & "install.rdf")
            ElseIf My.Computer.FileSystem.FileExists(folderextract & "manifest.json") Then
                varContenutoRestituito = My.Computer.FileSystem.ReadAllText(folderextract & "manifest.json")
                ' en is preferred over en_US. If neither exists, DescrizionePlugin keeps whatever
                ' an earlier archive put there.
                If My.Computer.FileSystem.FileExists(folderextract & "_locales\en\messages.json") Then
                    DescrizionePlugin = My.Computer.FileSystem.ReadAllText(folderextract & "_locales\en\messages.json")
                ElseIf My.Computer.FileSystem.FileExists(folderextract & "_locales\en_US\messages.json") Then
                    DescrizionePlugin = My.Computer.FileSystem.ReadAllText(folderextract & "_locales\en_US\messages.json")
                End If
            End If

        Catch ex As Exception

        End Try
        ' Nothing is returned when neither file was extracted or an exception occurred. Callers
        ' then throw on their first string call and drop the entry.
        Return varContenutoRestituito
    End Function

    ''' <summary>
    ''' Extracts one named file from an archive by running the archiver executable from the 7zip
    ''' folder next to the application. It blocks until the process exits, while still pumping
    ''' window messages.
    ''' </summary>
    Public Sub EstraiRapido7Zip(FileCompresso As String, CartellaDestinazione As String, FileDaEstrarre As String)
        Dim myprocessstart As New Process
        Dim Avviato As Boolean = False
        Try
            myprocessstart.StartInfo.UseShellExecute = False
            myprocessstart.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7zip\7za.exe"
            ' Example with archive C:\a b.xpi, folder C:\t and file install.rdf: e "C:\a b.xpi"
            ' -o"C:\t" "install.rdf". The quotes protect paths with spaces, and the output switch
            ' takes its path with no space after -o.
            Dim varStringaChiamata As String = "e """ & FileCompresso & """ -o""" & CartellaDestinazione & """ """ & FileDaEstrarre & """"
            myprocessstart.StartInfo.Arguments = varStringaChiamata
            myprocessstart.StartInfo.CreateNoWindow = True
            myprocessstart.StartInfo.RedirectStandardOutput = True
            myprocessstart.StartInfo.RedirectStandardError = True
            Avviato = myprocessstart.Start()
            ' Both redirected streams are read asynchronously so the child cannot stall on a full
            ' output pipe while the loop below waits for it.
            myprocessstart.BeginOutputReadLine()
            myprocessstart.BeginErrorReadLine()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If Avviato Then
                ' The loop runs only if Start succeeded. DoEvents keeps the form responsive during
                ' the wait, which also means other UI handlers can run before this method returns.
                Do Until myprocessstart.HasExited
                    Application.DoEvents()
                Loop
            End If
            ' Runs in Finally, so the Process object is released even when starting the process
            ' threw.
            myprocessstart.Dispose()
            myprocessstart.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the archive read-only, and Using closes it even when extraction throws. Errors such as
    ''' a file that is not a zip archive go up to the caller.
    ''' </summary>
    Private Sub ExtractFileFromZip(zipFilePath As String, tempFolder As String, fileNameToExtract As String)
        Using archive As ZipArchive = ZipFile.OpenRead(zipFilePath)
            For Each entry As ZipArchiveEntry In archive.Entries
                If entry.FullName.Equals(fileNameToExtract, StringComparison.OrdinalIgnoreCase) Then
                    ' The path is built by plain concatenation, so tempFolder must end with a
                    ' separator. Only an entry whose full archive path equals the name matches,
                    ' ignoring case, and its folders are made under tempFolder. An existing file
                    ' is overwritten and only the first match is extracted.
                    Dim destinationPath As String = tempFolder & entry.FullName
                    IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(destinationPath))
                    entry.ExtractToFile(destinationPath, True) 'REPLACE IF EXISTS
                    Exit For
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the files and subfolders directly inside the folder but keeps the folder itself.
    ''' Every error is swallowed, so a locked file can leave the folder partly cleared without any
    ''' notice.
    ''' </summary>
    Public Sub ClearTempFolder(folder As String)
        Try
            If My.Computer.FileSystem.DirectoryExists(folder) Then
                ' Clearing happens only when the folder has at least one top-level file. A folder
                ' that holds only subfolders is left unchanged.
                If My.Computer.FileSystem.GetFiles(folder).Count > 0 Then
                    Dim fileinfolder As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(folder)
                    Dim cartelleinfolder As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetDirectories(folder)
                    For Each filedaeliminare As String In fileinfolder
                        My.Computer.FileSystem.DeleteFile(filedaeliminare, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                    Next
                    For Each foldertodelete As String In cartelleinfolder
                        ' The True argument deletes each subfolder together with everything under
                        ' it.
                        System.IO.Directory.Delete(foldertodelete, True)
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps one messages.json entry, an object with message and optional description strings. Only
    ''' message is read in this module.
    ''' </summary>
    Public Class ContenutoPluginDescrizione
        Property description As String
        Property message As String
    End Class
    ''' <summary>
    ''' Deserialization shape for a messages.json that contains extShortDesc. A key missing from the
    ''' file leaves its property Nothing, and DatiNuoviPlugin reads message from it without a check.
    ''' </summary>
    Public Class DescrizionePluginClass
        Property extShortDesc As ContenutoPluginDescrizione
        Property name As ContenutoPluginDescrizione
        Property extName As ContenutoPluginDescrizione
    End Class
    ''' <summary>
    ''' Deserialization shape for other messages.json files. Case-insensitive matching lets appname
    ''' take the appName key. extDescription is read when the manifest name refers to extName.
    ''' </summary>
    Public Class DescrizionePluginClass2
        Property description As ContenutoPluginDescrizione
        Property name As ContenutoPluginDescrizione
        Property appname As ContenutoPluginDescrizione
        Property appdesc As ContenutoPluginDescrizione
        Property extName As ContenutoPluginDescrizione
        Property extDescription As ContenutoPluginDescrizione
    End Class
End Module
