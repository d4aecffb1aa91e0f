Imports Galnelia.DBA

''' <summary>
''' Special numbers (numeros_especiais) are identifiers sent to the devices as special functions.
''' The devices only take one when no person holds the same identifier, so a number still held by
''' a person (pessoas.n_identificador) is not deleted.
''' </summary>
Public Class NumerosEspeciais

    Public Enum ResultadoExclusaoNumEspecial As Byte
        Ok
        RegistrosEmPessoas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function ExcluirNumEspecial(ByVal Numero As String) As ResultadoExclusaoNumEspecial
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoNumEspecial.UsuarioNaoEncontrado
        End If

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        xDB.PreparaSelectComando("SELECT id FROM pessoas WHERE n_identificador = @numero", 1)
        xDB.Insere_Parametro("@numero", Numero, TiposCampos.Texto)
        Using dtPessoas As DataTable = xDB.RetornaSelectComando
            If dtPessoas.Rows.Count <> 0 Then Return ResultadoExclusaoNumEspecial.RegistrosEmPessoas
        End Using

        xDB.Inicia_Delete("numeros_especiais")
        xDB.Insere_Where("numero", Numero, TiposCampos.Texto, "=")
        If xDB.Atualiza() = 0 Then
            Return ResultadoExclusaoNumEspecial.RegistroNaoEncontrado
        End If

        GeraLog(minhaSESSAO, TiposLog.NumerosEspeciaisExclusao, "Número " & Numero)
        Return ResultadoExclusaoNumEspecial.Ok
    End Function

End Class
