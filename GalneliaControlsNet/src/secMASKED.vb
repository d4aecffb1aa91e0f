''' <summary>
''' Caixa de texto com máscara (datas, horas, CPF...): um MaskedTextBox comum.
''' </summary>
Public Class secMASKED
    Inherits MaskedTextBox
End Class
