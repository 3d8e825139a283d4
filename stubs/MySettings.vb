' Stand-in for two members Mono gets wrong (compiled only on non-Windows hosts): Mono's
' ApplicationSettingsBase.Upgrade and Save store every setting that has not been assigned yet as an
' empty value. Mono keeps one user.config for every version of the program, so there is no earlier
' store to copy from: Upgrade reloads the stored values, and Save assigns every setting its own
' value (only an assigned value is serialized by Mono) before handing on to the real Save.
Namespace My
    Partial Friend NotInheritable Class MySettings
        Public Shadows Sub Upgrade()
            Reload()
        End Sub

        Public Shadows Sub Save()
            For Each Impostazione As System.Configuration.SettingsProperty In Properties
                Me(Impostazione.Name) = Me(Impostazione.Name)
            Next
            MyBase.Save()
        End Sub
    End Class
End Namespace
