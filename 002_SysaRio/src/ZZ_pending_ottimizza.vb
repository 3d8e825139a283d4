' PLACEHOLDER: declarations only, so the program builds; replaced by the work of its issue.
Partial Module ottimizzazione
    Public Sub AzzeraDati()
    End Sub
    Public Sub ScansionaPaleMoon()
    End Sub
End Module
Public Class Ottimizza
    Inherits Form
    Public listSoftwareInfo As New ListBox
    Public listSoftwareOptimization As New CheckedListBox
End Class
