''' <summary>
''' Lets the user copy the log text box's contents to the clipboard or save them to a text file
''' picked in a save dialog.
''' </summary>
Public Class Log

    Private Sub btn_CopyToClipboard_Click(sender As Object, e As EventArgs) Handles btn_CopyToClipboard.Click
        ' Empty text is skipped because Clipboard.SetText throws on an empty string.
        If text_log.Text <> "" Then Clipboard.SetText(text_log.Text)
    End Sub

    Private Sub btn_ExportToTxt_Click(sender As Object, e As EventArgs) Handles btn_ExportToTxt.Click
        ' Suggests a name from Me.Tag plus the date, e.g. Tag "Scan" gives "Scan (YYYY_MM_DD)".
        dlg_ExportToTxt.FileName = (Me.Tag + " (" + System.DateTime.Today.Year.ToString + "_" + Date.Now.ToString("MM") + "_" + Date.Now.ToString("dd") + ")")
        If dlg_ExportToTxt.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Passing False overwrites any existing file instead of appending to it.
            Dim writer As New System.IO.StreamWriter(dlg_ExportToTxt.FileName, False)
            writer.Write(text_log.Text)
            writer.Close()
        End If
    End Sub
End Class
