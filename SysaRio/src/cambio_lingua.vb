''' <summary>
''' Puts the strings that seleziona_lingua loaded on the controls of the program's windows.
''' </summary>
Module cambio_lingua
    ''' <summary>
    ''' Run after seleziona_lingua; each window that is shown later keeps the texts set here.
    ''' </summary>
    Public Sub cambio_lingua_immediato()
        ' Each With block writes to the form's default instance, which Visual Basic creates on
        ' first access, so this call also builds every listed window before it is shown. Each
        ' block touches only its own window, so their order does not matter.
        With Backup_Restore
            .menu_opzioni.Text = var_lingua_opzioni
            .menu_lingua.Text = var_lingua_lingua
            .menu_Impostazioni.Text = varLinguaImpostazioni
            .menu_esci.Text = var_lingua_esci
            .menu_info.Text = var_lingua_info
            .menu_sitoweb.Text = var_lingua_sitoweb
            .menu_Donate.Text = varLinguaDonate
            .ToolsToolStripMenuItem.Text = varLinguaMenuStrumenti
            .MigrazioneToolStripMenuItem.Text = varLinguaMenuMigrazione
            .OttimizzazioneToolStripMenuItem.Text = varLinguaMenuOttimizza
            ' PluginScanner_Load and ProfileSwitcher_Load set their own window titles from these
            ' same strings, and ProfileSwitcher trims any trailing dots from its title.
            .menu_PluginScanner.Text = varLingua_PluginScanner
            .menu_profileswitcher.Text = varLingua_ProfileSwitcher
            .lblSelezionaSoftware.Text = var_lingua_selezionasoftware
            .lbl_Operazione.Text = var_lingua_operazione
            .radio_backup.Text = var_lingua_backup
            .radio_ripristino.Text = var_lingua_ripristino
            .btn_avvia.Text = varLinguaAvvia
            .PasswordSwitchText.Text = var_lingua_passwordprotected
        End With
        ' The info window also calls this whole routine from its Load, so every text here is set
        ' again each time that window loads.
        With info
            .Text = var_lingua_informazioni
            .btnCheckUpdates.Text = var_check_software_updates
        End With
        With Lingua
            ' The menu text carries & as its access-key marker, which a window title would show
            ' literally, so it is stripped here.
            .Text = var_lingua_lingua.Replace("&", "")
            .lblLingua.Text = var_lingua_linguatesto
            ' These labels join a caption and a value with one space, so a caption that already
            ' ends in a space would show two.
            .label_lingua.Text = var_lingua_linguatesto & " " & var_lingua_nomelingua
            .label_tradotto.Text = var_lingua_traduttore & " " & var_lingua_nometraduttore
            .label_versione.Text = var_lingua_versione & " " & var_lingua_numversione
            .label_sitoweb.Text = var_lingua_sitowebtesto & " " & var_lingua_nomesito
            .button_imposta_lingua.Text = var_lingua_imposta
            .colVersion.Text = var_version_text
            .colTranslator.Text = var_translator
            .btnDownloadLanguage.Text = var_lingua_download
            .btnScanOnline.Text = var_check_online
        End With
        With Aggiungi_Software
            .Text = varLinguaAggiungiSoftware
            .lblInserisciDati.Text = varLinguaAggiungiDati
            .lbl_software_name.Text = varLinguaNomeSoftware
            .lbl_nome_file.Text = varLinguaNomeFile
            .lbl_folder.Text = varLinguaCartellaSoftware
            .lblInformazioniAutore.Text = varLinguaInfoAutore
            .lbl_autore.Text = varLinguaNomeAutore
            .lbl_Versione.Text = varLinguaInfoVersione
            .btn_crea_modulo.Text = varLinguaCreaModulo
            .btnAiuto.Text = varLinguaAiuto
            .btn_Annulla.Text = varLinguaAnnulla
        End With
        With Impostazioni
            ' The settings window shares its title with the main window's menu_Impostazioni item,
            ' and btnAddPersonalModule below shares the Aggiungi_Software title.
            .Text = varLinguaImpostazioni
            .TabModuli.Text = varLinguaModuli
            .TabModuliPersonali.Text = varLinguaModuliPersonali
            .TabGeneral.Text = varLinguaGenerali
            .btnSelezionaTutti.Text = varLinguaSelezionaTutto
            .btnDeselezionaTutti.Text = varLinguaDeselezionaTutto
            .btnSelezionaSoftwareInstallati.Text = varLinguaSelezionaInstallati
            .btnSalva.Text = varLinguaSalva
            .btnAnnulla.Text = varLinguaAnnulla
            .btnAddPersonalModule.Text = varLinguaAggiungiSoftware
            .btnEditModule.Text = varLinguaModificaModuloPersonale
            .btnDeleteModule.Text = varLinguaEliminaModuloPersonale
            .chkLaunchAtWindowsStart.Text = varLinguaWindowsStart
            .chkLastSoftware.Text = varLinguaRememberSoftware
            .chkFilenameDate.Text = varLinguaAppendDate
            .lblDateFormat.Text = varLinguaDateFormat
            .lbl_CompressionLevel.Text = varLinguaCompressionLevel
            ' Replaced by position, so the combo must already hold at least three items in the
            ' order fast, standard, slow; an index past the end throws.
            .cmb_CompressionLevel.Items(0) = varLinguaCompressionFast
            .cmb_CompressionLevel.Items(1) = varLinguaCompressionStandard
            .cmb_CompressionLevel.Items(2) = varLinguaCompressionSlow
            .chk_CheckUpdateOnLaunch.Text = var_check_updates_on_launch
            .chk_HidePassword.Text = var_check_hidden_password
            .chk_ShowLog.Text = varLingua_option_log_screen
        End With
        With Migrazione
            .Text = varLinguaMenuMigrazione
            .lblMigrazioneOrigine.Text = varLinguaSoftwareOrigine
            .lblMigrazioneDestinazione.Text = varLinguaSoftwareDestinazione
            ' Both file labels take the same string, and btnAvvia reuses the main window's
            ' start-button text.
            .lblMigrazioneOrigineFile.Text = varLinguaFile
            .lblMigrazioneDestinazioneFile.Text = varLinguaFile
            .btnAvvia.Text = varLinguaAvvia
        End With
        With Log
            .Text = varLingua_log_title
            .btn_CopyToClipboard.Text = varLingua_copy_all_to_clipboard
            .btn_ExportToTxt.Text = varLingua_export_to_txt
        End With
    End Sub
End Module
