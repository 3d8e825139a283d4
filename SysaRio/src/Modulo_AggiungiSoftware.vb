''' <summary>
''' Finds modules as *.mdl INI files in one module folder, choosing the portable folder when
''' portable.txt sits beside the executable. CaricaModuli fills Backup_Restore.combo_software with
''' each module's Software key from section Module Info. CercaModulo takes a software name, finds
''' the matching module, reads its Folder and Filename keys and hands them to Module_7Zip.Intro7Zip.
''' Folder values hold %...% placeholders, which PercorsoCompleto expands to this system's folders,
''' and PercorsoGenerico turns real paths into those placeholders.
''' </summary>
Module Modulo_AggiungiSoftware


    Private filename, softwareFolder As String

   
    ''' <summary>
    ''' Adds one combo item per top-level .mdl file, so two modules naming the same software give
    ''' two items; items already in the combo are kept.
    ''' </summary>
    Sub CaricaModuli()
        Dim strModuleFolder As String = ""
        ' Only the existence of portable.txt matters, not its content; CercaModulo makes the same
        ' choice, so both methods read the same folder.
        If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "portable.txt")) Then
            strModuleFolder = var.ZalvaraPortableModFolder
        Else
            strModuleFolder = var.ZalvaraModFolder
        End If


        ' GetFiles runs before the Try, so an exception it raises, such as for a missing folder,
        ' is not handled in this method.
        Dim AggiungiSoftware = My.Computer.FileSystem.GetFiles(strModuleFolder, FileIO.SearchOption.SearchTopLevelOnly, "*.mdl")
        Try
            If AggiungiSoftware.Count > 0 Then

                For working_file As Integer = 0 To AggiungiSoftware.Count - 1 Step 1
                    Dim op2_ini As New fileINI.OperazioniFileINI
                    Backup_Restore.combo_software.Items.Add(op2_ini.IniRead(AggiungiSoftware(working_file).ToString(), "Module Info", "Software", "", False).ToString)
                Next

            End If
        Catch ex As Exception
            ' An exception ends the loop, and items added before it stay in the combo.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' The loop goes on after a match, so every module whose Software value equals the argument is
    ''' handed to Intro7Zip in turn.
    ''' </summary>
    Sub CercaModulo(ByVal SoftwareDaCercare As String)

        Dim strModuleFolder As String = ""
        If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "portable.txt")) Then
            strModuleFolder = var.ZalvaraPortableModFolder
        Else
            strModuleFolder = var.ZalvaraModFolder
        End If


        Dim AggiungiSoftware = My.Computer.FileSystem.GetFiles(strModuleFolder, FileIO.SearchOption.SearchTopLevelOnly, "*.mdl")
        Try
            If AggiungiSoftware.Count > 0 Then

                For working_file As Integer = 0 To AggiungiSoftware.Count - 1 Step 1


                    Dim op2_ini As New fileINI.OperazioniFileINI


                    If SoftwareDaCercare = op2_ini.IniRead(AggiungiSoftware(working_file).ToString(), "Module Info", "Software", "", False).ToString Then

                        Dim softwareName As String = op2_ini.IniRead(AggiungiSoftware(working_file).ToString(), "Module Info", "Software", "", False)
                        ' Folder is stored with placeholders and expanded on the next line; for
                        ' example "%APPLOCAL%\Tool" becomes the LocalApplicationData folder
                        ' followed by "\Tool".
                        Dim softwareFolder As String = op2_ini.IniRead(AggiungiSoftware(working_file).ToString(), "Module Info", "Folder", "", False)
                        softwareFolder = PercorsoCompleto(softwareFolder)
                        ' Filename is the process name that Intro7Zip checks for a running
                        ' instance before it works.
                        Dim filename2 As String = op2_ini.IniRead(AggiungiSoftware(working_file).ToString(), "Module Info", "Filename", "", False)
                        If My.Computer.FileSystem.DirectoryExists(softwareFolder) Then
                            Module_7Zip.Intro7Zip(softwareName, filename2, softwareFolder)
                        Else
                            ' Intro7Zip's restore extracts into this folder, so a missing folder
                            ' is created first.
                            Try
                                My.Computer.FileSystem.CreateDirectory(softwareFolder)
                                Module_7Zip.Intro7Zip(softwareName, filename2, softwareFolder)
                            Catch ex As Exception
                                ' This catch also covers the Intro7Zip call, so an error from
                                ' either call shows var_lingua_errore5, and the loop then moves on
                                ' to the next module.
                                MessageBox.Show(var_lingua_errore5, var_lingua_errore, MessageBoxButtons.OK, MessageBoxIcon.Error)

                            End Try
                        End If


                      End If

                Next

            End If
        Catch ex As Exception
            ' Any failure ends the loop, so modules after the failing one are not archived.
            MessageBox.Show(ex.Message)
            ' Brings Backup_Restore's interface back, as Intro7Zip does after a Cancel.
            Backup_Restore.MostraInterfaccia()
        End Try

    End Sub


    ''' <summary>
    ''' Replaces the first matching known folder with its placeholder. Only one folder is replaced,
    ''' and a path matching none comes back unchanged. Contains and Replace are case-sensitive, so a
    ''' path in a different case is not converted. Nothing as input throws. Folders this system
    ''' lacks (Program Files and Windows are empty under Mono) are skipped, since every path
    ''' contains an empty string and Replace refuses one.
    ''' </summary>
    Public Function PercorsoGenerico(ByVal PercorsoFileIngresso As String) As String
        Dim PercorsoUscita As String

        ' ProgramFilesX86 is tested before ProgramFiles because the default x86 folder contains
        ' the other folder's path: C:\Program Files (x86)\App contains C:\Program Files, and
        ' testing that first would give %PROGRAMFILES% (x86)\App.
        If Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) <> "" AndAlso PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) = True Then
            ' On a 32-bit system ProgramFilesX86 returns the same folder as ProgramFiles, so
            ' replacing ProgramFiles there yields %PROGRAMFILES%, which PercorsoCompleto expands
            ' back.
            If Environment.Is64BitOperatingSystem = True Then
                PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86), "%PROGRAMFILES86%")
            Else
                PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "%PROGRAMFILES%")
            End If

        ElseIf Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) <> "" AndAlso PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "%PROGRAMFILES%")
        ElseIf PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "%APPROAMING%")
        ElseIf PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "%APPLOCAL%")
        ElseIf Environment.GetFolderPath(Environment.SpecialFolder.Windows) <> "" AndAlso PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.Windows)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.Windows), "%WINDOWSFOLDER%")
        ElseIf PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "%DESKTOP%")
        ElseIf PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.Fonts)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "%FONTS%")
        ElseIf PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.Personal)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "%DOCUMENTS%")
        ElseIf PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), "%MUSIC%")
        ElseIf PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), "%PICTURES%")
        ElseIf PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.MyVideos)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.MyVideos), "%VIDEOS%")
        ElseIf PercorsoFileIngresso.Contains(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)) = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "%USERFOLDER%")
        Else
            PercorsoUscita = PercorsoFileIngresso
        End If

        Return PercorsoUscita

    End Function

    ''' <summary>
    ''' Undoes PercorsoGenerico. The first placeholder found in the listed order is replaced at
    ''' every place it occurs, and a second, different placeholder stays as text. Contains is
    ''' case-sensitive, and a string with no placeholder comes back unchanged.
    ''' </summary>
    Public Function PercorsoCompleto(ByVal PercorsoFileIngresso As String) As String
        Dim PercorsoUscita As String

        If PercorsoFileIngresso.Contains("%PROGRAMFILES86%") = True Then
            ' %PROGRAMFILES86% expands to ProgramFilesX86, which on a 32-bit system is the plain
            ' Program Files folder.
            PercorsoUscita = PercorsoFileIngresso.Replace("%PROGRAMFILES86%", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86))
        ElseIf PercorsoFileIngresso.Contains("%PROGRAMFILES%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%PROGRAMFILES%", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles))

        ElseIf PercorsoFileIngresso.Contains("%APPROAMING%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%APPROAMING%", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        ElseIf PercorsoFileIngresso.Contains("%APPLOCAL%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%APPLOCAL%", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
        ElseIf PercorsoFileIngresso.Contains("%WINDOWSFOLDER%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%WINDOWSFOLDER%", Environment.GetFolderPath(Environment.SpecialFolder.Windows))
        ElseIf PercorsoFileIngresso.Contains("%DESKTOP%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%DESKTOP%", Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        ElseIf PercorsoFileIngresso.Contains("%FONTS%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%FONTS%", Environment.GetFolderPath(Environment.SpecialFolder.Fonts))
        ElseIf PercorsoFileIngresso.Contains("%DOCUMENTS%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%DOCUMENTS%", Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        ElseIf PercorsoFileIngresso.Contains("%MUSIC%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%MUSIC%", Environment.GetFolderPath(Environment.SpecialFolder.MyMusic))
        ElseIf PercorsoFileIngresso.Contains("%PICTURES%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%PICTURES%", Environment.GetFolderPath(Environment.SpecialFolder.MyPictures))
        ElseIf PercorsoFileIngresso.Contains("%VIDEOS%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%VIDEOS%", Environment.GetFolderPath(Environment.SpecialFolder.MyVideos))
        ElseIf PercorsoFileIngresso.Contains("%USERFOLDER%") = True Then
            PercorsoUscita = PercorsoFileIngresso.Replace("%USERFOLDER%", Environment.GetFolderPath(Environment.SpecialFolder.UserProfile))
        Else
            PercorsoUscita = PercorsoFileIngresso
        End If

        Return PercorsoUscita

    End Function

End Module
