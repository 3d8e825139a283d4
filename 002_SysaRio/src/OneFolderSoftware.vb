Module OneFolderSoftware

    Dim filename, softwareFolder As String
    Public softwareBackupFolder As String
    Private software_name As String = ""


    Sub OneFolder_Start(ByVal OneFolderSoftwareName As String)

        ' Adds the name beside the module entries, with no duplicate check.
        Backup_Restore.combo_software.Items.Add(OneFolderSoftwareName)

    End Sub

End Module
