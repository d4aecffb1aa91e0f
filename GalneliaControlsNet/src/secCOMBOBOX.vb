''' <summary>
''' Standard combo box of the screens: a plain ComboBox.
''' </summary>
Public Class secCOMBOBOX
    Inherits ComboBox
End Class
