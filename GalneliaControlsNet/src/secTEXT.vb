''' <summary>
''' Caixa de texto padrão das telas: um TextBox comum.
''' </summary>
Public Class secTEXT
    Inherits TextBox
End Class
