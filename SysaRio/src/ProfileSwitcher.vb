Imports System.IO

''' <summary>
''' Lists the Mozilla Firefox profiles named in profiles.ini with their size and the default one,
''' and sets the default, creates, clones and deletes profiles, keeping profiles.ini in Firefox's
''' own format.
''' </summary>
Public Class ProfileSwitcher

    Private ReadOnly FileProfili As String = varModuli.MozillaFirefoxFolder & "\profiles.ini"
    Private ReadOnly FileIni As New fileINI.OperazioniFileINI

    Private Sub ProfileSwitcher_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = varLingua_ProfileSwitcher.TrimEnd("."c)
        colProfilo.Text = varLingua_Profile
        colDimensione.Text = varLingua_Size
        colPredefinito.Text = varLingua_Default
        btnImpostaPredefinito.Text = varLingua_SetAsDefault
        btnCreaNuovo.Text = varLingua_CreateNew
        btnClona.Text = varLingua_Clone
        btnElimina.Text = varLingua_Delete
        AggiornaElenco()
    End Sub

    ''' <summary>
    ''' Fills the list with one row per profile: name, folder size and the default mark. The
    ''' section name ([ProfileN]) of each row is kept in its Tag.
    ''' </summary>
    Friend Sub AggiornaElenco()
        lstProfili.Items.Clear()
        For Each Sezione As String In SezioniProfili()
            Dim Riga As New ListViewItem(FileIni.IniRead(FileProfili, Sezione, "Name"))
            Riga.Tag = Sezione
            Riga.SubItems.Add(varModuli.CalcolaDimensioniCartellaThread(CartellaProfilo(Sezione)))
            Riga.SubItems.Add(If(ProfiloPredefinito(Sezione), varLingua_Yes, ""))
            lstProfili.Items.Add(Riga)
        Next
    End Sub

    ''' <summary>
    ''' Firefox numbers its profile sections [Profile0], [Profile1], ... and reads them up to the
    ''' first one missing, so the list stops there too.
    ''' </summary>
    Friend Function SezioniProfili() As List(Of String)
        Dim Sezioni As New List(Of String)
        While FileIni.IniRead(FileProfili, "Profile" & Sezioni.Count, "Path") <> ""
            Sezioni.Add("Profile" & Sezioni.Count)
        End While
        Return Sezioni
    End Function

    ''' <summary>
    ''' The [InstallXXXX] sections that newer Firefox writes, one per installation; their Default
    ''' key holds the Path of the profile that installation starts with.
    ''' </summary>
    Private Function SezioniInstallazione() As String()
        If Not File.Exists(FileProfili) Then Return {}
        Return File.ReadAllLines(FileProfili).Where(Function(r) r.StartsWith("[Install")).Select(Function(r) r.Trim("["c, "]"c)).ToArray()
    End Function

    ''' <summary>
    ''' Folder of a profile: Path is relative to the Firefox folder (with "/") when IsRelative=1.
    ''' </summary>
    Friend Function CartellaProfilo(ByVal Sezione As String) As String
        Dim Percorso As String = FileIni.IniRead(FileProfili, Sezione, "Path")
        If FileIni.IniRead(FileProfili, Sezione, "IsRelative") = "1" Then Return varModuli.MozillaFirefoxFolder & "\" & Percorso.Replace("/", "\")
        Return Percorso
    End Function

    ''' <summary>
    ''' The default is the Default of the [Install...] sections when there are any, else the
    ''' profile marked Default=1.
    ''' </summary>
    Friend Function ProfiloPredefinito(ByVal Sezione As String) As Boolean
        Dim Installazioni As String() = SezioniInstallazione()
        If Installazioni.Length > 0 Then Return FileIni.IniRead(FileProfili, Installazioni(0), "Default") = FileIni.IniRead(FileProfili, Sezione, "Path")
        Return FileIni.IniRead(FileProfili, Sezione, "Default") = "1"
    End Function

    ''' <summary>
    ''' Makes the profile the default (Default=1 on it only, and its Path in every [Install...]
    ''' section). False when it already was.
    ''' </summary>
    Friend Function ImpostaPredefinito(ByVal Sezione As String) As Boolean
        If ProfiloPredefinito(Sezione) Then Return False
        For Each Profilo As String In SezioniProfili()
            RimuoviDaIni(Profilo, "Default")
        Next
        FileIni.IniWrite(FileProfili, Sezione, "Default", "1")
        For Each Installazione As String In SezioniInstallazione()
            FileIni.IniWrite(FileProfili, Installazione, "Default", FileIni.IniRead(FileProfili, Sezione, "Path"))
        Next
        Return True
    End Function

    ''' <summary>
    ''' Adds a profile the way Firefox does: an empty folder Profiles\salt.Name and a new
    ''' [ProfileN] section after the last one. Returns the new section.
    ''' </summary>
    Friend Function CreaProfilo(ByVal Nome As String) As String
        Dim Percorso As String = "Profiles/" & Path.GetRandomFileName().Substring(0, 8) & "." & Nome
        Dim Sezione As String = "Profile" & SezioniProfili().Count
        My.Computer.FileSystem.CreateDirectory(varModuli.MozillaFirefoxFolder & "\" & Percorso.Replace("/", "\"))
        FileIni.IniWrite(FileProfili, Sezione, "Name", Nome)
        FileIni.IniWrite(FileProfili, Sezione, "IsRelative", "1")
        FileIni.IniWrite(FileProfili, Sezione, "Path", Percorso)
        Return Sezione
    End Function

    ''' <summary>
    ''' A new profile named Nome holding a copy of the folder of the profile in Sezione.
    ''' </summary>
    Friend Function ClonaProfilo(ByVal Sezione As String, ByVal Nome As String) As String
        Dim Copia As String = CreaProfilo(Nome)
        FileIO.FileSystem.CopyDirectory(CartellaProfilo(Sezione), CartellaProfilo(Copia), True)
        Return Copia
    End Function

    ''' <summary>
    ''' Removes the profile's section and folder. The sections after it move down one number, so
    ''' Firefox still finds them all.
    ''' </summary>
    Friend Sub EliminaProfilo(ByVal Sezione As String)
        Dim Cartella As String = CartellaProfilo(Sezione)
        Dim Numero As Integer = Val(Sezione.Substring(7))
        RimuoviDaIni(Sezione)
        File.WriteAllLines(FileProfili, File.ReadAllLines(FileProfili).Select(Function(r) If(r.StartsWith("[Profile") AndAlso Val(r.Substring(8)) > Numero, "[Profile" & Val(r.Substring(8)) - 1 & "]", r)))
        If Directory.Exists(Cartella) Then My.Computer.FileSystem.DeleteDirectory(Cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
    End Sub

    ''' <summary>
    ''' Takes a key (or, without Chiave, a whole section) out of profiles.ini. Done on the text
    ''' because under Mono IniWrite cannot pass the Nothing that deletes.
    ''' </summary>
    Private Sub RimuoviDaIni(ByVal Sezione As String, Optional ByVal Chiave As String = Nothing)
        Dim Righe As New List(Of String)
        Dim Dentro As Boolean = False
        For Each Riga As String In File.ReadAllLines(FileProfili)
            If Riga.StartsWith("[") Then Dentro = (Riga.Trim() = "[" & Sezione & "]")
            If Dentro AndAlso (Chiave Is Nothing OrElse Riga.StartsWith(Chiave & "=")) Then Continue For
            Righe.Add(Riga)
        Next
        File.WriteAllLines(FileProfili, Righe)
    End Sub

    Private Sub btnImpostaPredefinito_Click(sender As Object, e As EventArgs) Handles btnImpostaPredefinito.Click
        If lstProfili.SelectedItems.Count = 0 Then Exit Sub
        If ImpostaPredefinito(lstProfili.SelectedItems(0).Tag) Then
            AggiornaElenco()
            MessageBox.Show(varLingua_ProfileChanged, Me.Text)
        Else
            MessageBox.Show(varLingua_AlreadyDefault, Me.Text)
        End If
    End Sub

    Private Sub btnCreaNuovo_Click(sender As Object, e As EventArgs) Handles btnCreaNuovo.Click
        Dim Nome As String = InputBox(varLingua_NewProfileName, Me.Text)
        If Nome = "" Then Exit Sub
        CreaProfilo(Nome)
        AggiornaElenco()
    End Sub

    Private Sub btnClona_Click(sender As Object, e As EventArgs) Handles btnClona.Click
        If lstProfili.SelectedItems.Count = 0 Then Exit Sub
        Dim Nome As String = InputBox(varLingua_NewProfileName, Me.Text, lstProfili.SelectedItems(0).Text)
        If Nome = "" Then Exit Sub
        ClonaProfilo(lstProfili.SelectedItems(0).Tag, Nome)
        AggiornaElenco()
    End Sub

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        If lstProfili.SelectedItems.Count = 0 Then Exit Sub
        If MessageBox.Show(varLingua_ProfileDeleteConfirm, Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            EliminaProfilo(lstProfili.SelectedItems(0).Tag)
            AggiornaElenco()
        End If
    End Sub
End Class
