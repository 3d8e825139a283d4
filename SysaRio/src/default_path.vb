''' <summary>
''' Fills the settings window's two-column list with one row per supported browser, eleven in all,
''' each showing either the folder to use or the text Not Found, and lets the user overwrite a row's
''' folder by hand. Scan_for_DefaultPath rebuilds the list from My.Settings. It probes well-known
''' install folders for browsers that have no saved path (Canary is handled differently) and writes
''' any folder it finds back to the settings. Save_Custom_SoftwarePath depends on that list: it uses
''' the selected row's label to choose which setting to change, so it can only act after a scan has
''' filled the rows. Both methods end by saving My.Settings, which is the state they share across
''' runs.
''' </summary>
Module default_path
    ''' <summary>
    ''' Lists every supported browser with its folder or "Not Found", and stores any folder found at
    ''' a default location into the settings.
    ''' </summary>
    Public Sub Scan_for_DefaultPath()

        ' Clearing first keeps exactly one row per browser, in the order below, however often the
        ' scan runs.
        Impostazioni.lst_SoftwarePaths.Items.Clear()


        '======================================================
        ' COMODO DRAGON BROWSER
        '======================================================
        If My.Settings.dragon_path.Length > 0 Then
            ' A saved path takes precedence over the default location. If that folder no longer
            ' exists the row shows Not Found, the default folder is not probed, and the saved
            ' setting is left as it is. Every browser below follows this pattern except Canary.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.dragon_path) = True Then
                ' The label added here is the exact text Save_Custom_SoftwarePath matches on.
                ' Changing it in one place without the other leaves the row unable to update its
                ' setting.
                Impostazioni.lst_SoftwarePaths.Items.Add("Comodo Dragon")
                ' Count - 1 addresses the row just added, so the path becomes its second column.
                ' Save_Custom_SoftwarePath reads and writes that column as SubItems(1).
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.dragon_path)
            Else
                ' Not Found is only display text in the path column. Save_Custom_SoftwarePath
                ' overwrites this cell like any other, because it never looks at what the cell
                ' held before.
                Impostazioni.lst_SoftwarePaths.Items.Add("Comodo Dragon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' With nothing saved, a folder found at the default location is written back to the
            ' setting. Later scans then take the saved-path branch for this browser.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Comodo\Dragon") = True Then
                ' For example, if ProgramFilesX86 resolves to C:\Program Files (x86), the folder
                ' probed, shown and stored is C:\Program Files (x86)\Comodo\Dragon. GetFolderPath
                ' returns no trailing backslash, which is why each suffix starts with one.
                Impostazioni.lst_SoftwarePaths.Items.Add("Comodo Dragon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Comodo\Dragon")
                ' The stored text repeats the same GetFolderPath expression used for the probe and
                ' the displayed cell, so the row and the setting hold the same string. Changing
                ' this suffix means changing all three copies in this branch.
                My.Settings.dragon_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Comodo\Dragon"
            Else
                ' Nothing is stored on a miss, so the setting stays empty. The default folder is
                ' then probed again on each scan until it appears or a path is typed.
                Impostazioni.lst_SoftwarePaths.Items.Add("Comodo Dragon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If


        '======================================================
        ' COMODO ICEDRAGON BROWSER
        '======================================================
        If My.Settings.icedragon_path.Length > 0 Then
            ' A worked index: the list was cleared and Comodo Dragon added row 0. After the next
            ' Add, Count is 2, so Count - 1 puts the path on row 1.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.icedragon_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Comodo Icedragon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.icedragon_path)
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Comodo Icedragon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' Icedragon shares Dragon's ProgramFilesX86\Comodo parent; only the last folder name
            ' differs.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Comodo\Icedragon") = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Comodo Icedragon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Comodo\Icedragon")
                My.Settings.icedragon_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Comodo\Icedragon"
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Comodo Icedragon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If


        '======================================================
        ' EPIC (WEB) BROWSER
        '======================================================
        If My.Settings.epic_path.Length > 0 Then
            ' A saved Epic path is used as stored, whichever user's LocalApplicationData it was
            ' found under.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.epic_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Epic")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.epic_path)
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Epic")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' Epic is looked for under the current user's LocalApplicationData, so the detected
            ' path belongs to that user only.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Epic Privacy Browser\Application") = True Then
                ' The probed folder is the user's LocalApplicationData followed by \Epic Privacy
                ' Browser\Application. The same string is shown in the row and stored in epic_path
                ' below.
                Impostazioni.lst_SoftwarePaths.Items.Add("Epic")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Epic Privacy Browser\Application")
                My.Settings.epic_path = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Epic Privacy Browser\Application"
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Epic")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If


        '======================================================
        ' MOZILLA FIREFOX
        '======================================================
        If My.Settings.firefox_path.Length > 0 Then
            ' A saved Firefox path may sit under either Program Files folder, depending on which
            ' probe found it or what was typed. It is used without probing the other folder.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.firefox_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Mozilla Firefox")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.firefox_path)
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Mozilla Firefox")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' ProgramFiles is tried before ProgramFilesX86, and the first folder found is stored.
            ' In a 32-bit process on 64-bit Windows both resolve to the x86 folder, so the second
            ' check then repeats the first.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Mozilla Firefox") = True Then
                ' In a 64-bit process on 64-bit Windows, ProgramFiles is the native Program Files
                ' folder. So when a native install and an x86 install both exist, the native one
                ' is shown and stored.
                Impostazioni.lst_SoftwarePaths.Items.Add("Mozilla Firefox")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Mozilla Firefox")
                My.Settings.firefox_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Mozilla Firefox"
            ElseIf My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Mozilla Firefox") = True Then
                ' Reached only when ProgramFiles has no Mozilla Firefox folder. The x86 path is
                ' stored instead, and later scans keep reading it from the setting.
                Impostazioni.lst_SoftwarePaths.Items.Add("Mozilla Firefox")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Mozilla Firefox")
                My.Settings.firefox_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Mozilla Firefox"
            Else
                ' Both folders are missing here. The setting stays empty, so an install made later
                ' is picked up by the next scan.
                Impostazioni.lst_SoftwarePaths.Items.Add("Mozilla Firefox")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If


        '======================================================
        ' GOOGLE CHROME
        '======================================================
        If My.Settings.chrome_path.Length > 0 Then
            ' Row index 4 in the cleared list, after Dragon, Icedragon, Epic and Firefox.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.chrome_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Google Chrome")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.chrome_path)
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Google Chrome")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' Chrome is probed only under ProgramFilesX86, not under ProgramFiles as Firefox is. A
            ' Chrome folder elsewhere is shown only after its path is typed.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Google\Chrome\Application") = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Google Chrome")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Google\Chrome\Application")
                My.Settings.chrome_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Google\Chrome\Application"
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Google Chrome")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If


        '======================================================
        ' GOOGLE CHROME CANARY
        '======================================================
        If My.Settings.canary_path.Length > 0 Then
            ' Here the saved path is checked first. When its folder is gone, the
            ' LocalApplicationData default is tried next instead of going straight to Not Found.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.canary_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Google Chrome Canary")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.canary_path)
            ElseIf My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Google\Chrome SxS\Application") = True Then
                ' Reached only when a saved Canary path existed but its folder is gone. The
                ' default folder then replaces the saved value in the settings, while the other
                ' browsers keep a missing saved path.
                Impostazioni.lst_SoftwarePaths.Items.Add("Google Chrome Canary")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Google\Chrome SxS\Application")
                My.Settings.canary_path = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Google\Chrome SxS\Application"
            Else
                ' Both the saved folder and the default folder are missing here; canary_path is
                ' left unchanged.
                Impostazioni.lst_SoftwarePaths.Items.Add("Google Chrome Canary")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' With no saved Canary path, no folder is probed. The row reads Not Found and the
            ' setting stays empty.
            Impostazioni.lst_SoftwarePaths.Items.Add("Google Chrome Canary")
            Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
        End If


        '======================================================
        ' MAXTHON 3 / 4 CLOUD
        '======================================================
        If My.Settings.maxthon_path.Length > 0 Then
            ' The label contains a slash, but it is only compared as plain text by
            ' Save_Custom_SoftwarePath and carries no path meaning.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.maxthon_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Maxthon 3/4 Cloud")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.maxthon_path)
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Maxthon 3/4 Cloud")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' Only ProgramFilesX86\Maxthon\Bin is probed. The Bin subfolder, not its Maxthon
            ' parent, is what gets shown and stored.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Maxthon\Bin") = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Maxthon 3/4 Cloud")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Maxthon\Bin")
                My.Settings.maxthon_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Maxthon\Bin"
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Maxthon 3/4 Cloud")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If


        '======================================================
        ' OPERA
        '======================================================
        If My.Settings.opera_path.Length > 0 Then
            ' Row index 7, counting from Dragon at 0.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.opera_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Opera")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.opera_path)
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Opera")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' Opera's default is the top-level Opera folder under ProgramFilesX86, with no
            ' subfolder appended.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Opera") = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Opera")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Opera")
                My.Settings.opera_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Opera"
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Opera")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If

        '======================================================
        ' PALE MOON
        '======================================================
        If My.Settings.palemoon_path.Length > 0 Then
            ' The row label is PaleMoon with no space, while the folder probed below is named Pale
            ' Moon. Only the label is used as the key when saving a typed path.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.palemoon_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("PaleMoon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.palemoon_path)
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("PaleMoon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' Same order as Firefox: ProgramFiles first, then ProgramFilesX86, first hit stored.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Pale Moon") = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("PaleMoon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Pale Moon")
                My.Settings.palemoon_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Pale Moon"
            ElseIf My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Pale Moon") = True Then
                ' Reached only when ProgramFiles has no Pale Moon folder. The x86 folder is stored
                ' and then fixed for later scans through the saved-path branch.
                Impostazioni.lst_SoftwarePaths.Items.Add("PaleMoon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Pale Moon")
                My.Settings.palemoon_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Pale Moon"
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("PaleMoon")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If

        '======================================================
        ' TOR BROWSER
        '======================================================
        If My.Settings.torbrowser_path.Length > 0 Then
            ' Tor Browser is row index 9, just before Vivaldi.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.torbrowser_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Tor Browser")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.torbrowser_path)
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Tor Browser")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' ProgramFiles is tried first, then ProgramFilesX86, in the same order as Firefox and
            ' Pale Moon.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Tor Browser") = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Tor Browser")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Tor Browser")
                My.Settings.torbrowser_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Tor Browser"
            ElseIf My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Tor Browser") = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Tor Browser")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Tor Browser")
                My.Settings.torbrowser_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Tor Browser"
            Else
                ' Neither Program Files folder holds a Tor Browser folder at this point. A copy
                ' anywhere else is shown only after a path is typed.
                Impostazioni.lst_SoftwarePaths.Items.Add("Tor Browser")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If

        '======================================================
        ' VIVALDI BROWSER
        '======================================================
        If My.Settings.vivaldi_path.Length > 0 Then
            ' Vivaldi is the last row, index 10, since ten browsers are added before it.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.vivaldi_path) = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Vivaldi")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(My.Settings.vivaldi_path)
            Else
                Impostazioni.lst_SoftwarePaths.Items.Add("Vivaldi")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        Else
            ' As with Chrome and Epic, the stored path ends at the Application subfolder rather
            ' than the vendor folder.
            If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Vivaldi\Application") = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Vivaldi")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Vivaldi\Application")
                My.Settings.vivaldi_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Vivaldi\Application"
            ElseIf My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Vivaldi\Application") = True Then
                Impostazioni.lst_SoftwarePaths.Items.Add("Vivaldi")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Vivaldi\Application")
                My.Settings.vivaldi_path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Vivaldi\Application"
            Else
                ' The setting stays empty, so the next scan probes both Program Files folders
                ' again.
                Impostazioni.lst_SoftwarePaths.Items.Add("Vivaldi")
                Impostazioni.lst_SoftwarePaths.Items.Item(Impostazioni.lst_SoftwarePaths.Items.Count - 1).SubItems.Add("Not Found")
            End If
        End If


        ' Settings are saved once, after every row is built, so default paths found above are
        ' persisted only when the whole scan completes.
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Applies the typed folder to the first selected row and to its setting. Nothing happens when
    ''' the box is empty or no row is selected. The text is stored as typed, without checking that
    ''' the folder exists, so a wrong path shows as Not Found on the next scan.
    ''' </summary>
    Public Sub Save_Custom_SoftwarePath()
        ' Length > 0 rejects only an empty box. Text made of spaces, or a folder that does not
        ' exist, passes and is stored as typed.
        If Impostazioni.txtSoftwarePath.Text.Length > 0 Then

            ' When several rows are selected, only the first entry of SelectedItems is changed;
            ' the other selected rows keep their cells and settings.
            If Impostazioni.lst_SoftwarePaths.SelectedItems.Count > 0 Then
                ' SubItems.Item(1) assumes each row carries exactly the one path subitem added by
                ' the scan. The list cell is updated before the setting is written.
                Impostazioni.lst_SoftwarePaths.SelectedItems.Item(0).SubItems.Item(1).Text = Impostazioni.txtSoftwarePath.Text

                ' The row text written by Scan_for_DefaultPath is the key here. Every label added
                ' there must match one of these cases exactly. There is no Case Else, so a label
                ' that matches none still gets its list cell changed, but no setting changes, and
                ' the next scan shows the old value again.
                Select Case Impostazioni.lst_SoftwarePaths.SelectedItems.Item(0).Text

                    ' Case Is = compares the whole label, so Comodo Dragon does not also match
                    ' Comodo Icedragon. Each label maps to exactly one setting.
                    Case Is = "Comodo Dragon"
                        ' The setting is taken from the text box rather than from the list cell,
                        ' although both hold the same string at this point.
                        My.Settings.dragon_path = Impostazioni.txtSoftwarePath.Text

                    Case Is = "Comodo Icedragon"
                        My.Settings.icedragon_path = Impostazioni.txtSoftwarePath.Text

                    Case Is = "Epic"
                        My.Settings.epic_path = Impostazioni.txtSoftwarePath.Text

                    Case Is = "Mozilla Firefox"
                        My.Settings.firefox_path = Impostazioni.txtSoftwarePath.Text

                    Case Is = "Google Chrome"
                        My.Settings.chrome_path = Impostazioni.txtSoftwarePath.Text

                    ' Writing canary_path here is how a Canary row with no saved path gets one,
                    ' since the scan does not probe a default for Canary in that case.
                    Case Is = "Google Chrome Canary"
                        My.Settings.canary_path = Impostazioni.txtSoftwarePath.Text

                    Case Is = "Maxthon 3/4 Cloud"
                        My.Settings.maxthon_path = Impostazioni.txtSoftwarePath.Text

                    Case Is = "Opera"
                        My.Settings.opera_path = Impostazioni.txtSoftwarePath.Text

                    ' The key is PaleMoon with no space, matching the row label rather than the
                    ' folder name.
                    Case Is = "PaleMoon"
                        My.Settings.palemoon_path = Impostazioni.txtSoftwarePath.Text

                    ' After this assignment, the next scan takes the saved-path branch for Tor
                    ' Browser and shows this text if the folder exists.
                    Case Is = "Tor Browser"
                        My.Settings.torbrowser_path = Impostazioni.txtSoftwarePath.Text

                    Case Is = "Vivaldi"
                        ' Vivaldi is the last case, matching the last row the scan adds.
                        My.Settings.vivaldi_path = Impostazioni.txtSoftwarePath.Text

                End Select

                ' The box is cleared only after a row was updated; with no selection the typed
                ' text stays for another try.
                Impostazioni.txtSoftwarePath.Text = Nothing
                ' Saving right away lets the typed path survive a restart without another scan.
                ' The list cell already shows the new text, so no rescan is needed to refresh the
                ' view.
                My.Settings.Save()

            End If

        End If
    End Sub


End Module
