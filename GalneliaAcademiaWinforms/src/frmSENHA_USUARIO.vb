Imports Galnelia.Comum

Public Class frmSENHA_USUARIO

    ''' <summary>
    ''' True only after the typed password matches; closing the screen any other way leaves False.
    ''' </summary>
    Public LoginSucceeded As Boolean

    Private xTIPO As Usuarios.TipoSenha
    ''' <summary>
    ''' When given, the typed password is compared with it instead of the stored password of the type.
    ''' </summary>
    Private xSENHA_ANTIGA As String = Nothing

    Private Sub frmSENHA_USUARIO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

    ''' <summary>
    ''' Keeps the requested password type and tells whether the current user has that password stored, that is,
    ''' whether the screen needs to be shown.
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
