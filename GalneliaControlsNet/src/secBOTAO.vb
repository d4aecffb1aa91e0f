''' <summary>
''' Standard button of the screens: a plain Button.
''' </summary>
Public Class secBOTAO
    Inherits Button
End Class
