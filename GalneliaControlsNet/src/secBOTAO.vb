''' <summary>
''' Botão padrão das telas: um Button comum.
''' </summary>
Public Class secBOTAO
    Inherits Button
End Class
