''' <summary>
''' Painel padrão das telas: um Panel comum.
''' </summary>
Public Class secPANEL
    Inherits Panel
End Class
