Imports SysaRio
Imports SysaRio.My

''' <summary>
''' Checks the main form and the Log form on their shared default instances. The program list holds
''' the enabled modules, is sorted, starts on the first item, and the texts are Italian. Choosing
''' each item shows its name in lblSoftwareName, and the first selection is put back afterwards. The
''' copy button puts the log text on the clipboard, and pressing it with an empty log leaves the
''' earlier text there.
''' </summary>
<Collection("Programma")>
Public Class MainFormTests
    <Fact>
    Public Sub MainFormLoadsEnabledModulesAndItalianTexts()
        Dim Principale As Backup_Restore = MyProject.Forms.Backup_Restore
        Principale.Show()
        Application.DoEvents()
        Assert.Contains("Google Chrome", Principale.combo_software.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        Assert.True(Principale.combo_software.Sorted)
        Assert.Equal(0, Principale.combo_software.SelectedIndex)
        Assert.Equal("Avvia", Principale.btn_avvia.Text)
        Assert.Equal("&Opzioni", Principale.menu_opzioni.Text)
    End Sub

    <Fact>
    Public Sub EveryListedProgramCanBePicked()
        Dim Principale As Backup_Restore = MyProject.Forms.Backup_Restore
        Principale.Show()
        Dim Iniziale As Integer = Principale.combo_software.SelectedIndex
        For Indice As Integer = 0 To Principale.combo_software.Items.Count - 1
            Principale.combo_software.SelectedIndex = Indice
            Assert.Equal(Principale.combo_software.Items(Indice).ToString(), Principale.lblSoftwareName.Text)
        Next
        Principale.combo_software.SelectedIndex = Iniziale
    End Sub

    <Fact>
    Public Sub LogCopiesItsTextAndAnEmptyLogNothing()
        Dim Registro As Log = MyProject.Forms.Log
        Registro.Show()
        Registro.text_log.Text = "riga"
        Registro.btn_CopyToClipboard.PerformClick()
        Registro.text_log.Text = ""
        Registro.btn_CopyToClipboard.PerformClick()
        Assert.Equal("riga", Clipboard.GetText())
        Registro.Close()
    End Sub
End Class
