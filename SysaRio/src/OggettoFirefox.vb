''' <summary>
''' Holds four auto-implemented string properties with no validation or logic; each stays Nothing
''' until set.
''' </summary>
Public Class OggettoFirefox
    Public Property Name As String
    Public Property Codefk As String
    Public Property Path As String
    Public Property Description As String




End Class
