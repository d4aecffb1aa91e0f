''' <summary>
''' Botão plano (imagem e cor de fundo, sem relevo): um Button que já nasce com FlatStyle.Flat.
''' </summary>
Public Class secFLATBOTAO
    Inherits Button

    Public Sub New()
        MyBase.New()
        Me.FlatStyle = FlatStyle.Flat
    End Sub
End Class
