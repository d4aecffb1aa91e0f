''' <summary>The kind of a field or parameter. The numeric values are the ones the callers pass as literals.</summary>
Public Enum TiposCampos
    Texto = 0
    Inteiro = 1
    Cifrao = 2
    Data = 3
    Logico = 4
    DataHora = 5
    Imagem = 6
End Enum
