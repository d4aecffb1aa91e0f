''' <summary>
''' Screens that show an advert: the "tela" column of DLLSessao.dtPropagandas, filled by
''' ServicosOnline.VerificaPropaganda. The main window looks up tela 0 for its banner.
''' </summary>
Public Class Propagandas

    Public Enum Tela
        Principal = 0
        Pessoas = 1
        Contas_Receber = 2
    End Enum

End Class
