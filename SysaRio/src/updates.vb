Imports System.Text
Imports System.Xml
Imports System.Net

Module updates

    ''' <summary>
    ''' Set by ControlloConnessioneRete and read by CheckSoftwareUpdates. It is declared without a
    ''' type, and every shown path assigns it a Boolean.
    ''' </summary>
    Dim var_connessione_disponibile

    ''' <summary>
    ''' Runs the connectivity test first and goes on to the version comparison only when that test
    ''' leaves the flag True. The flag is set only inside ControlloConnessioneRete, so that call
    ''' must come before the check.
    ''' </summary>
    Public Sub CheckSoftwareUpdates()

        ControlloConnessioneRete()

        If var_connessione_disponibile = False Then
            Exit Sub
        Else
            NuovoControlloAggiornamentoSoftware()
        End If

    End Sub

    Public Sub NuovoControlloAggiornamentoSoftware()

        ' ServicePointManager.SecurityProtocol is process-wide, so enabling SSL3 and TLS 1.0
        ' through 1.2 here also applies to every later HTTPS request in the process, including the
        ' language downloads.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Ssl3 Or SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12

        ' Stays 1 unless the user accepts a program download. While it is 1, the language check
        ' runs at the end, so a program update and a language update are never both offered in one
        ' pass.
        Dim var_corretto As Integer = 1

        Try
            Dim WebService = "https://www.vendor.example/aggiornamenti/updates.xml"
            Dim Client As New WebClient
            ' A failure here, in parsing, or in reading the attributes falls to the empty Catch,
            ' which ends the method with no message, no button text and no language check.
            Dim raw As String = Client.DownloadString(WebService)
            Dim content = XElement.Parse(raw)
            ' Only the first child named "hbr" under the root is read. If there is none, the
            ' program is reported as up to date and the language check still runs.
            Dim updates = content.Element("hbr")

            If Not updates Is Nothing Then
                Dim UpdatedMajorVersion As Integer
                ' Each of the four attributes must exist and hold an integer. A missing attribute
                ' or non-numeric text throws and reaches the empty Catch.
                UpdatedMajorVersion = Convert.ToInt32(updates.Attribute("major").Value)

                Dim UpdatedMinorVersion As Integer
                UpdatedMinorVersion = Convert.ToInt32(updates.Attribute("minor").Value)

                Dim UpdatedBugVersion As Integer
                UpdatedBugVersion = Convert.ToInt32(updates.Attribute("bug").Value)

                Dim UpdatedBuildVersion As Integer
                UpdatedBuildVersion = Convert.ToInt32(updates.Attribute("build").Value)

                If UpdatedMajorVersion > var.majorVar Then
                    ' If the user answers No, var_corretto stays 1 and the button text is left
                    ' unchanged, so control continues to the language check.
                    If MessageBox.Show(varLang_download_update, varLang_update_found, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        var_corretto = 0
                        DownloadNewVersion()
                    End If
                ElseIf UpdatedMajorVersion = var.majorVar Then
                    If UpdatedMinorVersion > var.minorVar Then
                        If MessageBox.Show(varLang_download_update, varLang_update_found, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                            var_corretto = 0
                            DownloadNewVersion()
                        End If
                    ElseIf UpdatedMinorVersion = var.minorVar Then
                        If UpdatedBugVersion > var.bugVar Then
                            If MessageBox.Show(varLang_download_update, varLang_update_found, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                                var_corretto = 0
                                DownloadNewVersion()
                            End If
                        ElseIf UpdatedBugVersion = var.bugVar Then
                            If UpdatedBuildVersion > var.buildVar Then
                                If MessageBox.Show(varLang_download_update, varLang_update_found, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                                    var_corretto = 0
                                    DownloadNewVersion()
                                End If
                            Else
                                ' Reached when all four parts are equal or only the build is
                                ' lower.
                                info.btnCheckUpdates.Text = "HBR is Updated"
                            End If
                        Else
                            info.btnCheckUpdates.Text = "HBR is Updated"
                        End If
                    Else
                        info.btnCheckUpdates.Text = "HBR is Updated"
                    End If
                Else
                    info.btnCheckUpdates.Text = "HBR is Updated"
                End If
            Else
                info.btnCheckUpdates.Text = "HBR is Updated"
            End If

            If var_corretto = 1 Then
                CheckNewVersionLanguageInUse()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checks in two stages: the OS reports whether any network is available, then a ping to the
    ''' update host confirms it can be reached. The flag ends False if either stage fails. The first
    ''' stage shows a modal message box, while the second shows a toast.
    ''' </summary>
    Public Sub ControlloConnessioneRete()

        var_connessione_disponibile = My.Computer.Network.IsAvailable

        If var_connessione_disponibile = False Then
            MessageBox.Show(var_lingua_notice1, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim pingSuccess As Boolean = False

        ' Ping exceptions, such as a failed name lookup, are swallowed and leave pingSuccess
        ' False. They are treated the same as an unanswered ping.
        Try
            pingSuccess = My.Computer.Network.Ping("www.vendor.example")
        Catch ex As Exception

        End Try

        If pingSuccess = False Then
            var_connessione_disponibile = False
            Dim myNotification As New ToastNotification(var_lingua_notice1, var_lingua_errore, My.Resources.logo150_2024)
            myNotification.Show()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns as soon as the transfer starts. The installer is launched later from
    ''' client_DownloadCompleted, which must use the same path given below.
    ''' </summary>
    Public Sub DownloadNewVersion()

        Dim webClient As New System.Net.WebClient
        ' The handler is attached before DownloadFileAsync starts, so the completion event cannot
        ' fire unobserved.
        AddHandler webClient.DownloadFileCompleted, AddressOf client_DownloadCompleted
        webClient.DownloadFileAsync(New Uri("https://www.vendor.example/?download=112"), Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Zalvara\Backup & Restore\backup-restore.exe")

    End Sub

    Private Sub client_DownloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Only a download that ended without error or cancel is started.
        If e.Error Is Nothing AndAlso Not e.Cancelled Then
            Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Zalvara\Backup & Restore\backup-restore.exe")
        Else
            ' On an error or cancel, nothing is launched and only the generic error toast appears.
            Dim myNotification As New ToastNotification(var_lingua_notice1, var_lingua_errore, My.Resources.logo150_2024)
            myNotification.Show()
        End If
    End Sub

    ''' <summary>
    ''' Adds one row per child of the remote translations root. Each row shows lang_name as its
    ''' text, stores the file name in Tag, and has version and translator as subitems. ImageIndex 0
    ''' marks a file that is not installed, 1 marks a newer server version, and an up-to-date file
    ''' keeps the default image.
    ''' </summary>
    Public Sub DownloadElencoLingue()

        ' This method does not read the resulting flag. It continues whether or not the network
        ' check passed, and a failed download ends in the Catch toast.
        ControlloConnessioneRete()

        ' Creates the folder if it does not exist and leaves it as it is otherwise. Any earlier
        ' translations.txt in it is removed next.
        My.Computer.FileSystem.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore")

        If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\translations.txt") = True Then
            My.Computer.FileSystem.DeleteFile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Zalvara\Backup & Restore\translations.txt")
        End If

        Try

            Dim Traduzioni As XElement

            Dim client = New WebClient With {
                .Encoding = Encoding.UTF8
            }

            Dim raw = client.DownloadString("https://www.vendor.example/localizations/hbr/translations.xml")

            Traduzioni = XElement.Parse(raw)

            ' Each child is looked up again by name, and Element returns the first child with that
            ' name. Two children with the same name would therefore both show the first one's
            ' data.
            For Each x In Traduzioni.Elements

                ' A missing lang_name, filename, version or translator element throws into the
                ' Catch. Rows added before that point stay in the list.
                Dim languageitem As New ListViewItem(Traduzioni.Element(x.Name.ToString).Element("lang_name").Value.ToString)
                languageitem.Tag = Traduzioni.Element(x.Name.ToString).Element("filename").Value.ToString

                languageitem.SubItems.Add(Traduzioni.Element(x.Name.ToString).Element("version").Value.ToString)
                languageitem.SubItems.Add(Traduzioni.Element(x.Name.ToString).Element("translator").Value.ToString)

                If Not My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\lang\" & languageitem.Tag) Then
                    languageitem.ImageIndex = 0
                Else

                    Dim DocumentoLingua As New XmlDocument
                    DocumentoLingua.Load(My.Application.Info.DirectoryPath & "\lang\" & languageitem.Tag)
                    Dim installedlanguageversion As String = DocumentoLingua.GetElementsByTagName("version").Item(0).InnerText

                    ' Versions are compared as invariant-culture decimals. For example, "1.10"
                    ' parses as 1.1, which counts as older than "1.9".
                    Dim VersioneSito As Decimal = Decimal.Parse(Traduzioni.Element(x.Name.ToString).Element("version").Value.ToString, Globalization.CultureInfo.InvariantCulture)

                    Dim VersioneInstallata As Decimal = Decimal.Parse(installedlanguageversion, Globalization.CultureInfo.InvariantCulture)

                    If VersioneSito > VersioneInstallata Then
                        languageitem.ImageIndex = 1
                    End If

                End If

                ' The list is not cleared here, so each call appends to whatever rows are already
                ' present.
                Lingua.lst_Languages.Items.Add(languageitem)

            Next

        Catch ex As Exception

            Dim myNotification As New ToastNotification(var_lingua_notice1, var_lingua_errore, My.Resources.logo150_2024)
            myNotification.Show()

        End Try

    End Sub

    Public Sub DownloadLanguageFileFromServer(SelectedLanguageFile As String, SelectedLanguageName As String)

        ControlloConnessioneRete()

        Try
            ' Fetched into the system's temporary folder first, so a failed download leaves the installed file in place.
            Dim Scaricato As String = IO.Path.Combine(IO.Path.GetTempPath(), SelectedLanguageFile)
            ' Uses no credentials, shows no progress UI, sets a timeout of 100000 ms and
            ' overwrites any earlier copy in the temporary folder.
            My.Computer.Network.DownloadFile("https://www.vendor.example/localizations/hbr/" & SelectedLanguageFile, Scaricato, "", "", False, 100000, True)
            ' Overwrites the installed language file only after the download has succeeded. A
            ' failure at either step shows the error toast.
            My.Computer.FileSystem.CopyFile(Scaricato, My.Application.Info.DirectoryPath + "\lang\" + SelectedLanguageFile, True)
            Dim myNotification As New ToastNotification(SelectedLanguageName, var_language_download_completed, My.Resources.logo150_2024)
            myNotification.Show()
        Catch ex As Exception
            Dim myNotification As New ToastNotification(var_lingua_notice1, var_lingua_errore, My.Resources.logo150_2024)
            myNotification.Show()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the installed version of the language named in My.Settings.Language, finds the server
    ''' entry whose filename is that code plus ".xml", and offers a download when the server version
    ''' is higher.
    ''' </summary>
    Public Sub CheckNewVersionLanguageInUse()

        Dim CodiceLingua As String
        CodiceLingua = My.Settings.Language

        Dim DocumentoLingua As New XmlDocument
        ' This load is outside the Try, so a missing or malformed installed language file throws
        ' to the caller rather than showing a toast.
        DocumentoLingua.Load(My.Application.Info.DirectoryPath & "\lang\" & CodiceLingua & ".xml")
        Dim installedlanguageversion As String = DocumentoLingua.GetElementsByTagName("version").Item(0).InnerText

        Dim translationVersion = "0"
        Dim translationName As String

        Try

            Dim Traduzioni As XElement

            Dim client = New WebClient With {
                .Encoding = Encoding.UTF8
            }

            Dim raw = client.DownloadString("https://www.vendor.example/localizations/hbr/translations.xml")

            Traduzioni = XElement.Parse(raw)

            For Each x In Traduzioni.Elements

                ' Every matching child is checked, not just the first. Children whose filename
                ' differs are skipped.
                If Traduzioni.Element(x.Name.ToString).Element("filename").Value.ToString = CodiceLingua & ".xml" Then
                    translationVersion = Traduzioni.Element(x.Name.ToString).Element("version").Value.ToString
                    translationName = Traduzioni.Element(x.Name.ToString).Element("lang_name").Value.ToString
                    Dim VersioneSito As Decimal = Decimal.Parse(translationVersion, Globalization.CultureInfo.InvariantCulture)
                    Dim VersioneInstallata As Decimal = Decimal.Parse(installedlanguageversion, Globalization.CultureInfo.InvariantCulture)

                    If VersioneSito > VersioneInstallata Then
                        If MessageBox.Show(var_newlanguageupdate_message, var_newlanguageupdate_title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' DownloadLanguageFileFromServer runs its own connectivity check and
                            ' reports success or failure with its own toast.
                            DownloadLanguageFileFromServer(CodiceLingua & ".xml", translationName)
                        End If
                    End If
                End If


            Next

        Catch ex As Exception
            Dim myNotification As New ToastNotification(var_lingua_notice1, var_lingua_errore, My.Resources.logo150_2024)
            myNotification.Show()
        End Try

    End Sub

End Module
