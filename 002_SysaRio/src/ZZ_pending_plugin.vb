' PLACEHOLDER: declarations only, so the program builds; replaced by the work of its issue.
Public Class PluginScanner
    Inherits Form
    Public lstPlugins As New ListView
End Class
