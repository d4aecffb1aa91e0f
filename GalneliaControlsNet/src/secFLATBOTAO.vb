''' <summary>
''' Flat button (image and background colour, no relief): a Button that starts with FlatStyle.Flat.
''' </summary>
Public Class secFLATBOTAO
    Inherits Button

    Public Sub New()
        MyBase.New()
        Me.FlatStyle = FlatStyle.Flat
    End Sub
End Class
