Imports Galnelia.Comum

Public Class frmSENHA_USUARIO

    ''' <summary>
    ''' True só depois que a senha digitada confere; fechar a tela de outro modo deixa False.
    ''' </summary>
    Public LoginSucceeded As Boolean

    Private xTIPO As Usuarios.TipoSenha
    ''' <summary>
    ''' Quando informada, a senha digitada é comparada com ela em vez da senha do tipo no cadastro.
    ''' </summary>
    Private xSENHA_ANTIGA As String = Nothing

    Private Sub frmSENHA_USUARIO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

    ''' <summary>
    ''' Guarda o tipo de senha pedido e diz se o usuário atual tem essa senha cadastrada, ou seja,
    ''' se a tela precisa ser mostrada.
    ''' </summary>
    Public Function InformarTipoSenha(ByVal tipo As Usuarios.TipoSenha) As Boolean
        Dim Us As New Usuarios(DLLSessao)

        xTIPO = tipo

        Return Us.ExisteSenhaCadastrada(DLLSessao.DadosUsuario.ID, tipo)
    End Function

    Public Sub InformaSenhaAntiga(ByVal senha As String)
        xSENHA_ANTIGA = senha
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim correta As Boolean

        If xSENHA_ANTIGA IsNot Nothing Then
            correta = (txtSENHA.Text = xSENHA_ANTIGA)
        Else
            Dim Us As New Usuarios(DLLSessao)
            correta = Us.VerificaSenha(DLLSessao.DadosUsuario.ID, xTIPO, txtSENHA.Text)
        End If

        If correta Then
            LoginSucceeded = True
            Me.Close()
        Else
            MsgBox("Senha inválida", MsgBoxStyle.Exclamation)
            txtSENHA.SelectAll()
            txtSENHA.Focus()
        End If
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        LoginSucceeded = False
        Me.Close()
    End Sub

End Class
