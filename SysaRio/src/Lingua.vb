' Lets the user choose the program's language from the XML files in the "lang" folder beside the
' executable. On load, each file's lang_name text fills the combo box, and the file whose name
' without ".xml" equals My.Settings.Language is preselected with its flag. The set button turns
' the chosen display name into a code: it tries a fixed table first, then looks through the files
' for a matching lang_name. It saves that code to My.Settings.Language and then calls
' seleziona_lingua and cambio_lingua_immediato. The other handlers open the website label's
' address and pass the online language-list actions to the download routines.
Imports System.Xml

Public Class Lingua

    Private Sub Lingua_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cambio_lingua_immediato()

        ' Only the top level of the folder is searched. This call runs before the Try, so an error
        ' here is not reported by the Catch below.
        Dim fileElenco As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath & "\lang", FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.xml"})

        Try
            If fileElenco.Count > 0 Then
                ' Clears any existing entries so the list shows only the files found now.
                combo_scelta_lingua.Items.Clear()
                ' One XmlDocument is reused, because each Load replaces the content of the
                ' previous file.
                Dim parseFile As XmlDocument = New XmlDocument()
                ' The setting holds a bare file name, for example "eng" for eng.xml.
                Dim lingua_attuale As String = My.Settings.Language

                For i As Integer = 0 To fileElenco.Count - 1
                    parseFile.Load(fileElenco(i))
                    ' Each file needs a lang_name element, or the error is shown by the Catch
                    ' and the remaining files are not listed.
                    combo_scelta_lingua.Items.Add(parseFile.GetElementsByTagName("lang_name").Item(0).InnerText)

                    ' For a path ending in "lang\eng.xml", Name gives "eng.xml" and Replace gives
                    ' "eng". Replace is case-sensitive, so a file named "ENG.XML" keeps its
                    ' extension and never matches the setting.
                    Dim filename As String = My.Computer.FileSystem.GetFileInfo(fileElenco(i).ToString).Name.Replace(".xml", "")
                    If filename = lingua_attuale Then
                        ' Selecting by text works because this same string was just added to the
                        ' items.
                        combo_scelta_lingua.SelectedItem = parseFile.GetElementsByTagName("lang_name").Item(0).InnerText
                        pbox_bandiera.Image = BandiereLingua.CaricaBandiera(filename)
                    End If
                Next
            Else
                ' Reached when the folder exists but holds no XML files.
                MessageBox.Show("No translation found, re-install Zalvara Backup & Restore", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' With the picture box as parent, the Transparent back colour shows the picture behind the
        ' label, and the location (5, 8) is measured from that box's corner.
        lblLingua.Parent = pbox_SelezionaSoftware
        lblLingua.BackColor = Color.Transparent
        lblLingua.ForeColor = Color.Gainsboro
        lblLingua.Location = New Point(5, 8)
    End Sub
    ''' <summary>
    ''' Shared by Load and the set button, and created once for each form instance.
    ''' </summary>
    Dim BandiereLingua As resources.resources = New resources.resources()
    Private Sub button_imposta_lingua_Click(sender As Object, e As EventArgs) Handles button_imposta_lingua.Click
        ' Uses the combo's Text, so the match is on the displayed lang_name string.
        Dim lingua_scelta As String = combo_scelta_lingua.Text

        Try
            ' Each known display name writes a fixed code to the setting and passes a flag key to
            ' CaricaBandiera. These are two separate literals in each branch.
            If lingua_scelta = "Italiano" Then
                My.Settings.Language = "ita"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("ita")
            ElseIf lingua_scelta = "English" Then
                My.Settings.Language = "eng"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("eng")
            ElseIf lingua_scelta = "Español" Then
                My.Settings.Language = "spa"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("spa")
            ElseIf lingua_scelta = "Français" Then
                My.Settings.Language = "fra"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("fre")
            ElseIf lingua_scelta = "Deutsch" Then
                My.Settings.Language = "ger"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("ger")
            ElseIf lingua_scelta = "Português-PT" Then
                My.Settings.Language = "por"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("por")
            ElseIf lingua_scelta = "русский" Then
                My.Settings.Language = "rus"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("rus")
            ElseIf lingua_scelta = "中国的" Then
                My.Settings.Language = "chn"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("chn")
            ElseIf lingua_scelta = "日本人" Then
                My.Settings.Language = "jap"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("jap")
            ElseIf lingua_scelta = "Український" Then
                My.Settings.Language = "ukr"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("ukr")
            ElseIf lingua_scelta = "Român" Then
                My.Settings.Language = "rom"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("rom")
            ElseIf lingua_scelta = "Hrvatski" Then
                My.Settings.Language = "cro"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("cro")
            ElseIf lingua_scelta = "हिंदी" Then
                My.Settings.Language = "hin"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("hin")
            ElseIf lingua_scelta = "العربية" Then
                My.Settings.Language = "ara"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("ara")
            ElseIf lingua_scelta = "Polski" Then
                My.Settings.Language = "pol"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("pol")
            ElseIf lingua_scelta = "Nederlands" Then
                My.Settings.Language = "ned"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("ned")
            ElseIf lingua_scelta = "Hungarian" Then
                My.Settings.Language = "hun"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("hun")
            ElseIf lingua_scelta = "Українська" Then
                My.Settings.Language = "ukr"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("ukr")
            ElseIf lingua_scelta = "Português-Brazil" Then
                My.Settings.Language = "ptbr"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("ptbr")
            ElseIf lingua_scelta = "한국어" Then
                My.Settings.Language = "kor"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("kor")
            ElseIf lingua_scelta = "Ελληνικά" Then
                My.Settings.Language = "hel"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("gre")
            ElseIf lingua_scelta = "Shqiptare" Then
                My.Settings.Language = "alb"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("alb")
            ElseIf lingua_scelta = "יהודים" Then
                My.Settings.Language = "jew"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("jew")
            ElseIf lingua_scelta = "Norsk" Then
                My.Settings.Language = "nor"
                pbox_bandiera.Image = BandiereLingua.CaricaBandiera("nor")
            Else
                ' Names outside the fixed table are resolved by rescanning the language files.
                Dim fileElenco As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath & "\lang\", FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.xml"})

                ' If no file matches, the setting stays as it was, but the calls after the Try
                ' still run.
                If fileElenco.Count > 0 Then
                    Dim parseFile As XmlDocument = New XmlDocument()
                    For i As Integer = 0 To fileElenco.Count - 1
                        parseFile.Load(fileElenco(i))
                        ' The first file whose lang_name equals the chosen text wins, and Exit For
                        ' stops the scan.
                        If lingua_scelta = parseFile.GetElementsByTagName("lang_name").Item(0).InnerText Then
                            Dim filename As String = My.Computer.FileSystem.GetFileInfo(fileElenco(i).ToString).Name.Replace(".xml", "")
                            My.Settings.Language = filename
                            pbox_bandiera.Image = BandiereLingua.CaricaBandiera(filename)
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Shows only varLinguaErroreAmministrazione, not ex.Message. Execution then continues
            ' to the language reload below.
            MessageBox.Show(varLinguaErroreAmministrazione)
        End Try

        'AVVIAMO IL SELECT LANGUAGE CHE LEGGERA' OGNI ELEMENTO DEL FILE XML E LO PUBBLICHERA' IN TUTTO IL PROGRAMMA!
        seleziona_lingua()
        ' The same call Load makes first, run here after seleziona_lingua.
        cambio_lingua_immediato()
    End Sub

    Private Sub label_sitoweb_Click(sender As Object, e As EventArgs) Handles label_sitoweb.Click
        ' If(..., String.Empty) turns Nothing into an empty string, so Trim never runs on Nothing.
        Dim indirizzo As String = If(var_lingua_nomesito, String.Empty).Trim()
        Dim sito As Uri = Nothing
        If Not Uri.TryCreate(indirizzo, UriKind.Absolute, sito) Then
            Uri.TryCreate("http://" & indirizzo, UriKind.Absolute, sito)
        End If
        ' Only http and https addresses are opened, so other schemes such as file are ignored.
        If sito IsNot Nothing AndAlso (sito.Scheme = Uri.UriSchemeHttp OrElse sito.Scheme = Uri.UriSchemeHttps) Then
            ' Passing a URL to Process.Start opens it with the shell's default handler.
            Process.Start(sito.AbsoluteUri)
        End If
    End Sub

    Private Sub label_sitoweb_MouseHover(sender As Object, e As EventArgs) Handles label_sitoweb.MouseHover
        ' Hover styling that makes the label look like a link. MouseLeave restores it.
        label_sitoweb.ForeColor = Color.Blue
        label_sitoweb.Cursor = Cursors.Hand
    End Sub

    Private Sub label_sitoweb_MouseLeave(sender As Object, e As EventArgs) Handles label_sitoweb.MouseLeave
        label_sitoweb.ForeColor = Color.Black
        label_sitoweb.Cursor = Cursors.Default
    End Sub

    Private Sub btnScanOnline_Click(sender As Object, e As EventArgs) Handles btnScanOnline.Click
        ' Empties the list first so that rescanning does not add duplicate entries.
        lst_Languages.Items.Clear()
        DownloadElencoLingue()
    End Sub

    Private Sub btnDownloadLanguage_Click(sender As Object, e As EventArgs) Handles btnDownloadLanguage.Click
        ' Only the first selected item is used. Its Tag is passed as the first argument and its
        ' Text as the second.
        If lst_Languages.SelectedItems.Count > 0 Then
            DownloadLanguageFileFromServer(lst_Languages.SelectedItems.Item(0).Tag, lst_Languages.SelectedItems.Item(0).Text)
        End If
    End Sub

End Class
