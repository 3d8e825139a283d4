''' <summary>
''' Collects a software entry's name, executable file name, folder, author and version, and saves
''' them as a `.mdl` INI file named after the software name. On load, the fields are either filled
''' from the shared `Temp*` values (when `ModificaModuloPersonale` is 1) or cleared. On create, the
''' input is validated and the folder path is normalised. The five keys are then written,
''' `Impostazioni.AttivazioneModuliPersonali` is called, and the form closes.
''' </summary>
Public Class Aggiungi_Software

    Private Sub btn_crea_modulo_Click(sender As Object, e As EventArgs) Handles btn_crea_modulo.Click
        ' Both the name and the folder need at least 3 characters; for example "ab" shows a
        ' warning and nothing is written or closed.
        If txt_nome_software.Text.Length < 3 Then
            MessageBox.Show(varLinguaAvviso2, var_lingua_errore)
            Exit Sub
        End If
        If txt_cartella.Text.Length < 3 Then
            MessageBox.Show(varLinguaAvviso3, var_lingua_errore)
            Exit Sub
        End If
        ' The textbox is overwritten with the `PercorsoGenerico` result, so the `Folder` key
        ' stores that form rather than the raw input.
        txt_cartella.Text = Modulo_AggiungiSoftware.PercorsoGenerico(txt_cartella.Text)

        ' The software name becomes the file name, so "Editor" produces "Editor.mdl". The path is
        ' built by plain concatenation with the chosen data folder.
        Dim iniFilename = txt_nome_software.Text
        Dim percorsoini As String = ""
        'verifica se esite il file portable.txt ed in caso affermativo utilizza la cartella dati dell'applicativo
        'altrimenti salva nella cartella dati dell'utente corrente
        If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "portable.txt")) Then
            percorsoini = ZalvaraPortableModFolder
        Else
            percorsoini = ZalvaraModFolder
        End If

        Dim IniFile As New fileINI.OperazioniFileINI

        ' All five writes target the same file across two sections, "Author Info" and "Module
        ' Info", each passing `False` as the last argument.
        IniFile.IniWrite(percorsoini & iniFilename & ".mdl", "Author Info", "Author", txt_autore.Text, False)
        IniFile.IniWrite(percorsoini & iniFilename & ".mdl", "Author Info", "Version", txt_version.Text, False)
        IniFile.IniWrite(percorsoini & iniFilename & ".mdl", "Module Info", "Software", txt_nome_software.Text, False)
        IniFile.IniWrite(percorsoini & iniFilename & ".mdl", "Module Info", "Filename", txt_nome_file.Text, False)
        IniFile.IniWrite(percorsoini & iniFilename & ".mdl", "Module Info", "Folder", txt_cartella.Text, False)
        ' Runs only after all keys are written, so the new or edited entry is in place before the
        ' form closes.
        Impostazioni.AttivazioneModuliPersonali()
        MessageBox.Show(varLinguaModuloCreato, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub btn_sfoglia_nome_Click(sender As Object, e As EventArgs) Handles btn_sfoglia_nome.Click
        If Search_Name.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Keeps only the file name, e.g. "C:\Apps\tool.exe" gives "tool.exe" (the dialog
            ' gives "/" separators under Mono).
            txt_nome_file.Text = IO.Path.GetFileName(Search_Name.FileName)
        End If
    End Sub

    Private Sub btn_sfoglia_folder_Click(sender As Object, e As EventArgs) Handles btn_sfoglia_folder.Click
        If Search_Folder.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_cartella.Text = Search_Folder.SelectedPath
        End If
    End Sub

    Private Sub Aggiungi_Software_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cambio_lingua_immediato()

        ' Personalizzo il controllo Label di Aggiungi_Software
        lblInserisciDati.Parent = pbox_SelezionaSoftware
        lblInserisciDati.BackColor = Color.Transparent
        lblInserisciDati.ForeColor = Color.Gainsboro
        lblInserisciDati.Location = New Point(5, 8)

        ' A value of 1 means an existing entry is being edited, so the fields are filled from the
        ' `Temp*` values set elsewhere.
        If ModificaModuloPersonale = 1 Then
            txt_nome_software.Text = TempSoftwarePersonale
            txt_nome_file.Text = TempFilePersonale
            txt_cartella.Text = TempCartellaPersonale
            txt_autore.Text = TempAutorePersonale
            txt_version.Text = TempVersionePersonale
        Else
            txt_nome_software.Text = ""
            txt_nome_file.Text = ""
            txt_cartella.Text = ""
            txt_autore.Text = ""
            txt_version.Text = ""
            ' Overrides the blank set just above, so a new entry starts with the current version.
            txt_version.Text = var_versione_corrente
        End If
    End Sub

    Private Sub btnAiuto_Click(sender As Object, e As EventArgs) Handles btnAiuto.Click
        AddSoftwareInfo.Show()
    End Sub

    Private Sub btn_Annulla_Click(sender As Object, e As EventArgs) Handles btn_Annulla.Click
        ' Clears the fields before closing, resetting the version to the current one rather than
        ' blank.
        AzzeraDati()
        Me.Close()
    End Sub

    ' Sottoprogramma che azzera tutti i dati immessi dall'utente, usata nell'evento Click sul bottone btn_Annulla
    Private Sub AzzeraDati()
        txt_autore.Text = ""
        txt_cartella.Text = ""
        txt_nome_file.Text = ""
        txt_nome_software.Text = ""
        txt_version.Text = var_versione_corrente
    End Sub
End Class
