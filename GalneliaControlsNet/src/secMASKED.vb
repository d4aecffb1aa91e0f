''' <summary>
''' Masked text box (dates, times, CPF...): a plain MaskedTextBox.
''' </summary>
Public Class secMASKED
    Inherits MaskedTextBox

    ''' <summary>Nothing clears the box, as the forms expect (Mono's MaskedTextBox fails on Nothing where .NET's clears).</summary>
    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = If(value, "")
        End Set
    End Property
End Class
