Imports SysaRio

''' <summary>
''' The profile switcher on a profiles.ini with two Firefox profiles made under the temporary HOME.
''' </summary>
<Collection("Programma")>
Public Class ProfileSwitcherTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh ProfileSwitcher and
    ''' INI reader.
    ''' </summary>
    Private ReadOnly Firefox As String = Path.Combine(Casa, ".config/Mozilla/Firefox")
    Private ReadOnly Ini As New fileINI.OperazioniFileINI
    ''' <summary>
    ''' Most tests call the window's methods without ever showing it.
    ''' </summary>
    Private ReadOnly Finestra As New ProfileSwitcher

    ''' <summary>Profile0 "principale" (Default=1, prefs.js of 10 bytes) and Profile1 "lavoro" (empty).</summary>
    Private Sub PreparaProfili(Optional ByVal Installazione As String = "")
        ' Removes the tree left by earlier tests so profiles.ini and the folders start from the
        ' same state.
        If Directory.Exists(Firefox) Then Directory.Delete(Firefox, True)
        ' Ten bytes here is what the window shows as "10 Bytes".
        CreaFile(".config/Mozilla/Firefox/Profiles/aaaa1111.principale/prefs.js", "0123456789")
        Directory.CreateDirectory(Path.Combine(Firefox, "Profiles/bbbb2222.lavoro"))
        ' Installazione is prepended, so an install section, when given, comes before [General].
        ' Lines are LF-separated.
        CreaFile(".config/Mozilla/Firefox/profiles.ini", Installazione &
                 "[General]" & vbLf & "StartWithLastProfile=1" & vbLf & "Version=2" & vbLf & vbLf &
                 "[Profile0]" & vbLf & "Name=principale" & vbLf & "IsRelative=1" & vbLf & "Path=Profiles/aaaa1111.principale" & vbLf & "Default=1" & vbLf & vbLf &
                 "[Profile1]" & vbLf & "Name=lavoro" & vbLf & "IsRelative=1" & vbLf & "Path=Profiles/bbbb2222.lavoro" & vbLf)
    End Sub

    ''' <summary>
    ''' Reads the file on disk, so the assertions see exactly what the window wrote.
    ''' </summary>
    Private Function Valore(ByVal Sezione As String, ByVal Chiave As String) As String
        Return Ini.IniRead(Path.Combine(Firefox, "profiles.ini"), Sezione, Chiave)
    End Function

    <Fact>
    Public Sub WindowListsProfilesWithSizeAndDefault()
        PreparaProfili()
        ' Sets the language before Show, since the default column is expected to read
        ' varLingua_Yes.
        seleziona_lingua()
        Finestra.Show()
        Dim Righe = Finestra.lstProfili.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
        ' Only the default profile has a third column value; the empty profile shows "0 Bytes".
        Assert.Equal({"principale|10 Bytes|" & varLingua_Yes, "lavoro|0 Bytes|"}, Righe)
        Finestra.Close()
    End Sub

    <Fact>
    Public Sub SetAsDefaultMovesDefaultOnlyOnce()
        PreparaProfili()
        ' The first call returns True and moves Default=1 from Profile0 to Profile1. Repeating it
        ' returns False because Profile1 is already the default.
        Assert.True(Finestra.ImpostaPredefinito("Profile1"))
        Assert.Equal({"", "1"}, {Valore("Profile0", "Default"), Valore("Profile1", "Default")})
        Assert.False(Finestra.ImpostaPredefinito("Profile1"))
    End Sub

    <Fact>
    Public Sub InstallSectionDecidesAndFollowsTheDefault()
        PreparaProfili("[Install308046B0AF4A39CB]" & vbLf & "Default=Profiles/bbbb2222.lavoro" & vbLf & "Locked=1" & vbLf & vbLf)
        ' The install section names lavoro, so principale is not the default even though its own
        ' section still has Default=1.
        Assert.False(Finestra.ProfiloPredefinito("Profile0"))
        ' Setting the default rewrites the install section's Default path and leaves its Locked
        ' key as it was.
        Assert.True(Finestra.ImpostaPredefinito("Profile0"))
        Assert.Equal("Profiles/aaaa1111.principale", Valore("Install308046B0AF4A39CB", "Default"))
        Assert.Equal("1", Valore("Install308046B0AF4A39CB", "Locked"))
    End Sub

    <Fact>
    Public Sub CreateAddsEntryAndEmptyFolder()
        PreparaProfili()
        ' The new section is Profile2 because Profile0 and Profile1 exist.
        Assert.Equal("Profile2", Finestra.CreaProfilo("nuovo"))
        Assert.Equal({"nuovo", "1"}, {Valore("Profile2", "Name"), Valore("Profile2", "IsRelative")})
        ' The path is "Profiles/", then 8 lowercase letters or digits, then "." and the profile
        ' name.
        Assert.Matches("^Profiles/[a-z0-9]{8}\.nuovo$", Valore("Profile2", "Path"))
        Assert.Empty(Directory.GetFileSystemEntries(Finestra.CartellaProfilo("Profile2")))
    End Sub

    <Fact>
    Public Sub CloneCopiesTheFolderUnderANewEntry()
        PreparaProfili()
        ' The clone gets the next section, Profile2, with no Default key. The source folder's
        ' contents are copied and the source stays in place.
        Dim Copia As String = Finestra.ClonaProfilo("Profile0", "copia")
        Assert.Equal({"Profile2", "copia", ""}, {Copia, Valore(Copia, "Name"), Valore(Copia, "Default")})
        Assert.Equal("0123456789", File.ReadAllText(Path.Combine(Finestra.CartellaProfilo(Copia), "prefs.js")))
        Assert.True(File.Exists(Path.Combine(Firefox, "Profiles/aaaa1111.principale/prefs.js")))
    End Sub

    <Fact>
    Public Sub DeleteRemovesFolderAndMovesLaterSectionsDown()
        PreparaProfili()
        ' Deleting Profile0 renumbers the sections: Profile1's values move into Profile0,
        ' Default=1 is not carried over, Profile1 is left without a Path, and [General] is
        ' untouched.
        Finestra.EliminaProfilo("Profile0")
        Assert.False(Directory.Exists(Path.Combine(Firefox, "Profiles/aaaa1111.principale")))
        Assert.Equal({"lavoro", "Profiles/bbbb2222.lavoro", "", ""}, {Valore("Profile0", "Name"), Valore("Profile0", "Path"), Valore("Profile0", "Default"), Valore("Profile1", "Path")})
        Assert.Equal("2", Valore("General", "Version"))
        Assert.True(Directory.Exists(Path.Combine(Firefox, "Profiles/bbbb2222.lavoro")))
    End Sub
End Class
