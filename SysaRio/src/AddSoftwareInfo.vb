''' <summary>
''' When the form loads, it chooses a local HTML help page from the saved language setting and shows
''' it in the embedded browser.
''' </summary>
Public Class AddSoftwareInfo

    Private Sub AddSoftwareInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lingua As String = My.Settings.Language

        If lingua = "ita" Then

            ' The page path is built from the program's own folder, so the Help folder must sit
            ' beside the executable.
            Dim PaginaAiuto As Uri = New Uri(My.Application.Info.DirectoryPath + "\Help\help-ita.html")
            WebBrowser1.Navigate(PaginaAiuto)

        Else
            If lingua = "ptbr" Then
                Dim PaginaAiuto As Uri = New Uri(My.Application.Info.DirectoryPath + "\Help\help-ptbr.html")
                WebBrowser1.Navigate(PaginaAiuto)
            Else
                If lingua = "kor" Then
                    Dim PaginaAiuto As Uri = New Uri(My.Application.Info.DirectoryPath + "\Help\help-kor.html")
                    WebBrowser1.Navigate(PaginaAiuto)
                Else
                    ' Any setting other than ita, ptbr or kor loads the English page.
                    Dim PaginaAiuto As Uri = New Uri(My.Application.Info.DirectoryPath + "\Help\help-eng.html")
                    WebBrowser1.Navigate(PaginaAiuto)
                End If

            End If


        End If

    End Sub
End Class
