''' <summary>
''' Standard panel of the screens: a plain Panel.
''' </summary>
Public Class secPANEL
    Inherits Panel
End Class
