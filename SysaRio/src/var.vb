''' <summary>
''' Program-wide values: version, name, the program's data folders and the globals that the
''' settings window, the personal module dialog and the migration window share.
''' </summary>
Module var
    Public Const majorVar As Integer = 5
    Public Const minorVar As Integer = 2
    Public Const bugVar As Integer = 0
    Public Const buildVar As Integer = 0
    Public ReadOnly var_versione_corrente As String = majorVar & "." & minorVar & "." & bugVar & "." & buildVar
    Public Const conSoftwareName As String = "Zalvara Backup & Restore"

    ''' <summary>
    ''' The folders end with a backslash because callers join file names by concatenation.
    ''' </summary>
    Public ReadOnly ZalvaraAppDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Zalvara\Backup & Restore\"
    Public ReadOnly ZalvaraModFolder As String = ZalvaraAppDataFolder & "Modules\"
    Public ReadOnly ZalvaraPortableModFolder As String = My.Application.Info.DirectoryPath & "\Modules\"

    ''' <summary>
    ''' Password typed in the main window for the archive of the current job; empty for none.
    ''' </summary>
    Public var_passwordArchivio As String = ""

    ''' <summary>
    ''' 0 opens Aggiungi_Software empty, 1 prefilled with the Temp*Personale values.
    ''' </summary>
    Public ModificaModuloPersonale As Integer = 0
    Public TempSoftwarePersonale, TempFilePersonale, TempCartellaPersonale, TempAutorePersonale, TempVersionePersonale As String

    ''' <summary>
    ''' Browsers sharing one profile engine, among which Migrazione converts backups.
    ''' </summary>
    Public ReadOnly BrowserChrome As String() = {"Avast Secure Browser", "AVG Secure Browser", "Avira Secure Browser", "Catsxp", "CCleaner Browser", "CentBrowser", "Coc Coc Browser", "Comodo Dragon", "Google Chrome", "Google Chrome Canary", "Iridium Browser", "Microsoft Edge", "Microsoft Edge Beta", "Microsoft Edge Canary", "Naver Whale", "Norton Private Browser", "Opera", "SlimJet", "SRWare Iron", "Supermium", "Thorium", "Ungoogled Chromium", "URBrowser", "Vivaldi"}
    Public ReadOnly BrowserFirefox As String() = {"Basilisk", "FloorP", "LibreWolf", "Mercury", "Mozilla Firefox", "Mullvad Browser", "PaleMoon", "Waterfox", "Zen Browser"}

    ''' <summary>
    ''' Prepares the program's working folders: data folder, module folder and Temp.
    ''' </summary>
    Public Sub CaricaDatiTemporanei()
        My.Computer.FileSystem.CreateDirectory(ZalvaraModFolder)
        My.Computer.FileSystem.CreateDirectory(ZalvaraAppDataFolder & "Temp")
        If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "portable.txt")) Then
            My.Computer.FileSystem.CreateDirectory(ZalvaraPortableModFolder)
        End If
    End Sub
End Module
