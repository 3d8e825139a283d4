' PLACEHOLDER: declarations only, so the program builds; replaced by the work of its issue.
Public Class ProfileSwitcher
    Inherits Form
End Class
