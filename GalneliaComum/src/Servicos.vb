' Manages rows of the servicos table: it validates, inserts, updates and deletes them, and reads
' them back into stuSERVICO values. Each public operation opens its own connection through
' Cria_Database, using the session given to the constructor. Writes first run ChecaDados, then
' check for a duplicate description, then build the insert or update one field at a time. Reads go
' through LoadData, which turns NULL columns back into zero or False. The eight day-skipping flags
' are stored in one text column, packed by RetornaStringConfigIgnorarDias and unpacked by
' CarregaConfigIgnorarDias.
Option Strict On
Option Explicit On
Option Infer On

Imports Galnelia.DBA

Public Class Servicos

#Region "Classe Servicos"

    ''' <summary>
    ''' The session supplies the current user's ID for audit columns, logs and permission checks,
    ''' and every method passes it to Cria_Database to get a connection.
    ''' </summary>
    Sub New(DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

#End Region

#Region "Declarações"

    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' Stored as a byte in the geracao column. Only Periodica makes ChecaDados require a due day
    ''' and an interval.
    ''' </summary>
    Public Enum TipoGeracao As Byte
        Periodica = 0
        Manual = 1
        AoIncluirNaPessoa = 2
    End Enum

#Region "Estruturas"

    ''' <summary>
    ''' Plain value carrier between callers and the servicos table. Zero in InstrutorID,
    ''' DiaVencimento or Intervalo is written as NULL, and NULL is read back as zero.
    ''' </summary>
    Public Structure stuSERVICO
        Public ID As Integer
        Public Descricao As String
        Public TipoServicoID As Integer
        Public Valor As Double
        Public Desconto As Double
        Public InstrutorID As Integer
        Public Geracao As TipoGeracao
        ''' <summary>
        ''' Must be 1 to 31 when Geracao is Periodica; any other mode accepts 0, which is stored as
        ''' NULL.
        ''' </summary>
        Public DiaVencimento As Byte
        Public Intervalo As Byte
        ''' <summary>
        ''' The eight Ignorar day flags (Seg through Fer) share the single ignorar_dias column, in
        ''' this field order.
        ''' </summary>
        Public IgnorarSeg As Boolean
        Public IgnorarTer As Boolean
        Public IgnorarQua As Boolean
        Public IgnorarQui As Boolean
        Public IgnorarSex As Boolean
        Public IgnorarSab As Boolean
        Public IgnorarDom As Boolean
        Public IgnorarFer As Boolean
        Public IgnorarAntes As Boolean
        Public BloquearAcesso As Boolean
        Public BloquearTolerancia As Byte
        Public ControleReg As ControleDeRegistro
    End Structure

#End Region

#Region "Enumeradores"

    ''' <summary>
    ''' ChecaDados tests these conditions in a fixed order, so only the first failing rule is
    ''' reported.
    ''' </summary>
    Enum ResultadoGravacaoServico
        OK

        ''' <summary>
        ''' Descrição deve ser preenchida
        ''' </summary>
        DescricaoVazia

        ''' <summary>
        ''' Já existe outro Serviço com o mesmo nome
        ''' </summary>
        DescricaoJaExiste

        ''' <summary>
        ''' A descricao possui caractere(s) inválido(s) para o Banco de Dados
        ''' </summary>
        DescricaoCaracteresInvalidos

        ''' <summary>
        ''' Tipo de Serviço não informado
        ''' </summary>
        TipoServicoIDVazio

        ''' <summary>
        ''' Valor não deve ser negativo
        ''' </summary>
        ValorDeveSerPositivo

        ''' <summary>
        ''' Desconto não deve ser negativo
        ''' </summary>
        DescontoDeveSerPositivo

        ''' <summary>
        ''' Dia de Vencimento deve estar entre 1 e 31
        ''' </summary>
        DiaVenctoInvalido

        ''' <summary>
        ''' Intervalo deve ser maior ou igual a 1
        ''' </summary>
        IntervaloInvalido
        ''' <summary>
        ''' Also returned by IncluirServico when the insert affects no row.
        ''' </summary>
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' ExcluirServico reports only the first dependent table it finds, checking pessoas_servicos,
    ''' then contas_receber, then turmas.
    ''' </summary>
    Enum ResultadoExclusaoServico
        OK
        RegistrosEmContasReceber
        RegistrosEmPessoas
        RegistrosEmTurmas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

#End Region

#End Region

    ''' <summary>
    ''' Order matters: the restriction check, then validation, then the duplicate-description check,
    ''' and only then the insert. The creation audit fields come from the session user and the
    ''' current time.
    ''' </summary>
    Function IncluirServico(Dados As stuSERVICO) As ResultadoGravacaoServico
        Dim RC As New RestricoesCadastros(minhaSESSAO)
        If RC.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Servicos, RestricoesCadastros.TiposAcao.Incluir) Then
            Return ResultadoGravacaoServico.OK
        End If

        Dim xDB As IDBConnection

        Dim Result As ResultadoGravacaoServico

        xDB = Cria_Database(minhaSESSAO)

        ' Dados is passed ByRef, so the trimmed and possibly truncated description is the one used
        ' by the duplicate check, the insert and RetornaID.
        Result = ChecaDados(Dados, xDB)

        If Result <> ResultadoGravacaoServico.OK Then
            Return Result
        End If

        If xDB.TemRegistros("select id from servicos where descricao = '" & Dados.Descricao & "'", 0) Then
            Result = ResultadoGravacaoServico.DescricaoJaExiste
        Else

            xDB.Inicia_Insert("servicos")

            xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)
            xDB.Insere_Campo("tipo_servico_id", Dados.TipoServicoID, TiposCampos.Inteiro)
            xDB.Insere_Campo("valor", Dados.Valor, TiposCampos.Cifrao)
            xDB.Insere_Campo("desconto", Dados.Desconto, TiposCampos.Cifrao)
            ' A zero instrutor ID is written as NULL, and LoadData maps that NULL back to 0.
            If Dados.InstrutorID > 0 Then
                xDB.Insere_Campo("instrutor_id", Dados.InstrutorID, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("instrutor_id", DBNull.Value, TiposCampos.Inteiro)
            End If
            xDB.Insere_Campo("geracao", CByte(Dados.Geracao), TiposCampos.Inteiro)
            If Dados.DiaVencimento > 0 Then
                xDB.Insere_Campo("dia_vencimento", Dados.DiaVencimento, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("dia_vencimento", DBNull.Value, TiposCampos.Inteiro)
            End If
            If Dados.Intervalo > 0 Then
                xDB.Insere_Campo("intervalo", Dados.Intervalo, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("intervalo", DBNull.Value, TiposCampos.Inteiro)
            End If
            ' Yields an empty string when all eight day flags are equal; otherwise it yields eight
            ' "0"/"1" characters.
            xDB.Insere_Campo("ignorar_dias", RetornaStringConfigIgnorarDias(Dados), TiposCampos.Texto)
            xDB.Insere_Campo("ignorar_antes", Dados.IgnorarAntes, TiposCampos.Logico)
            xDB.Insere_Campo("bloquear_acesso", Dados.BloquearAcesso, TiposCampos.Logico)
            xDB.Insere_Campo("bloquear_tolerancia", Dados.BloquearTolerancia, TiposCampos.Inteiro)

            xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            xDB.Insere_Campo("criacao_data", Date.Now, TiposCampos.Data)

            If xDB.Atualiza() > 0 Then
                ' The new row's ID is found by a second lookup on the description, which depends
                ' on the uniqueness enforced just above.
                GeraLog(minhaSESSAO, TiposLog.ServicosInclusao, "ID " & RetornaID(Dados.Descricao).ToString)
                Result = ResultadoGravacaoServico.OK
            Else
                Result = ResultadoGravacaoServico.RegistroNaoEncontrado
            End If

        End If

        Return Result

    End Function

    ''' <summary>
    ''' Mirrors IncluirServico but fills the alteracao audit columns instead of criacao, and limits
    ''' the update to row xID.
    ''' </summary>
    Function AlterarServico(xID As Integer, Dados As stuSERVICO) As ResultadoGravacaoServico
        Dim RC As New RestricoesCadastros(minhaSESSAO)
        If RC.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Servicos, RestricoesCadastros.TiposAcao.Alterar) Then
            Return ResultadoGravacaoServico.OK
        End If

        Dim xDB As IDBConnection
        Dim Result As ResultadoGravacaoServico

        xDB = Cria_Database(minhaSESSAO)

        Result = ChecaDados(Dados, xDB)

        If Result <> ResultadoGravacaoServico.OK Then
            Return Result
        End If

        ' The row being edited is excluded, so keeping the same description is not counted as a
        ' duplicate.
        If xDB.TemRegistros("select id from servicos where descricao = '" & Dados.Descricao & "' and id <> " & xID.ToString, 0) Then
            Result = ResultadoGravacaoServico.DescricaoJaExiste
        Else

            xDB.Inicia_Update("servicos")

            xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)
            xDB.Insere_Campo("tipo_servico_id", Dados.TipoServicoID, TiposCampos.Inteiro)
            xDB.Insere_Campo("valor", Dados.Valor, TiposCampos.Cifrao)
            xDB.Insere_Campo("desconto", Dados.Desconto, TiposCampos.Cifrao)
            If Dados.InstrutorID > 0 Then
                xDB.Insere_Campo("instrutor_id", Dados.InstrutorID, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("instrutor_id", DBNull.Value, TiposCampos.Inteiro)
            End If
            xDB.Insere_Campo("geracao", CByte(Dados.Geracao), TiposCampos.Inteiro)
            If Dados.DiaVencimento > 0 Then
                xDB.Insere_Campo("dia_vencimento", Dados.DiaVencimento, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("dia_vencimento", DBNull.Value, TiposCampos.Inteiro)
            End If
            If Dados.Intervalo > 0 Then
                xDB.Insere_Campo("intervalo", Dados.Intervalo, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("intervalo", DBNull.Value, TiposCampos.Inteiro)
            End If
            xDB.Insere_Campo("ignorar_dias", RetornaStringConfigIgnorarDias(Dados), TiposCampos.Texto)
            xDB.Insere_Campo("ignorar_antes", Dados.IgnorarAntes, TiposCampos.Logico)
            xDB.Insere_Campo("bloquear_acesso", Dados.BloquearAcesso, TiposCampos.Logico)
            xDB.Insere_Campo("bloquear_tolerancia", Dados.BloquearTolerancia, TiposCampos.Inteiro)

            xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            xDB.Insere_Campo("alteracao_data", Date.Now, TiposCampos.Data)

            ' Without this filter the update would apply to every row in servicos; zero affected
            ' rows means xID does not exist.
            xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

            If xDB.Atualiza() > 0 Then
                GeraLog(minhaSESSAO, TiposLog.ServicosAlteracao, "ID " & xID.ToString)
                Result = ResultadoGravacaoServico.OK
            Else
                Result = ResultadoGravacaoServico.RegistroNaoEncontrado
            End If

        End If

        Return Result

    End Function

    ''' <summary>
    ''' Checks for a user, then for references, before deleting. Any reference blocks the delete, so
    ''' no dependent row is removed along with the service.
    ''' </summary>
    Function ExcluirServico(xID As Integer) As ResultadoExclusaoServico

        Dim RC As New RestricoesCadastros(minhaSESSAO)
        If RC.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Servicos, RestricoesCadastros.TiposAcao.Excluir) Then
            Return ResultadoExclusaoServico.OK
        End If

        Dim xDB As IDBConnection

        xDB = Cria_Database(minhaSESSAO)

        ' Unlike the write methods, which test for a user inside ChecaDados, this check happens
        ' here, after the connection is created.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoServico.UsuarioNaoEncontrado
        End If

        ' Each dependency check returns at once, so a service referenced in several tables reports
        ' only pessoas_servicos.
        If xDB.TemRegistros("select servico_id from pessoas_servicos where servico_id = " & xID.ToString, 0) Then
            Return ResultadoExclusaoServico.RegistrosEmPessoas
        End If

        'checa se existe conta(s) recebida(s)
        If xDB.TemRegistros("select id from contas_receber where servico_id = " & xID.ToString, 0) Then
            Return ResultadoExclusaoServico.RegistrosEmContasReceber
        End If

        If xDB.TemRegistros("select id from turmas where servico_id = " & xID.ToString, 0) Then
            Return ResultadoExclusaoServico.RegistrosEmTurmas
        End If

        xDB.Inicia_Delete("servicos")
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

        If xDB.Atualiza > 0 Then
            GeraLog(minhaSESSAO, TiposLog.ServicosExclusao, "ID " & xID.ToString)
            Return ResultadoExclusaoServico.OK
        Else
            Return ResultadoExclusaoServico.RegistroNaoEncontrado
        End If

    End Function

    ''' <summary>
    ''' Fills Dados only when a row is found; on False, Dados keeps whatever the caller passed in.
    ''' The Finally block disposes the table on both return paths.
    ''' </summary>
    Function LocalizarServico(xID As Integer, ByRef Dados As stuSERVICO) As Boolean
        Dim xDB As IDBConnection
        Dim DTB As DataTable

        xDB = Cria_Database(minhaSESSAO)

        DTB = xDB.RetornaTabela("select * from servicos where id = " & xID.ToString, 0)

        Try

            If DTB.Rows.Count = 0 Then
                Return False
            Else
                LoadData(DTB.Rows(0), Dados)
                Return True
            End If

        Finally

            If DTB IsNot Nothing Then
                DTB.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Finds the service by exact description. A name that AntiSQLIn rejects returns False without
    ''' running a query.
    ''' </summary>
    Function LocalizarServico(xNOME As String, ByRef Dados As stuSERVICO) As Boolean
        Dim xDB As IDBConnection
        Dim DTB As DataTable

        xDB = Cria_Database(minhaSESSAO)

        ' A Nothing name skips the character check and goes straight to the query.
        If xNOME IsNot Nothing AndAlso xDB.AntiSQLIn(xNOME) Then
            Return False
        End If

        DTB = xDB.RetornaTabela("select * from servicos where descricao = '" & xNOME & "'", 0)

        Try

            If DTB.Rows.Count = 0 Then
                Return False
            Else
                LoadData(DTB.Rows(0), Dados)
                Return True
            End If

        Finally

            If DTB IsNot Nothing Then
                DTB.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Returns 0 both when the description is rejected by AntiSQLIn and when no row matches, so
    ''' callers cannot tell these cases apart.
    ''' </summary>
    Function RetornaID(Descricao As String) As Integer
        Dim xDB As IDBConnection
        Dim DTB As DataTable

        xDB = Cria_Database(minhaSESSAO)

        If xDB.AntiSQLIn(Descricao) Then
            Return 0
        End If

        DTB = xDB.RetornaTabela("select id from servicos where descricao = '" & Descricao & "'", 0)

        Try

            If DTB.Rows.Count > 0 Then
                Return CInt(DTB.Rows(0)("id"))
            Else
                Return 0
            End If

        Finally

            If DTB IsNot Nothing Then
                DTB.Dispose()
            End If

        End Try
    End Function


    ''' <summary>
    ''' Example: only IgnorarSab and IgnorarDom true gives "00000110". All eight false, or all eight
    ''' true, gives an empty string.
    ''' </summary>
    Private Function RetornaStringConfigIgnorarDias(Data As stuSERVICO) As String
        Dim Sb As New System.Text.StringBuilder

        Dim DiaDiferente As Boolean = False

        ' The ElseIf chain stops at the first flag that differs from IgnorarSeg; one difference is
        ' enough to write the full pattern.
        If Data.IgnorarSeg <> Data.IgnorarTer Then
            DiaDiferente = True
        ElseIf Data.IgnorarSeg <> Data.IgnorarQua Then
            DiaDiferente = True
        ElseIf Data.IgnorarSeg <> Data.IgnorarQui Then
            DiaDiferente = True
        ElseIf Data.IgnorarSeg <> Data.IgnorarSex Then
            DiaDiferente = True
        ElseIf Data.IgnorarSeg <> Data.IgnorarSab Then
            DiaDiferente = True
        ElseIf Data.IgnorarSeg <> Data.IgnorarDom Then
            DiaDiferente = True
        ElseIf Data.IgnorarSeg <> Data.IgnorarFer Then
            DiaDiferente = True
        End If

        If DiaDiferente Then
            Sb.Append(IIf(Data.IgnorarSeg, "1", "0"))
            Sb.Append(IIf(Data.IgnorarTer, "1", "0"))
            Sb.Append(IIf(Data.IgnorarQua, "1", "0"))
            Sb.Append(IIf(Data.IgnorarQui, "1", "0"))
            Sb.Append(IIf(Data.IgnorarSex, "1", "0"))
            Sb.Append(IIf(Data.IgnorarSab, "1", "0"))
            Sb.Append(IIf(Data.IgnorarDom, "1", "0"))
            Sb.Append(IIf(Data.IgnorarFer, "1", "0"))
        End If

        Return Sb.ToString
    End Function

    ''' <summary>
    ''' Needs at least eight characters, or Substring throws. Each character goes through CBool,
    ''' which turns the text "1" into True and "0" into False.
    ''' </summary>
    Private Sub CarregaConfigIgnorarDias(ByRef Data As stuSERVICO, Config As String)
        Data.IgnorarSeg = CBool(Config.Substring(0, 1))
        Data.IgnorarTer = CBool(Config.Substring(1, 1))
        Data.IgnorarQua = CBool(Config.Substring(2, 1))
        Data.IgnorarQui = CBool(Config.Substring(3, 1))
        Data.IgnorarSex = CBool(Config.Substring(4, 1))
        Data.IgnorarSab = CBool(Config.Substring(5, 1))
        Data.IgnorarDom = CBool(Config.Substring(6, 1))
        Data.IgnorarFer = CBool(Config.Substring(7, 1))
    End Sub

    ''' <summary>
    ''' Nullable columns fall back to zero, False or Nothing. Columns converted directly, such as
    ''' id, valor, geracao, ignorar_antes and criacao_data, throw InvalidCastException if they hold
    ''' NULL.
    ''' </summary>
    Private Sub LoadData(dr As DataRow, ByRef Data As stuSERVICO)

        Data.ID = CInt(dr("id"))
        Data.Descricao = dr("descricao").ToString
        Data.TipoServicoID = CInt(dr("tipo_servico_id"))
        Data.Valor = CDbl(dr("valor"))
        If dr("desconto") IsNot DBNull.Value Then
            Data.Desconto = CDbl(dr("desconto"))
        Else
            Data.Desconto = 0
        End If
        If dr("instrutor_id") IsNot DBNull.Value Then
            Data.InstrutorID = CInt(dr("instrutor_id"))
        Else
            Data.InstrutorID = 0
        End If
        ' The stored byte is cast straight to TipoGeracao, with no check that it matches a defined
        ' member.
        Data.Geracao = CType(CByte(dr("geracao")), TipoGeracao)
        If dr("dia_vencimento") IsNot DBNull.Value Then
            Data.DiaVencimento = CByte(dr("dia_vencimento"))
        Else
            Data.DiaVencimento = 0
        End If
        If dr("intervalo") IsNot DBNull.Value Then
            Data.Intervalo = CByte(dr("intervalo"))
        Else
            Data.Intervalo = 0
        End If
        ' A NULL or empty "ignorar_dias" (RetornaStringConfigIgnorarDias writes "" when no day differs) means no day is skipped.
        If dr("ignorar_dias") IsNot DBNull.Value AndAlso dr("ignorar_dias").ToString <> "" Then
            CarregaConfigIgnorarDias(Data, (dr("ignorar_dias").ToString))
        Else
            Data.IgnorarSeg = False
            Data.IgnorarTer = False
            Data.IgnorarQua = False
            Data.IgnorarQui = False
            Data.IgnorarSex = False
            Data.IgnorarSab = False
            Data.IgnorarDom = False
            Data.IgnorarFer = False
        End If
        ' Both flags are read without a NULL check, unlike bloquear_tolerancia just below.
        Data.IgnorarAntes = CBool(dr("ignorar_antes"))
        Data.BloquearAcesso = CBool(dr("bloquear_acesso"))
        If dr("bloquear_tolerancia") IsNot DBNull.Value Then
            Data.BloquearTolerancia = CByte(dr("bloquear_tolerancia"))
        Else
            Data.BloquearTolerancia = CByte(0)
        End If

        ' Creation audit data is required; the alteracao pair is optional and stays 0 or Nothing
        ' until the row is first updated.
        Data.ControleReg.CriacaoIDUsuario = CInt(dr("criacao_usu_id"))
        Data.ControleReg.CriacaoData = CDate(dr("criacao_data"))
        If dr("alteracao_usu_id") IsNot DBNull.Value Then
            Data.ControleReg.AlteracaoIDUsuario = CInt(dr("alteracao_usu_id"))
        Else
            Data.ControleReg.AlteracaoIDUsuario = 0
        End If
        If dr("alteracao_data") IsNot DBNull.Value Then
            Data.ControleReg.AlteracaoData = CDate(dr("alteracao_data"))
        Else
            Data.ControleReg.AlteracaoData = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Normalises and validates in place. The description is trimmed before the emptiness test, so
    ''' a description of only spaces is reported as DescricaoVazia.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuSERVICO, xDB As IDBConnection) As ResultadoGravacaoServico
        Dim DadosUSUARIO As Usuarios.stuUSUARIOS

        If Not String.IsNullOrEmpty(Dados.Descricao) Then
            Dados.Descricao = Dados.Descricao.Trim()
        End If

        If String.IsNullOrEmpty(Dados.Descricao) Then
            Return ResultadoGravacaoServico.DescricaoVazia
        End If

        ' AntiSQLIn returning True means the text was rejected, and validation stops here.
        If xDB.AntiSQLIn(Dados.Descricao) Then Return ResultadoGravacaoServico.DescricaoCaracteresInvalidos

        If Dados.TipoServicoID = 0 Then
            Return ResultadoGravacaoServico.TipoServicoIDVazio
        End If

        If Dados.Valor < 0 Then
            Return ResultadoGravacaoServico.ValorDeveSerPositivo
        End If

        If Dados.Desconto < 0 Then
            Return ResultadoGravacaoServico.DescontoDeveSerPositivo
        End If

        ' For Manual and AoIncluirNaPessoa, a due day or interval of 0 is accepted and later
        ' stored as NULL.
        If Dados.Geracao = TipoGeracao.Periodica Then
            If Dados.DiaVencimento < 1 Or Dados.DiaVencimento > 31 Then
                Return ResultadoGravacaoServico.DiaVenctoInvalido
            End If
            If Dados.Intervalo < 1 Then
                Return ResultadoGravacaoServico.IntervaloInvalido
            End If
        End If

        ' The user check comes after the field checks, so invalid data is reported before a
        ' missing user.
        DadosUSUARIO = minhaSESSAO.DadosUsuario

        If DadosUSUARIO.ID = 0 Then
            Return ResultadoGravacaoServico.UsuarioNaoEncontrado
        End If

        ' Truncation happens after the character check. Example: a 130-character description keeps
        ' its first 100 characters, and those are saved and used in the duplicate check.
        If Dados.Descricao.Length > 100 Then
            Dados.Descricao = Dados.Descricao.Substring(0, 100)
        End If

        Return ResultadoGravacaoServico.OK

    End Function

End Class
