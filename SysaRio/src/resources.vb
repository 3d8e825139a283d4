''' <summary>
''' Flag images of the languages, shown by the Lingua window next to the chosen language.
''' </summary>
Namespace Global.resources
    Public Class resources
        ''' <summary>
        ''' Returns the image stored in My.Resources as flag_&lt;code&gt; (e.g. flag_ita), or Nothing
        ''' when the program has no flag for that code.
        ''' </summary>
        Public Function CaricaBandiera(ByVal Codice As String) As Image
            Return CType(Global.SysaRio.My.Resources.ResourceManager.GetObject("flag_" & Codice), Image)
        End Function
    End Class
End Namespace
