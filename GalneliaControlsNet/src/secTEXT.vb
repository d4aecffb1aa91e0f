''' <summary>
''' Standard text box of the screens: a plain TextBox.
''' </summary>
Public Class secTEXT
    Inherits TextBox
End Class
