''' <summary>
''' Caixa de combinação padrão das telas: um ComboBox comum.
''' </summary>
Public Class secCOMBOBOX
    Inherits ComboBox
End Class
