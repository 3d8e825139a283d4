''' <summary>
''' Folders and sizes of Google Chrome Canary: the same fields as Google Chrome's.
''' </summary>
Public Class GoogleChromeCanaryClass
    Inherits GoogleChromeClass
End Class
