Imports Galnelia.DBA

''' <summary>
''' Special numbers (numeros_especiais) are identifiers sent to the devices as special functions.
''' The devices only take one when no person holds the same identifier, so a number still held by
''' a person (pessoas.n_identificador) is not deleted.
''' </summary>
Public Class NumerosEspeciais

    ''' <summary>
    ''' Outcomes of ExcluirNumEspecial, checked in this order: missing user, number still held in
    ''' pessoas, then no row deleted.
    ''' </summary>
    Public Enum ResultadoExclusaoNumEspecial As Byte
        Ok
        RegistrosEmPessoas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Checa_Dados reports the first failure in this order: empty number, invalid characters in the
    ''' number, invalid characters in NReduzido, missing user, duplicate number. Only
    ''' AlterarNumEspecial returns RegistroNaoEncontrado.
    ''' </summary>
    Public Enum ResultadoGravacaoNumEspecial As Byte
        Ok
        NumeroVazio
        NumeroCaracsInvalidos
        NumeroJaExistente
        NReduzidoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Structure stuNUMERO_ESPECIAL
        Public Numero As String
        Public NReduzido As String
    End Structure

    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function ExcluirNumEspecial(ByVal Numero As String) As ResultadoExclusaoNumEspecial
        ' The user check runs before any query, so with user ID 0 the answer is
        ' UsuarioNaoEncontrado even for a number a person still holds.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoNumEspecial.UsuarioNaoEncontrado
        End If

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        ' The number is matched exactly as passed, without the trimming that Checa_Dados applies
        ' when saving.
        xDB.PreparaSelectComando("SELECT id FROM pessoas WHERE n_identificador = @numero", 1)
        xDB.Insere_Parametro("@numero", Numero, TiposCampos.Texto)
        Using dtPessoas As DataTable = xDB.RetornaSelectComando
            If dtPessoas.Rows.Count <> 0 Then Return ResultadoExclusaoNumEspecial.RegistrosEmPessoas
        End Using

        xDB.Inicia_Delete("numeros_especiais")
        xDB.Insere_Where("numero", Numero, TiposCampos.Texto, "=")
        ' Atualiza gives the count of affected rows, so zero means no special number matched, and
        ' the log is written only after a row was removed.
        If xDB.Atualiza() = 0 Then
            Return ResultadoExclusaoNumEspecial.RegistroNaoEncontrado
        End If

        GeraLog(minhaSESSAO, TiposLog.NumerosEspeciaisExclusao, "Número " & Numero)
        Return ResultadoExclusaoNumEspecial.Ok
    End Function

    Public Function IncluirNumEspecial(ByVal Dados As stuNUMERO_ESPECIAL) As ResultadoGravacaoNumEspecial
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' Checa_Dados takes Dados ByRef and trims it, so the trimmed values are what get inserted.
        ' With an empty NumeroAtual, the duplicate lookup always runs, because a number that
        ' passed the check is never empty.
        Dim xResultado As ResultadoGravacaoNumEspecial = Checa_Dados(Dados, "", xDB)
        If xResultado <> ResultadoGravacaoNumEspecial.Ok Then Return xResultado

        xDB.Inicia_Insert("numeros_especiais")
        xDB.Insere_Campo("numero", Dados.Numero, TiposCampos.Texto)
        xDB.Insere_Campo("n_reduzido", Dados.NReduzido, TiposCampos.Texto)
        ' The insert's row count is not checked, so Ok follows whenever validation passed.
        xDB.Atualiza()

        GeraLog(minhaSESSAO, TiposLog.NumerosEspeciaisInclusao, "Número " & Dados.Numero)
        Return ResultadoGravacaoNumEspecial.Ok
    End Function

    ''' <summary>
    ''' NumeroAtual is the stored number that identifies the row; Dados may carry a new number.
    ''' </summary>
    Public Function AlterarNumEspecial(ByVal NumeroAtual As String, ByVal Dados As stuNUMERO_ESPECIAL) As ResultadoGravacaoNumEspecial
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' Passing NumeroAtual skips the duplicate lookup for an unchanged number. For example,
        ' with NumeroAtual "500" and Dados.Numero " 500 ", the trim gives "500", no lookup is
        ' made, and only NReduzido changes.
        Dim xResultado As ResultadoGravacaoNumEspecial = Checa_Dados(Dados, NumeroAtual, xDB)
        If xResultado <> ResultadoGravacaoNumEspecial.Ok Then Return xResultado

        xDB.Inicia_Update("numeros_especiais")
        xDB.Insere_Campo("numero", Dados.Numero, TiposCampos.Texto)
        xDB.Insere_Campo("n_reduzido", Dados.NReduzido, TiposCampos.Texto)
        ' The row is found by its old number, which lets the number itself be renamed. The log
        ' names that old number.
        xDB.Insere_Where("numero", NumeroAtual, TiposCampos.Texto, "=")
        If xDB.Atualiza() = 0 Then Return ResultadoGravacaoNumEspecial.RegistroNaoEncontrado

        GeraLog(minhaSESSAO, TiposLog.NumerosEspeciaisAlteracao, "Número " & NumeroAtual)
        Return ResultadoGravacaoNumEspecial.Ok
    End Function

    ''' <summary>
    ''' Dados is filled only when True is returned, and only the first matching row is read. On
    ''' False the caller's structure is left as it was.
    ''' </summary>
    Public Function LocalizarNumEspecial(ByVal Numero As String, ByRef Dados As stuNUMERO_ESPECIAL) As Boolean
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        xDB.PreparaSelectComando("SELECT numero, n_reduzido FROM numeros_especiais WHERE numero = @numero", 1)
        xDB.Insere_Parametro("@numero", Numero, TiposCampos.Texto)
        Using dt As DataTable = xDB.RetornaSelectComando
            If dt.Rows.Count = 0 Then Return False
            Dados.Numero = dt.Rows(0)("numero").ToString
            Dados.NReduzido = dt.Rows(0)("n_reduzido").ToString
        End Using
        Return True
    End Function

    ''' <summary>
    ''' The number must be filled and new, apart from the row being edited (NumeroAtual).
    ''' </summary>
    Private Function Checa_Dados(ByRef Dados As stuNUMERO_ESPECIAL, ByVal NumeroAtual As String, ByVal xDB As IDBConnection) As ResultadoGravacaoNumEspecial
        ' If(..., "") turns Nothing into "" before Trim, so a structure with unset fields reaches
        ' the empty check instead of throwing.
        Dados.Numero = If(Dados.Numero, "").Trim
        Dados.NReduzido = If(Dados.NReduzido, "").Trim

        If Dados.Numero = "" Then Return ResultadoGravacaoNumEspecial.NumeroVazio
        If xDB.AntiSQLIn(Dados.Numero) Then Return ResultadoGravacaoNumEspecial.NumeroCaracsInvalidos
        If xDB.AntiSQLIn(Dados.NReduzido) Then Return ResultadoGravacaoNumEspecial.NReduzidoCaracsInvalidos
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoNumEspecial.UsuarioNaoEncontrado

        If Dados.Numero <> NumeroAtual Then
            xDB.PreparaSelectComando("SELECT id FROM numeros_especiais WHERE numero = @numero", 1)
            xDB.Insere_Parametro("@numero", Dados.Numero, TiposCampos.Texto)
            Using dt As DataTable = xDB.RetornaSelectComando
                If dt.Rows.Count <> 0 Then Return ResultadoGravacaoNumEspecial.NumeroJaExistente
            End Using
        End If

        Return ResultadoGravacaoNumEspecial.Ok
    End Function

End Class
