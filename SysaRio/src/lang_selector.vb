''' <summary>
''' Holds every interface string as a shared field so any form can read it; each one stays Nothing
''' until seleziona_lingua has run.
''' </summary>
Module lang_selector
    ''' <summary>
    ''' Each field gets its text from one XML tag in seleziona_lingua, so a field added here also
    ''' needs a matching assignment and tag there.
    ''' </summary>
    Public var_lingua_opzioni, var_lingua_lingua As String
    ''' <summary>
    ''' var_lingua_aggiornamenti reads the bare update tag, not a menu_ tag like the other fields on
    ''' this line. The check and check_for_updates tags are separate and fill
    ''' varLinguaControllaAggiornamenti and var_check_software_updates.
    ''' </summary>
    Public var_lingua_esci, var_lingua_info, var_lingua_aggiornamenti As String
    ''' <summary>
    ''' var_lingua_selezionasoftware and var_lingua_operazione take the positional tags text_1 and
    ''' text_2. The field, not the tag name, decides which of the two texts is used where.
    ''' </summary>
    Public var_lingua_sitoweb, var_lingua_selezionasoftware, var_lingua_operazione As String
    ''' <summary>
    ''' varLinguaAvvia reads the start tag. That tag is separate from start_scan, which fills
    ''' var_lingua_Scan.
    ''' </summary>
    Public var_lingua_backup, var_lingua_ripristino, varLinguaAvvia As String
    ''' <summary>
    ''' These fields come from progress_wait, progress_complete, passwordprotected and
    ''' passwordlength, so the tag names do not always follow the field suffixes.
    ''' </summary>
    Public var_lingua_progress, var_lingua_complete, var_lingua_passwordprotected As String
    Public var_lingua_passwordlength As String
    ''' <summary>
    ''' Each of these three fields reads its own tag: visit_software_website, abandoned_software and
    ''' no_website.
    ''' </summary>
    Public varLingua_VisitSoftwareWebsite, varLingua_AbandonedSoftware, varLingua_NoWebsite As String
    Public varLinguaMenuStrumenti As String
    Public varLinguaMenuMigrazione, varLinguaMenuOttimizza, varLinguaDonate As String
    Public var_lingua_informazioni, var_lingua_linguatesto, var_lingua_traduttore As String
    ''' <summary>
    ''' var_lingua_nomelingua comes from the file's lang_name tag on every path.
    ''' var_lingua_linguavisualizzata, declared further down, takes a fixed literal for the built-in
    ''' codes instead, so the two can differ.
    ''' </summary>
    Public var_lingua_versione, var_lingua_sitowebtesto, var_lingua_nomelingua As String
    ''' <summary>
    ''' var_lingua_nometraduttore reads the author tag, var_lingua_numversione reads version and
    ''' var_lingua_nomesito reads author_website.
    ''' </summary>
    Public var_lingua_nometraduttore, var_lingua_numversione, var_lingua_nomesito As String
    Public varLinguaFollowUs As String
    ''' <summary>
    ''' var_lingua_errore1 to var_lingua_errore6 map to error_001 to error_006 by their digit, and
    ''' var_lingua_errore takes the plain error tag. Their order on this line does not matter,
    ''' because every assignment looks up its tag by name.
    ''' </summary>
    Public var_lingua_errore, var_lingua_errore2, var_lingua_errore3, var_lingua_errore4, var_lingua_errore5, var_lingua_errore6, var_lingua_errore1, var_lingua_notice1, var_lingua_notice As String
    ''' <summary>
    ''' varLinguaErroreAmministrazione is stored already passed through String.Format with
    ''' conSoftwareName. It keeps the value that conSoftwareName had when seleziona_lingua last ran.
    ''' </summary>
    Public varLinguaErroreAmministrazione, varLingua_SoftwareErrato, var_lingua_imposta As String
    ''' <summary>
    ''' For the built-in codes, var_lingua_linguavisualizzata is the only field here set without a
    ''' tag read. Each branch gives it a literal name; for a code matched in the lang folder it gets
    ''' the lang_name text.
    ''' </summary>
    Public var_lingua_linguavisualizzata, var_lingua_versione_installata, var_lingua_versione_finale, var_lingua_download As String
    Public varLinguaAggiungiSoftware, varLinguaAggiungiDati, varLinguaNomeSoftware, varLinguaNomeFile, varLinguaCartellaSoftware As String
    Public varLinguaInfoAutore, varLinguaNomeAutore, varLinguaInfoVersione, varLinguaSfogliaCartella, varLinguaCreaModulo As String
    ''' <summary>
    ''' varLinguaModuloCreato is also stored after formatting. varLinguaAvviso2 and varLinguaAvviso3
    ''' come from notice_002 and notice_003.
    ''' </summary>
    Public varLinguaAvviso2, varLinguaAvviso3, varLinguaAiuto, varLinguaModuloCreato, varLinguaModificaModuloPersonale, varLinguaEliminaModuloPersonale As String
    ''' <summary>
    ''' varLinguaSalva is the only field in the module read from the second matching element instead
    ''' of the first.
    ''' </summary>
    Public varLinguaImpostazioni, varLinguaSalva, varLinguaAnnulla, varLinguaSelezionaTutto, varLinguaDeselezionaTutto, varLinguaSelezionaInstallati, varLinguaModuli, varLinguaModuliPersonali As String
    Public varDownloadCompletato As String
    ''' <summary>
    ''' varMessaggioInstallazione holds text that has already gone through String.Format with a line
    ''' break and conSoftwareName, not the raw template.
    ''' </summary>
    Public varMessaggioInstallazione As String
    ''' <summary>
    ''' varLinguaControllaAggiornamenti reads the short check tag. The launchatstart,
    ''' rememberlastsoftware and appenddate tags fill the next three fields.
    ''' </summary>
    Public varLinguaControllaAggiornamenti, varLinguaGenerali, varLinguaWindowsStart, varLinguaRememberSoftware, varLinguaAppendDate, varLinguaDateFormat, varLinguaCompressionLevel As String
    Public varLinguaCompressionSlow, varLinguaCompressionStandard, varLinguaCompressionFast As String
    Public varLinguaScansione, varLinguaOttimizza, varLinguaInformazioniSoftware, varLinguaOttimizzazioni, varLinguaVersioneSoftware, varLinguaCartellaProfiloDefault, varLinguaCartellaProfilo, varLinguaCartellaProfiloSize, varLinguaCartellaProfiloLocale, varLinguaCartellaProfiloLocaleSize As String
    ''' <summary>
    ''' The last seven fields here map in order to error_007 to error_013. varLinguaSoftwareChiuso
    ''' and varLinguaMigrazioneCompleta take notice_005 and notice_004.
    ''' </summary>
    Public varLinguaContinuare, varLinguaSoftwareChiuso, varLinguaFile, varLinguaSoftwareOrigine, varLinguaSoftwareDestinazione, varLinguaMigrazioneCompleta, varLinguaOrigineNonTrovata, varLinguaDestinazioneNonTrovata, varLinguaErroreImpossibileConvertire, varLinguaImpossibileCancellareCartellaTemp, varLinguaOrigineBloccato, varLinguaOrigineCorrotta, varLinguaFileOrigineDifferente As String
    Public varLinguaSoftwareSelezionato, varLinguaBackupSelezionato As String
    ''' <summary>
    ''' These four fields are filled from check_all_links, open_default_browser, remove_checked and
    ''' choose_browser.
    ''' </summary>
    Public var_lingua_CheckAllLinks, var_lingua_OpenDefaultBrowser, var_Lingua_RemoveChecked, var_lingua_ChooseBrowser As String
    Public var_lingua_Scan, var_lingua_Export, var_lingua_Delete As String
    Public varLinguaTuttiProfili, varLinguaProfiloSelezionato, varLinguaTitoloEsportaProfilo As String
    ''' <summary>
    ''' This field and the five single fields after it use the same name as their tag, apart from
    ''' the prefix and case; for example, update_found fills varLang_update_found.
    ''' </summary>
    Public varLang_update_found As String
    Public varLang_download_update As String
    Public var_check_online As String
    Public var_version_text As String
    Public var_language_download_completed As String
    Public var_translator As String
    Public var_rate_good As String
    Public var_rate_bad As String
    Public var_language_rating As String
    Public var_rating_submitted As String
    Public var_rate_translation As String
    ''' <summary>
    ''' These two fields read lang_newversion_title and lang_newversion_message.
    ''' </summary>
    Public var_newlanguageupdate_title As String
    Public var_newlanguageupdate_message As String
    Public var_softwares_folder As String
    Public var_software_path As String
    Public var_software_name As String
    Public var_scan_default_executable_path As String
    Public var_set_path As String
    ''' <summary>
    ''' var_check_software_updates reads check_for_updates, and var_check_updates_on_launch reads
    ''' check_updates_on_launch.
    ''' </summary>
    Public var_check_software_updates As String
    Public var_check_updates_on_launch As String
    ''' <summary>
    ''' This field is filled from the hide_password tag, which is read among the compression labels
    ''' in seleziona_lingua.
    ''' </summary>
    Public var_check_hidden_password As String
    ''' <summary>
    ''' varLingua_PluginScanner is filled with the menu texts from plugin_scanner_title. The seven
    ''' fields after it read plugin_scanner_ tags named after their own suffixes.
    ''' </summary>
    Public varLingua_PluginScanner As String
    Public varLingua_pluginscanner_name As String
    Public varLingua_pluginscanner_id As String
    Public varLingua_pluginscanner_description As String
    Public varLingua_pluginscanner_safe As String
    Public varLingua_pluginscanner_profile As String
    Public varLingua_pluginscanner_unsafe As String
    Public varLingua_pluginscanner_unknown As String
    ''' <summary>
    ''' The four log fields read log_title, option_log_screen, copy_all_to_clipboard and
    ''' export_to_txt.
    ''' </summary>
    Public varLingua_log_title As String
    Public varLingua_option_log_screen As String
    Public varLingua_copy_all_to_clipboard As String
    Public varLingua_export_to_txt As String
    Public varLingua_ProfileSwitcher As String
    Public varLingua_SetAsDefault As String
    Public varLingua_CreateNew As String
    Public varLingua_Clone As String
    Public varLingua_Delete As String
    Public varLingua_Yes As String
    Public varLingua_No As String
    Public varLingua_Profile As String
    Public varLingua_Size As String
    Public varLingua_Default As String
    Public varLingua_NewProfileName As String
    Public varLingua_ProfileDeleteConfirm As String
    Public varLingua_ProfileChanged As String
    Public varLingua_AlreadyDefault As String
    ''' <summary>
    ''' These two fields read part2_missing and part2_selected, which are the last two tag reads in
    ''' seleziona_lingua.
    ''' </summary>
    Public varLingua_2FilesMissing As String
    Public varLingua_2FilesSelected As String


#Region "language selection"
    ''' <summary>
    ''' Loads lang\&lt;code&gt;.xml from the program folder for the code in My.Settings.Language,
    ''' then copies every tag below into the shared fields. Call it before any form reads those
    ''' fields, and call it again after the setting changes. Each file must contain every tag read
    ''' below, because a missing one makes Item(0) return Nothing and the InnerText read throws.
    ''' </summary>
    Public Sub seleziona_lingua()
        ' The built-in codes map to a fixed file and a fixed display name; any other code is
        ' matched against the file names found in the lang folder.
        Dim strLang As String = My.Settings.Language
        ' A new XmlDocument is built on every call, so nothing from the language loaded earlier
        ' reaches the tag reads. Each field either gets a fresh value or the call stops with an
        ' exception.
        Dim XmlLang As New Xml.XmlDocument
        ' These branches have no Try, so a missing or malformed file for a built-in code throws to
        ' the caller and gets no English fallback.
        If strLang = "ita" Then
            ' The path is the program folder plus \lang\ plus the code. With the program in C:\App
            ' and the setting ita, this loads C:\App\lang\ita.xml, and the current directory plays
            ' no part.
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\ita.xml")
            ' For a built-in code, this literal, not the file's lang_name, is what
            ' var_lingua_linguavisualizzata holds.
            var_lingua_linguavisualizzata = "Italiano"
        ElseIf strLang = "eng" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\eng.xml")
            var_lingua_linguavisualizzata = "English"
        ElseIf strLang = "spa" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\spa.xml")
            var_lingua_linguavisualizzata = "Español"
        ElseIf strLang = "fra" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\fra.xml")
            var_lingua_linguavisualizzata = "Français"
        ElseIf strLang = "ger" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\ger.xml")
            var_lingua_linguavisualizzata = "Deutsch"
        ElseIf strLang = "por" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\por.xml")
            var_lingua_linguavisualizzata = "Português-PT"
        ElseIf strLang = "rus" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\rus.xml")
            var_lingua_linguavisualizzata = "Русский"
        ElseIf strLang = "chn" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\chn.xml")
            var_lingua_linguavisualizzata = "中国的"
        ElseIf strLang = "jap" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\jap.xml")
            var_lingua_linguavisualizzata = "日本人"
        ElseIf strLang = "ukr" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\ukr.xml")
            var_lingua_linguavisualizzata = "Український"
        ElseIf strLang = "rom" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\rom.xml")
            var_lingua_linguavisualizzata = "Român"
        ElseIf strLang = "cro" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\cro.xml")
            var_lingua_linguavisualizzata = "Hrvatski"
        ElseIf strLang = "hin" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\hin.xml")
            var_lingua_linguavisualizzata = "हिंदी"
        ElseIf strLang = "ara" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\ara.xml")
            var_lingua_linguavisualizzata = "العربية"
        ElseIf strLang = "pol" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\pol.xml")
            var_lingua_linguavisualizzata = "Polski"
        ElseIf strLang = "ned" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\ned.xml")
            var_lingua_linguavisualizzata = "Nederlands"
        ElseIf strLang = "hun" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\hun.xml")
            var_lingua_linguavisualizzata = "Hungarian"
        ElseIf strLang = "slv" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\slv.xml")
            var_lingua_linguavisualizzata = "Slovenščina"
        ElseIf strLang = "bel" Then
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\bel.xml")
            var_lingua_linguavisualizzata = "Беларускія"
        ElseIf strLang = "vie" Then
            ' Twenty codes are handled by fixed branches. Any other setting goes to the folder
            ' search, even when a file with that name also sits in lang.
            XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\vie.xml")
            var_lingua_linguavisualizzata = "Việt"
        Else
            ' Cerca tutti i file XML nella cartella lang
            Dim XmlFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath & "\lang", FileIO.SearchOption.SearchTopLevelOnly, "*.xml")

            ' With no XML files in the folder nothing is loaded, XmlLang stays empty, and the tag
            ' reads below cannot find their elements.
            If XmlFiles.Count > 0 Then
                ' Prova a caricare tutti i file XML trovati e cerca una corrispondenza
                Try
                    ' Only the file whose name matches is parsed. A code with no file runs past
                    ' the end of the listing into the English fallback below.
                    For i As Integer = 0 To XmlFiles.Count
                        ' Turns the file name into the language code, for example
                        ' "C:\App\lang\kor.xml" gives "kor", which is compared with the setting.
                        Dim file_shortcode As String = My.Computer.FileSystem.GetFileInfo(XmlFiles(i).ToString).Name.Replace(".xml", "")
                        ' GetFiles listed only the top level of lang, so a file in a subfolder is
                        ' never compared. With kor.xml and tha.xml listed and the setting tha,
                        ' index 0 fails this test and index 1 matches.
                        If strLang = file_shortcode Then
                            ' Load runs inside the Try. A file that matches by name but is
                            ' malformed, or lacks the lang_name tag read next, therefore ends in
                            ' the Catch and English replaces it.
                            XmlLang.Load(XmlFiles(i))
                            ' Codes outside the built-in list have no fixed display name, so it
                            ' comes from the file's own lang_name tag.
                            var_lingua_linguavisualizzata = XmlLang.GetElementsByTagName("lang_name").Item(0).InnerText
                            ' Leaving the loop here keeps i below XmlFiles.Count. With 3 files and
                            ' no match, i reaches 3, XmlFiles(3) throws
                            ' ArgumentOutOfRangeException and control goes to the Catch.
                            Exit For

                        End If
                    Next

                Catch ex As Exception
                    ' The text is fixed in English because no language strings have been loaded
                    ' yet at this point.
                    MessageBox.Show("Cannot load the language. English language will set as default", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The fallback needs eng.xml; if that file is missing or broken, the exception
                    ' from this Load escapes the Catch.
                    XmlLang.Load(My.Application.Info.DirectoryPath & "\lang\eng.xml")
                    ' As in the built-in branches, the display name here is a fixed literal and
                    ' does not come from the lang_name tag in eng.xml.
                    var_lingua_linguavisualizzata = "English"

                End Try

            End If

        End If


        ' From here on XmlLang must hold a loaded document. GetElementsByTagName searches the
        ' whole document by tag name, and Item(0) takes the first match in document order.
        var_lingua_opzioni = XmlLang.GetElementsByTagName("menu_options").Item(0).InnerText
        ' InnerText joins the text of every descendant node, so any markup nested inside a tag
        ' ends up in the field as plain concatenated text.
        var_lingua_lingua = XmlLang.GetElementsByTagName("menu_language").Item(0).InnerText
        var_lingua_esci = XmlLang.GetElementsByTagName("menu_exit").Item(0).InnerText
        var_lingua_info = XmlLang.GetElementsByTagName("menu_info").Item(0).InnerText
        ' The update tag has no menu_ prefix even though it is read among the menu texts.
        var_lingua_aggiornamenti = XmlLang.GetElementsByTagName("update").Item(0).InnerText
        var_lingua_sitoweb = XmlLang.GetElementsByTagName("menu_website").Item(0).InnerText
        var_lingua_selezionasoftware = XmlLang.GetElementsByTagName("text_1").Item(0).InnerText
        var_lingua_operazione = XmlLang.GetElementsByTagName("text_2").Item(0).InnerText
        var_lingua_backup = XmlLang.GetElementsByTagName("backup").Item(0).InnerText
        var_lingua_ripristino = XmlLang.GetElementsByTagName("restore").Item(0).InnerText
        ' start here and start_scan further down are separate tags. GetElementsByTagName matches
        ' whole names, so neither lookup ever returns the other's element.
        varLinguaAvvia = XmlLang.GetElementsByTagName("start").Item(0).InnerText
        var_lingua_progress = XmlLang.GetElementsByTagName("progress_wait").Item(0).InnerText
        var_lingua_complete = XmlLang.GetElementsByTagName("progress_complete").Item(0).InnerText
        var_lingua_passwordprotected = XmlLang.GetElementsByTagName("passwordprotected").Item(0).InnerText
        var_lingua_passwordlength = XmlLang.GetElementsByTagName("passwordlength").Item(0).InnerText
        varLingua_VisitSoftwareWebsite = XmlLang.GetElementsByTagName("visit_software_website").Item(0).InnerText
        varLingua_AbandonedSoftware = XmlLang.GetElementsByTagName("abandoned_software").Item(0).InnerText
        varLingua_NoWebsite = XmlLang.GetElementsByTagName("no_website").Item(0).InnerText
        varLinguaMenuStrumenti = XmlLang.GetElementsByTagName("tools").Item(0).InnerText
        varLinguaMenuMigrazione = XmlLang.GetElementsByTagName("migration").Item(0).InnerText
        varLinguaMenuOttimizza = XmlLang.GetElementsByTagName("optimize").Item(0).InnerText
        varLinguaDonate = XmlLang.GetElementsByTagName("donate").Item(0).InnerText
        ' plugin_scanner_title is read with the menu texts, apart from the other plugin_scanner_
        ' tags read lower down.
        varLingua_PluginScanner = XmlLang.GetElementsByTagName("plugin_scanner_title").Item(0).InnerText

        ' Reads the same menu_info tag as var_lingua_info, so both fields always hold the same
        ' text.
        var_lingua_informazioni = XmlLang.GetElementsByTagName("menu_info").Item(0).InnerText
        var_lingua_linguatesto = XmlLang.GetElementsByTagName("language").Item(0).InnerText
        ' Three separate tags hold translator-related text. translated fills
        ' var_lingua_traduttore, author fills var_lingua_nometraduttore and translator, much
        ' further down, fills var_translator.
        var_lingua_traduttore = XmlLang.GetElementsByTagName("translated").Item(0).InnerText
        ' t_version and version are different tags. t_version fills var_lingua_versione, and
        ' version, read a few lines below, fills var_lingua_numversione; t_website and
        ' author_website split the same way.
        var_lingua_versione = XmlLang.GetElementsByTagName("t_version").Item(0).InnerText
        var_lingua_sitowebtesto = XmlLang.GetElementsByTagName("t_website").Item(0).InnerText
        ' For the built-in codes this comes from the file and can differ from
        ' var_lingua_linguavisualizzata, which uses the fixed name set above.
        var_lingua_nomelingua = XmlLang.GetElementsByTagName("lang_name").Item(0).InnerText
        var_lingua_nometraduttore = XmlLang.GetElementsByTagName("author").Item(0).InnerText
        var_lingua_numversione = XmlLang.GetElementsByTagName("version").Item(0).InnerText
        var_lingua_nomesito = XmlLang.GetElementsByTagName("author_website").Item(0).InnerText
        varLinguaFollowUs = XmlLang.GetElementsByTagName("follow_us").Item(0).InnerText


        var_lingua_errore = XmlLang.GetElementsByTagName("error").Item(0).InnerText
        var_lingua_errore1 = XmlLang.GetElementsByTagName("error_001").Item(0).InnerText
        var_lingua_errore2 = XmlLang.GetElementsByTagName("error_002").Item(0).InnerText
        var_lingua_errore3 = XmlLang.GetElementsByTagName("error_003").Item(0).InnerText
        var_lingua_errore4 = XmlLang.GetElementsByTagName("error_004").Item(0).InnerText
        var_lingua_errore5 = XmlLang.GetElementsByTagName("error_005").Item(0).InnerText
        var_lingua_errore6 = XmlLang.GetElementsByTagName("error_006").Item(0).InnerText
        ' notice_001 and the plain notice tag are read here. notice_002 to notice_005 fill fields
        ' further down.
        var_lingua_notice1 = XmlLang.GetElementsByTagName("notice_001").Item(0).InnerText
        var_lingua_notice = XmlLang.GetElementsByTagName("notice").Item(0).InnerText
        ' The translation's {0} placeholder receives conSoftwareName. A literal brace in the
        ' translated text that is not a valid placeholder makes String.Format throw
        ' FormatException.
        varLinguaErroreAmministrazione = String.Format(XmlLang.GetElementsByTagName("error_014").Item(0).InnerText, conSoftwareName)
        varLingua_SoftwareErrato = XmlLang.GetElementsByTagName("wrongsoftware").Item(0).InnerText

        ' set is a short tag name, and any element called set anywhere in the file counts, nested
        ' or not. The first one in document order wins.
        var_lingua_imposta = XmlLang.GetElementsByTagName("set").Item(0).InnerText
        var_lingua_download = XmlLang.GetElementsByTagName("download").Item(0).InnerText
        varLinguaAggiungiSoftware = XmlLang.GetElementsByTagName("add_software").Item(0).InnerText
        varLinguaAggiungiDati = XmlLang.GetElementsByTagName("add_info").Item(0).InnerText
        varLinguaNomeSoftware = XmlLang.GetElementsByTagName("software_name").Item(0).InnerText
        varLinguaNomeFile = XmlLang.GetElementsByTagName("file_name").Item(0).InnerText
        varLinguaCartellaSoftware = XmlLang.GetElementsByTagName("software_folder").Item(0).InnerText
        varLinguaInfoAutore = XmlLang.GetElementsByTagName("author_info").Item(0).InnerText
        varLinguaNomeAutore = XmlLang.GetElementsByTagName("author_name").Item(0).InnerText
        varLinguaInfoVersione = XmlLang.GetElementsByTagName("module_version").Item(0).InnerText
        varLinguaSfogliaCartella = XmlLang.GetElementsByTagName("search_folder").Item(0).InnerText
        varLinguaCreaModulo = XmlLang.GetElementsByTagName("create_module").Item(0).InnerText
        varLinguaAvviso2 = XmlLang.GetElementsByTagName("notice_002").Item(0).InnerText
        varLinguaAvviso3 = XmlLang.GetElementsByTagName("notice_003").Item(0).InnerText
        varLinguaAiuto = XmlLang.GetElementsByTagName("help").Item(0).InnerText
        ' Same formatting rule as error_014: {0} becomes conSoftwareName.
        varLinguaModuloCreato = String.Format(XmlLang.GetElementsByTagName("module_created").Item(0).InnerText, conSoftwareName)
        varLinguaModificaModuloPersonale = XmlLang.GetElementsByTagName("edit_personal_module").Item(0).InnerText
        varLinguaEliminaModuloPersonale = XmlLang.GetElementsByTagName("delete_personal_module").Item(0).InnerText
        varLinguaImpostazioni = XmlLang.GetElementsByTagName("settings").Item(0).InnerText
        ' Uses the second <save> element in document order, so every language file needs at least
        ' two of them or this read fails.
        varLinguaSalva = XmlLang.GetElementsByTagName("save").Item(1).InnerText
        varLinguaAnnulla = XmlLang.GetElementsByTagName("cancel").Item(0).InnerText
        varLinguaSelezionaTutto = XmlLang.GetElementsByTagName("select_all").Item(0).InnerText
        varLinguaDeselezionaTutto = XmlLang.GetElementsByTagName("deselect_all").Item(0).InnerText
        varLinguaSelezionaInstallati = XmlLang.GetElementsByTagName("select_installed").Item(0).InnerText
        varLinguaModuli = XmlLang.GetElementsByTagName("modules").Item(0).InnerText
        varLinguaModuliPersonali = XmlLang.GetElementsByTagName("personal_modules").Item(0).InnerText
        ' download_complete here and language_download_completed further down are separate tags
        ' that fill separate fields.
        varDownloadCompletato = XmlLang.GetElementsByTagName("download_complete").Item(0).InnerText
        ' In this text {0} is a line break and {1} is conSoftwareName, so translations must keep
        ' both placeholders in that meaning.
        varMessaggioInstallazione = String.Format(XmlLang.GetElementsByTagName("installation_message").Item(0).InnerText, vbNewLine, conSoftwareName)
        ' check is looked up as a whole name, so check_online, check_for_updates and
        ' check_updates_on_launch never match it.
        varLinguaControllaAggiornamenti = XmlLang.GetElementsByTagName("check").Item(0).InnerText
        varLinguaGenerali = XmlLang.GetElementsByTagName("general").Item(0).InnerText
        varLinguaWindowsStart = XmlLang.GetElementsByTagName("launchatstart").Item(0).InnerText
        varLinguaRememberSoftware = XmlLang.GetElementsByTagName("rememberlastsoftware").Item(0).InnerText
        varLinguaAppendDate = XmlLang.GetElementsByTagName("appenddate").Item(0).InnerText
        varLinguaDateFormat = XmlLang.GetElementsByTagName("dateformat").Item(0).InnerText
        ' compression_level supplies the heading text, and the three level labels are read right
        ' after it.
        varLinguaCompressionLevel = XmlLang.GetElementsByTagName("compression_level").Item(0).InnerText
        ' The three labels are paired by tag name: Fast shows no_compression, Standard shows
        ' standard_compression and Slow shows best_compression.
        varLinguaCompressionFast = XmlLang.GetElementsByTagName("no_compression").Item(0).InnerText
        varLinguaCompressionStandard = XmlLang.GetElementsByTagName("standard_compression").Item(0).InnerText
        varLinguaCompressionSlow = XmlLang.GetElementsByTagName("best_compression").Item(0).InnerText
        var_check_hidden_password = XmlLang.GetElementsByTagName("hide_password").Item(0).InnerText
        ' scan and start_scan are separate tags that fill varLinguaScansione and var_lingua_Scan.
        varLinguaScansione = XmlLang.GetElementsByTagName("scan").Item(0).InnerText
        ' Reads the same optimize tag as varLinguaMenuOttimizza.
        varLinguaOttimizza = XmlLang.GetElementsByTagName("optimize").Item(0).InnerText
        varLinguaInformazioniSoftware = XmlLang.GetElementsByTagName("software_info").Item(0).InnerText
        varLinguaOttimizzazioni = XmlLang.GetElementsByTagName("optimizations").Item(0).InnerText
        varLinguaVersioneSoftware = XmlLang.GetElementsByTagName("software_version").Item(0).InnerText
        varLinguaCartellaProfiloDefault = XmlLang.GetElementsByTagName("default_profile_folder").Item(0).InnerText
        varLinguaCartellaProfilo = XmlLang.GetElementsByTagName("profile_folder").Item(0).InnerText
        varLinguaCartellaProfiloSize = XmlLang.GetElementsByTagName("profile_folder_size").Item(0).InnerText
        varLinguaCartellaProfiloLocale = XmlLang.GetElementsByTagName("local_profile_folder").Item(0).InnerText
        varLinguaCartellaProfiloLocaleSize = XmlLang.GetElementsByTagName("local_profile_folder_size").Item(0).InnerText
        varLinguaContinuare = XmlLang.GetElementsByTagName("continue").Item(0).InnerText
        ' notice_005 is read before notice_004. The order has no effect on the values, because
        ' each lookup searches the whole document, but it decides which missing tag stops the load
        ' first.
        varLinguaSoftwareChiuso = XmlLang.GetElementsByTagName("notice_005").Item(0).InnerText
        varLinguaFile = XmlLang.GetElementsByTagName("file").Item(0).InnerText
        varLinguaSoftwareOrigine = XmlLang.GetElementsByTagName("source_software").Item(0).InnerText
        varLinguaSoftwareDestinazione = XmlLang.GetElementsByTagName("destination_software").Item(0).InnerText
        varLinguaMigrazioneCompleta = XmlLang.GetElementsByTagName("notice_004").Item(0).InnerText
        ' error_007 to error_013 are read over the next seven lines. Together with error_001 to
        ' error_006 and error_014, this means each file needs all fourteen numbered error tags.
        varLinguaOrigineNonTrovata = XmlLang.GetElementsByTagName("error_007").Item(0).InnerText
        varLinguaDestinazioneNonTrovata = XmlLang.GetElementsByTagName("error_008").Item(0).InnerText
        varLinguaErroreImpossibileConvertire = XmlLang.GetElementsByTagName("error_009").Item(0).InnerText
        varLinguaImpossibileCancellareCartellaTemp = XmlLang.GetElementsByTagName("error_010").Item(0).InnerText
        varLinguaOrigineBloccato = XmlLang.GetElementsByTagName("error_011").Item(0).InnerText
        varLinguaOrigineCorrotta = XmlLang.GetElementsByTagName("error_012").Item(0).InnerText
        varLinguaFileOrigineDifferente = XmlLang.GetElementsByTagName("error_013").Item(0).InnerText
        varLinguaSoftwareSelezionato = XmlLang.GetElementsByTagName("selected_software").Item(0).InnerText
        varLinguaBackupSelezionato = XmlLang.GetElementsByTagName("selected_backup").Item(0).InnerText

        ' These four reads use no String.Format, so the text is stored as written once the XML
        ' entities are decoded.
        var_lingua_CheckAllLinks = XmlLang.GetElementsByTagName("check_all_links").Item(0).InnerText
        var_lingua_OpenDefaultBrowser = XmlLang.GetElementsByTagName("open_default_browser").Item(0).InnerText
        var_Lingua_RemoveChecked = XmlLang.GetElementsByTagName("remove_checked").Item(0).InnerText
        var_lingua_ChooseBrowser = XmlLang.GetElementsByTagName("choose_browser").Item(0).InnerText

        var_lingua_Scan = XmlLang.GetElementsByTagName("start_scan").Item(0).InnerText
        var_lingua_Export = XmlLang.GetElementsByTagName("export").Item(0).InnerText
        ' The delete tag also fills varLingua_Delete further down, so both fields hold the same
        ' text.
        var_lingua_Delete = XmlLang.GetElementsByTagName("delete").Item(0).InnerText

        ' plugin_scanner_safe and plugin_scanner_unsafe are matched as whole names, so neither
        ' lookup can return the other's element even though one name ends with the other.
        varLingua_pluginscanner_name = XmlLang.GetElementsByTagName("plugin_scanner_name").Item(0).InnerText
        varLingua_pluginscanner_id = XmlLang.GetElementsByTagName("plugin_scanner_id").Item(0).InnerText
        varLingua_pluginscanner_description = XmlLang.GetElementsByTagName("plugin_scanner_description").Item(0).InnerText
        varLingua_pluginscanner_safe = XmlLang.GetElementsByTagName("plugin_scanner_safe").Item(0).InnerText
        varLingua_pluginscanner_profile = XmlLang.GetElementsByTagName("plugin_scanner_profile").Item(0).InnerText
        varLingua_pluginscanner_unsafe = XmlLang.GetElementsByTagName("plugin_scanner_unsafe").Item(0).InnerText
        varLingua_pluginscanner_unknown = XmlLang.GetElementsByTagName("plugin_scanner_unknown").Item(0).InnerText
        ' label_export_plugin fills varLinguaTitoloEsportaProfilo. export_all_profiles and
        ' export_to_selected_profile follow for the two export choices.
        varLinguaTitoloEsportaProfilo = XmlLang.GetElementsByTagName("label_export_plugin").Item(0).InnerText
        varLinguaTuttiProfili = XmlLang.GetElementsByTagName("export_all_profiles").Item(0).InnerText
        varLinguaProfiloSelezionato = XmlLang.GetElementsByTagName("export_to_selected_profile").Item(0).InnerText

        ' The update and language-update texts from here on are plain reads with no formatting, so
        ' any {0} in them stays literal in the field.
        varLang_update_found = XmlLang.GetElementsByTagName("update_found").Item(0).InnerText

        varLang_download_update = XmlLang.GetElementsByTagName("download_update").Item(0).InnerText

        var_check_software_updates = XmlLang.GetElementsByTagName("check_for_updates").Item(0).InnerText

        var_check_updates_on_launch = XmlLang.GetElementsByTagName("check_updates_on_launch").Item(0).InnerText

        var_check_online = XmlLang.GetElementsByTagName("check_online").Item(0).InnerText

        var_version_text = XmlLang.GetElementsByTagName("version_text").Item(0).InnerText
        var_language_download_completed = XmlLang.GetElementsByTagName("language_download_completed").Item(0).InnerText
        var_translator = XmlLang.GetElementsByTagName("translator").Item(0).InnerText

        var_newlanguageupdate_title = XmlLang.GetElementsByTagName("lang_newversion_title").Item(0).InnerText
        var_newlanguageupdate_message = XmlLang.GetElementsByTagName("lang_newversion_message").Item(0).InnerText

        var_softwares_folder = XmlLang.GetElementsByTagName("softwares_folder").Item(0).InnerText
        var_software_path = XmlLang.GetElementsByTagName("software_path").Item(0).InnerText
        ' Reads the same software_name tag as varLinguaNomeSoftware.
        var_software_name = XmlLang.GetElementsByTagName("software_name").Item(0).InnerText
        var_scan_default_executable_path = XmlLang.GetElementsByTagName("scan_default_executable_path").Item(0).InnerText
        var_set_path = XmlLang.GetElementsByTagName("set_path").Item(0).InnerText

        varLingua_log_title = XmlLang.GetElementsByTagName("log_title").Item(0).InnerText
        varLingua_option_log_screen = XmlLang.GetElementsByTagName("option_log_screen").Item(0).InnerText
        varLingua_copy_all_to_clipboard = XmlLang.GetElementsByTagName("copy_all_to_clipboard").Item(0).InnerText
        varLingua_export_to_txt = XmlLang.GetElementsByTagName("export_to_txt").Item(0).InnerText

        varLingua_ProfileSwitcher = XmlLang.GetElementsByTagName("profile_switcher").Item(0).InnerText
        varLingua_SetAsDefault = XmlLang.GetElementsByTagName("set_as_default").Item(0).InnerText
        varLingua_CreateNew = XmlLang.GetElementsByTagName("create_new").Item(0).InnerText
        varLingua_Clone = XmlLang.GetElementsByTagName("clone").Item(0).InnerText
        varLingua_Delete = XmlLang.GetElementsByTagName("delete").Item(0).InnerText
        varLingua_Yes = XmlLang.GetElementsByTagName("yes").Item(0).InnerText
        varLingua_No = XmlLang.GetElementsByTagName("no").Item(0).InnerText
        varLingua_Profile = XmlLang.GetElementsByTagName("profile").Item(0).InnerText
        varLingua_Size = XmlLang.GetElementsByTagName("size").Item(0).InnerText
        ' default is matched as a whole name, so default_profile_folder and
        ' default_profile_changed never satisfy this lookup.
        varLingua_Default = XmlLang.GetElementsByTagName("default").Item(0).InnerText
        varLingua_NewProfileName = XmlLang.GetElementsByTagName("new_profile_name").Item(0).InnerText
        varLingua_ProfileDeleteConfirm = XmlLang.GetElementsByTagName("profile_delete_confirm").Item(0).InnerText
        ' default_profile_changed fills varLingua_ProfileChanged, so this field takes its tag name
        ' from the default-profile action and not from the field name.
        varLingua_ProfileChanged = XmlLang.GetElementsByTagName("default_profile_changed").Item(0).InnerText
        varLingua_AlreadyDefault = XmlLang.GetElementsByTagName("already_default").Item(0).InnerText
        ' Together with part2_selected, these are the last tags each language file must provide; a
        ' file missing either one stops the load here, after all the fields above have already
        ' been changed.
        varLingua_2FilesMissing = XmlLang.GetElementsByTagName("part2_missing").Item(0).InnerText
        ' Once this read succeeds, every field filled from a tag holds text from the same language
        ' file.
        varLingua_2FilesSelected = XmlLang.GetElementsByTagName("part2_selected").Item(0).InnerText
    End Sub
#End Region

End Module
