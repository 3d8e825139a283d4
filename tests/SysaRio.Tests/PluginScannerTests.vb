Imports System.IO.Compression
Imports SysaRio
Imports SysaRio.My

''' <summary>
''' Plugin scanner window: the scan of Chromium-like and Firefox-like profiles made under HOME, and
''' the rating rules.
''' </summary>
<Collection("Programma")>
Public Class PluginScannerTests
    Public Sub New()
        seleziona_lingua()
    End Sub

    ''' <summary>Opens the window, picks the browser and presses Scan; returns the five columns of each row as text.</summary>
    Private Function Scansiona(ByVal Browser As String) As String()
        ' The default form instance from MyProject.Forms is used, so a test can reach the same
        ' window again through MyProject.Forms after this call to read its columns or close it.
        Dim Finestra As PluginScanner = MyProject.Forms.PluginScanner
        Finestra.Show()
        Finestra.cmbBrowser.SelectedItem = Browser
        ' PerformClick raises Click synchronously, so the rows are read right after it; the scan
        ' has to be finished when the handler returns.
        Finestra.btnScan.PerformClick()
        ' Each row becomes "name|id|description|rating|profile". Take(5) drops any further
        ' sub-items, and sorting makes the assertions independent of the order the scan adds rows
        ' in.
        Return Finestra.lstPlugins.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(5).Select(Function(s) s.Text))).OrderBy(Function(t) t).ToArray()
    End Function

    ''' <summary>
    ''' Builds an .xpi as a zip holding manifest.json, plus a locale messages file at
    ''' _locales/en/messages.json when Messaggi is given.
    ''' </summary>
    Private Sub CreaXpi(ByVal Percorso As String, ByVal Manifesto As String, Optional ByVal Messaggi As String = Nothing)
        Using Archivio As ZipArchive = ZipFile.Open(Percorso, ZipArchiveMode.Create)
            ' In Create mode a ZipArchive allows only one open entry at a time, so each writer is
            ' disposed before the next entry is created. Disposing it also flushes the text into
            ' the entry.
            Using Scrittore As New StreamWriter(Archivio.CreateEntry("manifest.json").Open())
                Scrittore.Write(Manifesto)
            End Using
            If Messaggi IsNot Nothing Then
                Using Scrittore As New StreamWriter(Archivio.CreateEntry("_locales/en/messages.json").Open())
                    Scrittore.Write(Messaggi)
                End Using
            End If
        End Using
    End Sub

    <Fact>
    Public Sub ChromeScanNamesFromLocalesAndKnownIdsSkippingTemp()
        ' The same HOME-relative path is passed to CreaFile and combined with Casa, so both calls
        ' land in one profile folder.
        Dim Estensioni As String = ".local/share/Google/Chrome/User Data/Default/Extensions/"
        ' A 32-letter id folder holding a version folder. Its locale file supplies the name and
        ' description, and the name is not rated, so the row reads Sconosciuto.
        CreaFile(Estensioni & "abcdefghijklmnopabcdefghijklmnop/1.0_0/_locales/en/messages.json", "{""extName"": {""message"": ""Lettore""}, ""extDesc"": {""message"": ""Legge le pagine""}}")
        ' A known id with only an empty version folder. Its expected name, description and Sicuro
        ' rating cannot come from files, so they come from the id alone.
        Directory.CreateDirectory(Path.Combine(Casa, Estensioni & "efaidnbmnnnibpcajpcglclefindmkaj/15.1_0"))
        ' A Temp folder beside the extensions must give no row: the expected array has just two
        ' entries.
        Directory.CreateDirectory(Path.Combine(Casa, Estensioni & "Temp/x"))
        ' The last column is the profile folder name, here Default.
        Assert.Equal({"Adobe Acrobat|efaidnbmnnnibpcajpcglclefindmkaj|Convert current web page to an Adobe PDF file (Windows only)|Sicuro|Default",
                      "Lettore|abcdefghijklmnopabcdefghijklmnop|Legge le pagine|Sconosciuto|Default"}, Scansiona("Google Chrome"))
        With MyProject.Forms.PluginScanner
            Assert.Equal({"Nome", "ID", "Descrizione", "Sicuro", "Profilo"}, .lstPlugins.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text))
            .Close()
        End With
    End Sub

    <Fact>
    Public Sub FirefoxScanReadsManifestInXpiAndClosingEmptiesTemp()
        ' The profile folder name abc.default-release is what the expected rows show in the
        ' profile column.
        Dim Cartella As String = Path.Combine(Casa, ".config/Mozilla/Firefox/Profiles/abc.default-release/extensions")
        Directory.CreateDirectory(Cartella)
        ' Name and description are read from manifest.json inside the archive. The id column is
        ' the file name, .xpi included.
        CreaXpi(Path.Combine(Cartella, "uBlock0@raymondhill.net.xpi"), "{""manifest_version"": 2, ""name"": ""uBlock Origin"", ""description"": ""Blocco efficiente""}")
        CreaXpi(Path.Combine(Cartella, "avg@toolbar.xpi"), "{""name"": ""AVG Web TuneUp"", ""description"": ""Barra""}")
        Assert.Equal({"AVG Web TuneUp|avg@toolbar.xpi|Barra|Non sicuro|abc.default-release",
                      "uBlock Origin|uBlock0@raymondhill.net.xpi|Blocco efficiente|Sicuro|abc.default-release"}, Scansiona("Mozilla Firefox"))
        ' The scan extracts manifests into this Temp folder under HOME. The folder must still
        ' exist after Close, because GetFileSystemEntries throws on a missing folder.
        Dim Temp As String = Path.Combine(Casa, ".config/Zalvara/Backup & Restore/Temp")
        Assert.True(File.Exists(Path.Combine(Temp, "manifest.json")))
        MyProject.Forms.PluginScanner.Close()
        Assert.Empty(Directory.GetFileSystemEntries(Temp))
    End Sub

    ''' <summary>
    ''' A packed extension's placeholder name comes from its locale file, and a known packed id
    ''' gets its name from the lookup table even in a profile with no extension folders.
    ''' </summary>
    <Fact>
    Public Sub FirefoxPackedNamesFromLocalesAndKnownIds()
        ' A separate profile is used, and the rows are filtered to it, because the
        ' abc.default-release profile from the other Firefox test is never deleted.
        Dim Cartella As String = Path.Combine(Casa, ".config/Mozilla/Firefox/Profiles/xyz.locali/extensions")
        Directory.CreateDirectory(Cartella)
        ' The manifest's name is a placeholder resolved through the extName key of the locale
        ' file. The expected description is the extDescription text, not the locale's
        ' "description" entry.
        CreaXpi(Path.Combine(Cartella, "traduttore@prova.xpi"), "{""applications"": {""gecko"": {""id"": ""traduttore@prova""}}, ""name"": ""__MSG_extName__""}",
                "{""description"": {""message"": ""Traduce""}, ""extName"": {""message"": ""Traduttore""}, ""extDescription"": {""message"": ""Traduce le pagine""}}")
        ' A placeholder name with no locale file: the expected name and description come from the
        ' known id.
        CreaXpi(Path.Combine(Cartella, "firefox@tampermonkey.net.xpi"), "{""name"": ""__MSG_appName__""}")
        Assert.Equal({"Tampermonkey|firefox@tampermonkey.net.xpi|The world's most popular userscript manager, with over 10 million users|Sicuro|xyz.locali",
                      "Traduttore|traduttore@prova.xpi|Traduce le pagine|Sconosciuto|xyz.locali"}, Scansiona("Mozilla Firefox").Where(Function(r) r.EndsWith("|xyz.locali")))
        MyProject.Forms.PluginScanner.Close()
        ' Deletes the whole profile folder, the parent of extensions, so later scans do not list
        ' it.
        Directory.Delete(Path.GetDirectoryName(Cartella), True)
    End Sub

    <Fact>
    Public Sub RatingIsExactOnTheNameUnsafeListLast()
        Assert.Equal("Sicuro", GoogleExtSafe("AdBlock"))
        Assert.Equal("Non sicuro", GoogleExtSafe("Hola"))
        ' The match is exact and case-sensitive: "AdBlock" is Sicuro but "adblock" is Sconosciuto.
        Assert.Equal("Sconosciuto", GoogleExtSafe("adblock"))
    End Sub
End Class
