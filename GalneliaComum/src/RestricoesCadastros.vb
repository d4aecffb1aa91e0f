' Stores and checks per-user restrictions on register screens in the restricoes_cadastros table,
' where a row (usuario_id, tela, acao) existing means that user is restricted from that action on
' that screen. Screens are stored by their TiposTelasCadastro integer value, and person-screen
' classifications are stored as their id plus ADD_CLASSIFICACAO, so both kinds share the tela
' column. Each public overload turns its argument into that integer code and calls a private
' helper, which opens a connection through modPUBLICO.Cria_Database using the session given to the
' constructor. RetornaDtTelasCadastro builds an id/caminho table of the screens that apply to the
' current system type and configuration. Its ids use the same codes, so a selected row's id can be
' passed straight to the check and insert methods.
Imports Galnelia.DBA

Public Class RestricoesCadastros

    ''' <summary>
    ''' The integer value of each member (Incluir 0, Alterar 1, Excluir 2) is what is written to and
    ''' compared against the acao column, so reordering or inserting members changes the meaning of
    ''' rows already saved.
    ''' </summary>
    Public Enum TiposAcao
        Incluir
        Alterar
        Excluir
    End Enum

    ''' <summary>
    ''' Members take the implicit values 0 to 53 in declaration order, and those values are stored
    ''' in the tela column. RetornaDtTelasCadastro repeats them as literals (for example 39 is
    ''' Estrutura and 53 is FichaAvaliacao). Inserting or reordering a member therefore breaks both
    ''' the saved rows and those literals.
    ''' </summary>
    Public Enum TiposTelasCadastro
        Empresas
        Pessoas
        Classificacoes
        Horarios
        NiveisDeAcesso
        LiberacoesExtras
        BloqueiosExtras
        Ambientes
        Servicos
        ContasCorrentes
        Bancos
        TiposDeServico
        Filtro1
        Filtro2
        Filtro3
        Filtro4
        Filtro5
        EstadosCivis
        GrausDeParentesco
        Turmas
        Feriados
        Veiculos
        Usuarios
        Equipamentos
        AgendamentoDeComunicacao
        FuncoesDoEquipamento
        MensagensEspecificas
        EquipamentosEspeciais
        Cameras
        AgendamentoAtualizacaoAutomatica
        Processos
        AgendamentoLimpezaBancoDeDados
        AgendamentoDeImportacaoDePessoas
        NumerosEspeciais
        PerguntasAdicionais
        TiposFotosCadastro
        AgendamentoCopiaSeguranca
        AgendamentoGerarContasReceber
        FichaAnamnese
        Estrutura
        PlantasBaixas
        TabelasRefeicoesEspeciais
        TabelasRefeicoesPadrao
        MovimentacaoObjetos
        MovimentacaoNotasFiscais
        ConsumoTiposProdutos
        ConsumoProdutos
        Agenda
        TiposDocumentos
        Exercicios
        TiposOcorrencias
        Locais
        Ocorrencias
        FichaAvaliacao
    End Enum

    ''' <summary>
    ''' Offset that moves classification ids out of the 0–53 range used by screen codes.
    ''' Classification 7 is stored and listed as tela 10007. This keeps the two kinds apart only
    ''' while classification ids are not negative.
    ''' </summary>
    Public Const ADD_CLASSIFICACAO As Integer = 10000

    ''' <summary>
    ''' Session captured by the constructor. Every method reads system type, configuration,
    ''' translations and the database connection from it at call time.
    ''' </summary>
    Dim minhaSESSAO As Sessao

    Sub New(ByRef DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    ''' <summary>
    ''' Joins menu path pieces with a pipe, so {"Cadastros", "Pessoas"} becomes "Cadastros|Pessoas".
    ''' Pieces are not escaped, so a translated word or classification description that contains "|"
    ''' adds an extra level to the path.
    ''' </summary>
    Private Function RetornaCaminho(locais() As String) As String
        Return String.Join("|", locais)
    End Function

    ''' <summary>
    ''' Shared check for both public overloads, taking the already-encoded tela value. It returns
    ''' True when at least one matching row exists, so duplicate rows behave like a single one.
    ''' </summary>
    Private Function _VerificaRestricaoCadastro(UsuarioID As Integer, Tela As Integer, Acao As TiposAcao) As Boolean
        ' The condition holds only when TipoSistema matches none of the four listed types. For any
        ' other system type the method reports no restriction without touching the database.
        If (minhaSESSAO.TipoSistema <> TiposSistema.ClubeNet And minhaSESSAO.TipoSistema <> TiposSistema.AcademiaNet And minhaSESSAO.TipoSistema <> TiposSistema.SistemaPrincipal And minhaSESSAO.TipoSistema <> TiposSistema.ModuloRecepcao) Then
            Return False
        Else
            Dim DB As Galnelia.DBA.IDBConnection
            Dim DataTable As DataTable
            Dim Comando As String

            DB = modPUBLICO.Cria_Database(minhaSESSAO)

            Comando = "select usuario_id from restricoes_cadastros where usuario_id = @usuario_id and tela = @tela and acao = @acao"

            ' Values are bound as named parameters rather than concatenated into the command text.
            DB.PreparaSelectComando(Comando, 0)
            DB.Insere_Parametro("@usuario_id", UsuarioID, Galnelia.DBA.TiposCampos.Inteiro)
            DB.Insere_Parametro("@tela", Tela, Galnelia.DBA.TiposCampos.Inteiro)
            DB.Insere_Parametro("@acao", CInt(Acao), Galnelia.DBA.TiposCampos.Inteiro)

            DataTable = DB.RetornaSelectComando()

            ' Using disposes the query table on both return paths.
            Using DataTable
                If DataTable.Rows.Count > 0 Then
                    Return True
                End If

                Return False
            End Using
        End If
    End Function

    ''' <summary>
    ''' Screen overload. For example, TiposTelasCadastro.Pessoas is checked as tela 1.
    ''' </summary>
    Public Function VerificaRestricaoCadastro(UsuarioID As Integer, Tela As TiposTelasCadastro, Acao As TiposAcao) As Boolean
        Return _VerificaRestricaoCadastro(UsuarioID, CInt(Tela), Acao)
    End Function

    ''' <summary>
    ''' Classification overload. Overload resolution picks it whenever the second argument is a
    ''' plain Integer rather than a TiposTelasCadastro value, so an integer screen code passed here
    ''' would be read as classification id, e.g. 3 becomes tela 10003.
    ''' </summary>
    Public Function VerificaRestricaoCadastro(UsuarioID As Integer, ClassificacaoID As Integer, Acao As TiposAcao) As Boolean
        Return _VerificaRestricaoCadastro(UsuarioID, ClassificacaoID + ADD_CLASSIFICACAO, Acao)
    End Function

    ''' <summary>
    ''' Writes one restriction row with no check for an existing identical row. The check method
    ''' treats one or many matching rows alike.
    ''' </summary>
    Private Sub _IncluirRestricao(UsuarioID As Integer, Tela As Integer, Acao As TiposAcao)
        Dim DB As Galnelia.DBA.IDBConnection

        DB = modPUBLICO.Cria_Database(minhaSESSAO)

        DB.Inicia_Insert("restricoes_cadastros")
        DB.Insere_Campo("usuario_id", UsuarioID, Galnelia.DBA.TiposCampos.Inteiro)
        DB.Insere_Campo("tela", Tela, Galnelia.DBA.TiposCampos.Inteiro)
        DB.Insere_Campo("acao", CInt(Acao), Galnelia.DBA.TiposCampos.Inteiro)
        ' The insert built by the calls above is only executed here.
        DB.Atualiza()
    End Sub

    Public Sub IncluirRestricao(UsuarioID As Integer, Tela As TiposTelasCadastro, Acao As TiposAcao)
        _IncluirRestricao(UsuarioID, CInt(Tela), Acao)
    End Sub

    ''' <summary>
    ''' Applies the same offset as the classification check overload, so a restriction stored here
    ''' is found by it: classification 3 is stored as 10003.
    ''' </summary>
    Public Sub IncluirRestricao(UsuarioID As Integer, ClassificacaoID As Integer, Acao As TiposAcao)
        _IncluirRestricao(UsuarioID, ClassificacaoID + ADD_CLASSIFICACAO, Acao)
    End Sub

    ''' <summary>
    ''' Deletes every restriction row of the user for all actions, covering both screen codes and
    ''' offset classification codes.
    ''' </summary>
    Public Sub ExcluirRestricoes(UsuarioID As Integer)
        Dim DB As Galnelia.DBA.IDBConnection

        DB = modPUBLICO.Cria_Database(minhaSESSAO)

        DB.Inicia_Delete("restricoes_cadastros")
        DB.Insere_Where("usuario_id", UsuarioID, Galnelia.DBA.TiposCampos.Inteiro, "=")
        DB.Atualiza()
    End Sub

    ''' <summary>
    ''' Builds the list of restrictable screens for the current session as an id column (the tela
    ''' code) and a caminho column (the translated menu path joined by RetornaCaminho). Rows follow
    ''' insertion order, not id order; for example, classifications follow id 2, and 45 and 46
    ''' follow 11. The list is built for any system type, although the check method returns False
    ''' for types outside its four.
    ''' </summary>
    Public Function RetornaDtTelasCadastro() As DataTable
        Dim dtTelas As New DataTable
        Dim consultas As New Consultas(minhaSESSAO)
        ' Filter names come from configuration. An empty name leaves that filter's screen (codes
        ' 12 to 16) out of the list.
        Dim nomeFiltro1 As String = minhaSESSAO.LerConfig("Nome_Filtro1_Plural")
        Dim nomeFiltro2 As String = minhaSESSAO.LerConfig("Nome_Filtro2_Plural")
        Dim nomeFiltro3 As String = minhaSESSAO.LerConfig("Nome_Filtro3_Plural")
        Dim nomeFiltro4 As String = minhaSESSAO.LerConfig("Nome_Filtro4_Plural")
        Dim nomeFiltro5 As String = minhaSESSAO.LerConfig("Nome_Filtro5_Plural")
        Dim rows As DataRowCollection
        Dim dtClass As DataTable

        dtTelas.Columns.Add("id", GetType(Integer))
        dtTelas.Columns.Add("caminho", GetType(String))
        rows = dtTelas.Rows
        ' Codes 0, 1 and 2 are listed for every system type.
        rows.Add(0, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Empresas", False, False)}))
        rows.Add(1, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Pessoas", False, False)}))
        rows.Add(2, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Classificações", False, False)}))

        ' The inner join lists only classifications that have a telas_pessoas row, ordered by
        ' classification id.
        dtClass = consultas.RetornaTabela("select c.id, c.descricao as classificacao from classificacoes c inner join telas_pessoas tp on tp.classificacao_id = c.id order by tp.classificacao_id", 0, False)

        Using dtClass
            For Each row As DataRow In dtClass.Rows
                ' The description is used as stored, untranslated, as the last path piece.
                ' Classification 4 described as X gives id 10004 and path "Cadastros|Telas de
                ' Pessoas|X" after translation of the first two pieces.
                rows.Add(CInt(row("id")) + ADD_CLASSIFICACAO, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Telas de Pessoas", False, False), row("classificacao").ToString}))
            Next
        End Using

        ' Outside the principal system, codes 3 to 11 plus 45 and 46 are grouped under Controle de
        ' Acesso and Financeiro. In the principal system only 3 and 4 are added here, directly
        ' under Cadastros. Codes 5, 6 and 7 are added further down, and 45 and 46 only under a
        ' condition.
        If minhaSESSAO.TipoSistema <> TiposSistema.SistemaPrincipal Then
            rows.Add(3, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Controle de Acesso", False, False), minhaSESSAO.TraduzPalavra("Horários", False, False)}))
            rows.Add(4, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Controle de Acesso", False, False), minhaSESSAO.TraduzPalavra("Níveis", False, False)}))
            rows.Add(5, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Controle de Acesso", False, False), minhaSESSAO.TraduzPalavra("Liberações Extras", False, False)}))
            rows.Add(6, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Controle de Acesso", False, False), minhaSESSAO.TraduzPalavra("Bloqueios Extras", False, False)}))
            rows.Add(7, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Controle de Acesso", False, False), minhaSESSAO.TraduzPalavra("Ambientes", False, False)}))
            rows.Add(8, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Financeiro", False, False), minhaSESSAO.TraduzPalavra("Serviços", False, False)}))
            rows.Add(9, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Financeiro", False, False), minhaSESSAO.TraduzPalavra("Contas Correntes", False, False)}))
            rows.Add(10, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Financeiro", False, False), minhaSESSAO.TraduzPalavra("Bancos", False, False)}))
            rows.Add(11, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Financeiro", False, False), minhaSESSAO.TraduzPalavra("Tipos de Serviços", False, False)}))
            ' Here 45 and 46 appear under Financeiro. In the principal system they appear under
            ' Consumo instead, and only when UsaControleDeContaCorrente is true. The branches
            ' exclude each other, so neither id is listed twice.
            rows.Add(45, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Financeiro", False, False), minhaSESSAO.TraduzPalavra("Tipos de Produtos", False, False)}))
            rows.Add(46, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Financeiro", False, False), minhaSESSAO.TraduzPalavra("Produtos", False, False)}))
        Else
            rows.Add(3, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Horários", False, False)}))
            rows.Add(4, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Níveis", False, False)}))
        End If

        ' The configured filter name is shown as the last piece without translation.
        If nomeFiltro1.Length <> 0 Then
            rows.Add(12, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Filtro de Pessoas", False, False), nomeFiltro1}))
        End If

        If nomeFiltro2.Length <> 0 Then
            rows.Add(13, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Filtro de Pessoas", False, False), nomeFiltro2}))
        End If

        If nomeFiltro3.Length <> 0 Then
            rows.Add(14, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Filtro de Pessoas", False, False), nomeFiltro3}))
        End If

        If nomeFiltro4.Length <> 0 Then
            rows.Add(15, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Filtro de Pessoas", False, False), nomeFiltro4}))
        End If

        If nomeFiltro5.Length <> 0 Then
            rows.Add(16, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Filtro de Pessoas", False, False), nomeFiltro5}))
        End If

        ' Estrutura (39) is listed only in the principal system.
        If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Then
            rows.Add(39, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Estruturas", False, False)}))
        End If

        rows.Add(17, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Estados Civis", False, False)}))

        ' Code 18 is always listed for ClubeNet. For the principal system it is listed only when
        ' HabilitarDependentes is exactly "True" (Equals is case-sensitive). Other system types
        ' never get it.
        If minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Then
            rows.Add(18, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Graus de Parentescos", False, False)}))
        ElseIf minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal And minhaSESSAO.LerConfig("HabilitarDependentes").Equals("True") Then
            rows.Add(18, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Graus de Parentescos", False, False)}))
        End If

        If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Then
            ' The standard table (42) is added before the special tables (41), giving that display
            ' order.
            If minhaSESSAO.UsaControleRefeitorio() Then
                rows.Add(42, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Tabelas de Refeições", False, False), minhaSESSAO.TraduzPalavra("Tabela Padrão", False, False)}))
                rows.Add(41, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Tabelas de Refeições", False, False), minhaSESSAO.TraduzPalavra("Tabelas Especiais", False, False)}))
            End If

            If minhaSESSAO.UsaControleDeContaCorrente() Then
                rows.Add(45, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Consumo", False, False), minhaSESSAO.TraduzPalavra("Tipos de Produtos", False, False)}))
                rows.Add(46, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Consumo", False, False), minhaSESSAO.TraduzPalavra("Produtos", False, False)}))
            End If

            ' In the principal system, 5 and 6 sit directly under Cadastros instead of under
            ' Controle de Acesso.
            rows.Add(5, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Liberações Extras", False, False)}))
            rows.Add(6, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Bloqueios Extras", False, False)}))
        End If

        If minhaSESSAO.TipoSistema <> TiposSistema.SistemaPrincipal Then
            rows.Add(19, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Turmas", False, False)}))
        End If

        rows.Add(20, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Feriados", False, False)}))

        If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Then
            rows.Add(7, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Ambientes", False, False)}))
        End If

        ' Vehicles (21) depend only on this setting being exactly "True", whatever the system
        ' type.
        If minhaSESSAO.LerConfig("UsarControleVeiculos").Equals("True") Then
            rows.Add(21, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Veículos", False, False)}))
        End If

        If minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Then
            rows.Add(49, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Exercícios", False, False)}))
        End If

        If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Then
            rows.Add(50, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Ocorrências", False, False), minhaSESSAO.TraduzPalavra("Tipos de Ocorrências", False, False)}))
            rows.Add(51, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Cadastros", False, False), minhaSESSAO.TraduzPalavra("Ocorrências", False, False), minhaSESSAO.TraduzPalavra("Locais", False, False)}))
        End If

        ' Code 37 is listed under Movimentações for every type except the principal system.
        If minhaSESSAO.TipoSistema <> TiposSistema.SistemaPrincipal Then
            rows.Add(37, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Movimentações", False, False), minhaSESSAO.TraduzPalavra("Gerar Contas a Receber (Agendamento)", False, False)}))
        End If

        If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Then
            rows.Add(52, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Movimentações", False, False), minhaSESSAO.TraduzPalavra("Ocorrências", False, False)}))
        End If

        ' Agenda (47) is listed for AcademiaNet and ClubeNet, so ModuloRecepcao does not get it.
        If minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Or minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Then
            rows.Add(47, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Movimentações", False, False), minhaSESSAO.TraduzPalavra("Agenda", False, False)}))
        End If

        ' Codes 22 to 36 are listed for every system type. Code 36 is added before 31 so the
        ' backup entry shows ahead of the cleanup entry.
        rows.Add(22, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Usuários", False, False), minhaSESSAO.TraduzPalavra("Cadastro", False, False)}))
        rows.Add(23, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Equipamentos", False, False), minhaSESSAO.TraduzPalavra("Controladores de Acesso", False, False), minhaSESSAO.TraduzPalavra("Cadastro", False, False)}))
        rows.Add(24, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Equipamentos", False, False), minhaSESSAO.TraduzPalavra("Controladores de Acesso", False, False), minhaSESSAO.TraduzPalavra("Agendamento de Comunicação", False, False)}))
        rows.Add(25, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Equipamentos", False, False), minhaSESSAO.TraduzPalavra("Controladores de Acesso", False, False), minhaSESSAO.TraduzPalavra("Funções", False, False)}))
        rows.Add(26, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Equipamentos", False, False), minhaSESSAO.TraduzPalavra("Controladores de Acesso", False, False), minhaSESSAO.TraduzPalavra("Mensagens Específicas", False, False)}))
        rows.Add(27, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Equipamentos", False, False), minhaSESSAO.TraduzPalavra("Equipamentos Especiais", False, False)}))
        rows.Add(28, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Equipamentos", False, False), minhaSESSAO.TraduzPalavra("Câmeras", False, False)}))
        rows.Add(29, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Serviços Online", False, False), minhaSESSAO.TraduzPalavra("Atualizações Automáticas (Agendamento)", False, False)}))
        rows.Add(30, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Processos", False, False)}))
        rows.Add(36, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Banco de Dados", False, False), minhaSESSAO.TraduzPalavra("Cópia de Segurança (Agendamento)", False, False)}))
        rows.Add(31, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Banco de Dados", False, False), minhaSESSAO.TraduzPalavra("Opções de Limpeza (Agendamento)", False, False)}))
        rows.Add(32, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Importação de Pessoas (Agendamento)", False, False)}))
        rows.Add(33, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Números Especiais", False, False)}))
        rows.Add(34, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Perguntas Adicionais", False, False)}))
        rows.Add(35, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Tipos de Fotos de Cadastro", False, False)}))

        ' Anamnesis (38) and evaluation (53) forms are listed only for AcademiaNet.
        If minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Then
            rows.Add(38, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Fichas de Anamnese", False, False)}))
            rows.Add(53, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Manutenção", False, False), minhaSESSAO.TraduzPalavra("Fichas de Avaliação", False, False)}))
        End If

        ' In the principal system, 40 goes under Relatórios and 43 and 44 under Recepção, outside
        ' the Cadastros and Manutenção groups.
        If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Then
            rows.Add(40, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Relatórios", False, False), minhaSESSAO.TraduzPalavra("Plantas Baixas", False, False)}))
            rows.Add(43, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Recepção", False, False), minhaSESSAO.TraduzPalavra("Movimentação de Objetos", False, False)}))
            rows.Add(44, RetornaCaminho(New String() {minhaSESSAO.TraduzPalavra("Recepção", False, False), minhaSESSAO.TraduzPalavra("Movimentação de Notas Fiscais", False, False)}))
        End If

        ' Unlike the query tables above, this table is returned without being disposed.
        Return dtTelas
    End Function

End Class
