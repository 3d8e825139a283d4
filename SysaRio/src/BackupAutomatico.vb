''' <summary>
''' When the form loads with radDisattivaBackup checked, DisattivaBackupAutomatici disables
''' grpCartellaBackup on the default BackupAutomatico instance.
''' </summary>
Public Class BackupAutomatico

    Private Sub BackupAutomatico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If radDisattivaBackup.Checked = True Then
            DisattivaBackupAutomatici()
        End If
    End Sub
End Class

Module moduloBackupAutomatici
    Sub DisattivaBackupAutomatici()
        BackupAutomatico.grpCartellaBackup.Enabled = False
    End Sub


End Module
