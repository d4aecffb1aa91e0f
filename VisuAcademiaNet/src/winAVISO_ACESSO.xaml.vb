''' <summary>
''' Pop-up opened by winVISU_ACESSOS when the person has a specific message (pop-up) for the
''' equipment of the access: the person's name and the message text.
''' </summary>
Partial Public Class winAVISO_ACESSO

    Public Property Pessoa As String
        Get
            Return CStr(Me.lblPESSOA.Content)
        End Get
        Set(value As String)
            Me.lblPESSOA.Content = value
        End Set
    End Property

    Public Property Aviso As String
        Get
            Return Me.txtAVISO.Text
        End Get
        Set(value As String)
            Me.txtAVISO.Text = value
        End Set
    End Property

    Private Sub btnOK_Click(sender As Object, e As Windows.RoutedEventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
