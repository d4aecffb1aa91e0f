Imports Galnelia.Comum
Imports Galnelia.DBA
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Copies data from an external database into the current session's database and reports its
''' progress through the Progresso event. The caller sets the connection properties (BancoExterno,
''' Servidor, NomeBanco, Usuario, Senha) and, if needed, a starting step and row, then calls one of
''' the Importar functions. Each of those functions builds its external connection from
''' RetornaConectionString and returns "" on success, or a translated message otherwise.
''' ImportarPontoGalnelia4 maps three legacy tables field by field. The other importers pass a
''' step-by-step table list to ImportaTabelas, which copies the shared columns row by row.
''' CancelarProcesso raises a flag that every row loop checks, and each import clears that flag when
''' it starts.
''' </summary>
Public Class ImportarBancos
    ''' <summary>
    ''' Session given to the constructor. It supplies word translation, error logging, the local
    ''' connection, the local database type and config storage.
    ''' </summary>
    Dim minhaSESSAO As Sessao
    Dim mBancoExterno As TiposBancoDeDados
    Dim mUsuario As String
    Dim mSenha As String
    Dim mNomeBanco As String
    Dim mServidor As String
    ''' <summary>
    ''' Set by CancelarProcesso and checked once per row. Each import clears it at the start, so a
    ''' cancel from an earlier run does not stop a new one.
    ''' </summary>
    Dim mCancelar As Boolean
    Dim mCaminhoFotos As String
    Dim mImportarAcessos As Boolean
    ''' <summary>
    ''' Index of the first PassosImportacaoAcessos1x step to run. Both 1x importers start from it.
    ''' </summary>
    Dim mPassoImportacaoAcesso As PassosImportacaoAcessos1x
    ''' <summary>
    ''' Index of the first PassosImportacaoDotNet step to run. Only ImportarAcademiaNet reads it.
    ''' </summary>
    Dim mPassoImportacaoDotNet As PassosImportacaoDotNet
    ''' <summary>
    ''' Number of leading rows skipped in every table of the starting step, counted from 1.
    ''' </summary>
    Dim mLinhaImportacao As Integer
    ''' <summary>
    ''' Text that DecryptData hashes into its Triple DES key. Changing it makes data encrypted with
    ''' the old key unreadable.
    ''' </summary>
    Const minhaChave As String = "SecAcesso"

    ''' <summary>
    ''' Each value is the index of the matching entry in TabelasAcessos1x, so the order here is the
    ''' import order. Reordering or adding values needs the same change in that array.
    ''' </summary>
    Enum PassosImportacaoAcessos1x
        Usuarios = 0
        Ambientes
        Equipamentos
        Consistencias
        Empresas
        Classificacoes
        Horarios
        Niveis
        EstadosCivis
        Pessoas
        Estruturas
        Digitais
        Acessos
        Servicos
        PessoasServicos
        ContasReceber
        Credores
        ContasPagar
        Feriados
        Avisos
    End Enum

    ''' <summary>
    ''' Each value is the index of the matching entry in TabelasDotNet. Both have 58 entries, and
    ''' Acessos (32) lines up with eventos_acessos. Reordering or adding values needs the same
    ''' change in that array.
    ''' </summary>
    Enum PassosImportacaoDotNet
        Ambientes = 0
        ModelosEquipamentos
        Equipamentos
        Empresas
        Feriados
        Classificacoes
        Bancos
        ContasCorrentes
        Cheques
        Usuarios
        PlantasBaixas
        NumerosEspeciais
        LayoutAcessoPessoal
        Processos
        EventosRegistros
        AgendamentoComunicacao
        Cameras
        EventosImagens
        Horarios
        NiveisAcesso
        EstadosCivis
        FiltrosPessoas
        TiposFotos
        Pessoas
        ArquivosFotos
        Digitais
        Veiculos
        PerguntasAdicionais
        LiberacoesExtras
        BloqueiosExtras
        HistoricoNumeros
        FuncoesEquipamentos
        Acessos

        Anamnese
        QuestoesAnamnese
        AlternativasAnamnese
        RespostasAnamnese

        TiposServicos
        Servicos
        PessoasServicos

        Boletos
        LayoutsBoletos
        HistoricoBoletos
        FichaInscricao
        TiposProdutos
        Produtos

        Estoque

        ContasReceber
        ContasPagar

        Turmas
        TurmasPessoas

        Agenda

        AgendamentoDeTarefas

        Exercicios
        FichasTreino

        Avaliacao
        AvaliacaoQuestoes
        AvaliacaoRespostas
    End Enum

    ''' <summary>
    ''' Passo is the 1-based position of the current row, and Total is the row count of the table
    ''' being read.
    ''' </summary>
    Event Progresso(ByVal Mensagem As String, ByVal Passo As Integer, ByVal Total As Integer)

    ''' <summary>
    ''' Starting step for ImportarAcessoEmpresa1x and ImportarAcessoAcademia1x. Steps before it are
    ''' not run.
    ''' </summary>
    Public Property PassoInicialImportacaoAcessos1x() As PassosImportacaoAcessos1x
        Get
            Return mPassoImportacaoAcesso
        End Get
        Set(ByVal value As PassosImportacaoAcessos1x)
            mPassoImportacaoAcesso = value
        End Set
    End Property

    ''' <summary>
    ''' Starting step for ImportarAcademiaNet. ImportarAcessoNet ignores it and always starts at
    ''' step 0.
    ''' </summary>
    Public Property PassoInicialImportacaoDotNet() As PassosImportacaoDotNet
        Get
            Return mPassoImportacaoDotNet
        End Get
        Set(ByVal value As PassosImportacaoDotNet)
            mPassoImportacaoDotNet = value
        End Set
    End Property

    ''' <summary>
    ''' Rows skipped in each table of the starting step, used to resume a stopped import. For
    ''' example, 150 skips rows 1 to 150.
    ''' </summary>
    Public Property LinhaImportacao() As Integer
        Get
            Return mLinhaImportacao
        End Get
        Set(value As Integer)
            mLinhaImportacao = value
        End Set
    End Property

    ''' <summary>
    ''' Goes into the connection string as the data source. For the ADONet type this is the database
    ''' file path.
    ''' </summary>
    Public Property Servidor() As String
        Get
            Return mServidor
        End Get
        Set(ByVal value As String)
            mServidor = value
        End Set
    End Property

    ''' <summary>
    ''' Kept with a trailing backslash, so "C:\Fotos" is stored as "C:\Fotos\". Null or empty is
    ''' stored unchanged.
    ''' </summary>
    Public Property CaminhoFotos() As String
        Get
            Return mCaminhoFotos
        End Get
        Set(ByVal value As String)
            mCaminhoFotos = value

            If Not String.IsNullOrEmpty(mCaminhoFotos) AndAlso Not mCaminhoFotos.EndsWith("\") Then
                mCaminhoFotos &= "\"
            End If
        End Set
    End Property

    Public Property BancoExterno() As TiposBancoDeDados
        Get
            Return mBancoExterno
        End Get
        Set(ByVal value As TiposBancoDeDados)
            mBancoExterno = value
        End Set
    End Property

    Public Property Usuario() As String
        Get
            Return mUsuario
        End Get
        Set(ByVal value As String)
            mUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Written as plain text into the SQL Server, Oracle and Firebird connection strings.
    ''' </summary>
    Public Property Senha() As String
        Get
            Return mSenha
        End Get
        Set(ByVal value As String)
            mSenha = value
        End Set
    End Property

    ''' <summary>
    ''' Used as the SQL Server catalog, as the Firebird database and as the SQL Server CE data
    ''' source.
    ''' </summary>
    Public Property NomeBanco() As String
        Get
            Return mNomeBanco
        End Get
        Set(ByVal value As String)
            mNomeBanco = value
        End Set
    End Property

    ''' <summary>
    ''' When False, ImportaTabelas skips the step passed to it as PassoAcessos.
    ''' </summary>
    Public Property ImportarAcessos() As Boolean
        Get
            Return mImportarAcessos
        End Get
        Set(value As Boolean)
            mImportarAcessos = value
        End Set
    End Property

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Imports legacy companies, then departments as classifications, then employees as people. The
    ''' order matters because each person's company and classification are found by the names
    ''' imported in the first two steps. Records already here are matched and updated, and the
    ''' others are inserted. On a failed connection, an error in a step or a cancel, the later steps
    ''' do not run and a translated message is returned.
    ''' </summary>
    Public Function ImportarPontoGalnelia4() As String
        Dim xDATA_EXTERNO As DataTable
        Dim xDATA_EXTERNO2 As DataTable
        Dim i As Integer
        Dim xRetorno As String = ""
        Dim xEMPRESAS As New Empresas(minhaSESSAO, False, False)
        Dim xCLASSIFICACOES As New Classificacoes(minhaSESSAO)
        Dim xPESSOAS As New Pessoas(minhaSESSAO)
        Dim xEMPRESA As Empresas.stuEMPRESA
        Dim xCLASSIFICACAO As Classificacoes.stuCLASSIF
        Dim xPESSOA As Pessoas.stuPESSOA

        mCancelar = False

        'Cria a string de conexão
        Dim xDB_EXTERNO As IDBConnection
        ' Oracle and SQL Server get their own classes. Every other type, Firebird and SQL Server
        ' CE included, goes through the Access class.
        Select Case mBancoExterno
            Case TiposBancoDeDados.OracleMS
                xDB_EXTERNO = New clsMS_ORACLE(RetornaConectionString)
            Case TiposBancoDeDados.NativeOracle10
                xDB_EXTERNO = New clsORACLE(RetornaConectionString)
            Case TiposBancoDeDados.SQLSERVER
                xDB_EXTERNO = New clsSQLSERVER(RetornaConectionString)
            Case Else
                xDB_EXTERNO = New clsACCESS(RetornaConectionString)
        End Select

        'Teste de conexão
        Try
            ' The rows are discarded. The query only proves that the connection opens and the
            ' legacy schema is present.
            xDATA_EXTERNO = xDB_EXTERNO.RetornaTabela("select id from ultimo_acesso", 0)
        Catch ex As Exception
            xRetorno = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o banco de dados", False, False)
            GravaErro(minhaSESSAO, ex)
            GoTo Fim
        End Try
        xDATA_EXTERNO.Dispose()

        ' The source company with id 1 is left out, and employees of that company are excluded
        ' below as well.
        i = 0
        Try
            'Empresas
            xDATA_EXTERNO = xDB_EXTERNO.RetornaTabela("select * from empresas where id <> 1", 0)
            For Each xROW As DataRow In xDATA_EXTERNO.Rows
                ' Raised before the cancel check, so the row that sees the cancel is still
                ' reported.
                RaiseEvent Progresso(minhaSESSAO.TraduzPalavra("Importando", False, False) & " " & minhaSESSAO.TraduzPalavra("empresas", False, False).ToLower(), i + 1, xDATA_EXTERNO.Rows.Count)
                If mCancelar Then
                    GoTo Fim
                End If

                xEMPRESA = New Empresas.stuEMPRESA
                ' A NULL name makes CStr throw. The Catch then stops the import and reports i, the
                ' number of rows already done, so a failure on the third row reports Linha 2.
                xEMPRESA.Nome = CStr(xROW("nome"))

                If Not IsDBNull(xROW("cnpj")) Then
                    xEMPRESA.CNPJ = CStr(xROW("cnpj"))
                End If

                If Not IsDBNull(xROW("inscricao")) Then
                    xEMPRESA.Inscricao = CStr(xROW("inscricao"))
                End If

                If Not IsDBNull(xROW("endereco")) Then
                    xEMPRESA.Endereco = CStr(xROW("endereco"))
                End If

                If Not IsDBNull(xROW("fax")) Then
                    xEMPRESA.Fax = CStr(xROW("fax"))
                End If

                If Not IsDBNull(xROW("bairro")) Then
                    xEMPRESA.Bairro = CStr(xROW("bairro"))
                End If

                If Not IsDBNull(xROW("cep")) Then
                    xEMPRESA.CEP = CStr(xROW("cep"))
                End If

                If Not IsDBNull(xROW("cidade")) Then
                    xEMPRESA.Cidade = CStr(xROW("cidade"))
                End If

                If Not IsDBNull(xROW("obs")) Then
                    xEMPRESA.Obs = CStr(xROW("obs"))
                End If

                If Not IsDBNull(xROW("cartao_responsavel")) Then
                    xEMPRESA.Responsavel = CStr(xROW("cartao_responsavel"))
                End If

                If Not IsDBNull(xROW("telefone")) Then
                    xEMPRESA.Telefone = CStr(xROW("telefone"))
                End If

                If Not IsDBNull(xROW("estado")) Then
                    xEMPRESA.UF = CStr(xROW("estado"))
                End If

                ' Companies are matched by name, and 0 means no local company has it. Two source
                ' companies with the same name end up in a single local record.
                xEMPRESA.ID = xEMPRESAS.RetornaID(xEMPRESA.Nome)

                If xEMPRESA.ID = 0 Then
                    xEMPRESAS.IncluirEmpresa(xEMPRESA)
                Else
                    xEMPRESAS.AlterarEmpresa(xEMPRESA.ID, xEMPRESA)
                End If

                i += 1
            Next
            xDATA_EXTERNO.Dispose() : xDATA_EXTERNO = Nothing
        Catch ex As Exception
            ' A failure here skips the department and employee steps.
            xRetorno = minhaSESSAO.TraduzPalavra("Houve um erro ao abrir tabela de", False, False) & " " & minhaSESSAO.TraduzPalavra("empresas", False, False).ToLower() & " (" & minhaSESSAO.TraduzPalavra("Linha", False, False) & " " & i.ToString & ")"
            GravaErro(minhaSESSAO, ex)
            GoTo Fim
        End Try

        'Departamentos
        i = 0
        Try
            xDATA_EXTERNO = xDB_EXTERNO.RetornaTabela("select * from departamentos", 0)
            For Each xROW As DataRow In xDATA_EXTERNO.Rows
                RaiseEvent Progresso(minhaSESSAO.TraduzPalavra("Importando", False, False) & " " & minhaSESSAO.TraduzPalavra("departamentos", False, False).ToLower() & " " & minhaSESSAO.TraduzPalavra("como", False, False).ToLower() & " '" & minhaSESSAO.TraduzPalavra("classificações", False, False).ToLower() & "'", i + 1, xDATA_EXTERNO.Rows.Count)
                If mCancelar Then
                    GoTo Fim
                End If

                xCLASSIFICACAO = New Classificacoes.stuCLASSIF
                xCLASSIFICACAO.Descricao = CStr(xROW("descricao"))

                ' Classifications are matched by description, so departments with the same
                ' description merge.
                xCLASSIFICACAO.ID = xCLASSIFICACOES.RetornaID(xCLASSIFICACAO.Descricao)

                If xCLASSIFICACAO.ID = 0 Then
                    xCLASSIFICACOES.IncluirClassificacao(xCLASSIFICACAO)
                Else
                    xCLASSIFICACOES.AlterarClassificacao(xCLASSIFICACAO.ID, xCLASSIFICACAO)
                End If

                i += 1
            Next
            xDATA_EXTERNO.Dispose() : xDATA_EXTERNO = Nothing
        Catch ex As Exception
            xRetorno = minhaSESSAO.TraduzPalavra("Houve um erro ao abrir tabela de", False, False) & " " & minhaSESSAO.TraduzPalavra("departamentos", False, False).ToLower() & " (" & minhaSESSAO.TraduzPalavra("Linha", False, False) & " " & i.ToString & ")"
            GravaErro(minhaSESSAO, ex)
            GoTo Fim
        End Try

        'Funcionários
        i = 0
        Try
            ' BooleanSQL writes False in the source's SQL dialect, so only visible employees are
            ' read.
            xDATA_EXTERNO = xDB_EXTERNO.RetornaTabela("select * from funcionarios where empresa_id <> 1 and invisivel = " & xDB_EXTERNO.BooleanSQL(False), 0)
            For Each xROW As DataRow In xDATA_EXTERNO.Rows
                RaiseEvent Progresso(minhaSESSAO.TraduzPalavra("Importando", False, False) & " " & minhaSESSAO.TraduzPalavra("pessoas", False, False).ToLower(), i + 1, xDATA_EXTERNO.Rows.Count)
                If mCancelar Then
                    GoTo Fim
                End If

                xPESSOA = New Pessoas.stuPESSOA
                ' The identifiers start as "" so that NULL columns leave them empty, and the key
                ' choice further down skips them.
                xPESSOA.EstadoCivilID = Integer.MinValue
                xPESSOA.NIdentificador = ""
                xPESSOA.RG = ""
                xPESSOA.NFolha = ""
                xPESSOA.NProvisorio = ""

                If Not IsDBNull(xROW("n_identificador")) Then
                    xPESSOA.NIdentificador = CStr(xROW("n_identificador"))
                End If

                If Not IsDBNull(xROW("nome")) Then
                    xPESSOA.Nome = CStr(xROW("nome"))
                End If

                If Not IsDBNull(xROW("rg")) Then
                    xPESSOA.RG = CStr(xROW("rg"))
                End If

                ' The source company id is turned into a name and then into the local ID. If the
                ' id is not found, EmpresaID keeps its default.
                xDATA_EXTERNO2 = xDB_EXTERNO.RetornaTabela("select nome from empresas where id = " & CStr(xROW("empresa_id")), 0)
                If xDATA_EXTERNO2.Rows.Count <> 0 Then
                    xPESSOA.EmpresaID = xEMPRESAS.RetornaID(CStr(xDATA_EXTERNO2.Rows(0).Item(0)))
                End If
                xDATA_EXTERNO2.Dispose()

                ' Every imported person gets horario 1 and nivel 1, whatever the source held.
                xPESSOA.HorarioID = 1

                ' Estado 1 or 2 becomes Ativo, and any other value, such as 3, becomes Desligado.
                ' A NULL makes CInt throw.
                If CInt(xROW("estado")) = 1 Or CInt(xROW("estado")) = 2 Then
                    xPESSOA.Estado = TipoEstadoPessoa.Ativo
                Else
                    xPESSOA.Estado = TipoEstadoPessoa.Desligado
                End If

                ' Same name-based mapping as the company, here from department id to local
                ' classification.
                xDATA_EXTERNO2 = xDB_EXTERNO.RetornaTabela("select descricao from departamentos where id = " & CStr(xROW("departamento_id")), 0)
                If xDATA_EXTERNO2.Rows.Count <> 0 Then
                    xPESSOA.ClassificacaoID = xCLASSIFICACOES.RetornaID(CStr(xDATA_EXTERNO2.Rows(0).Item(0)))
                End If
                xDATA_EXTERNO2.Dispose()

                If Not IsDBNull(xROW("obs")) Then
                    xPESSOA.Obs = CStr(xROW("obs"))
                End If

                xPESSOA.NivelID = 1
                ' Converted without a NULL check, so a NULL nao_digital fails the row.
                xPESSOA.SemDigital = CBool(xROW("nao_digital"))

                If Not IsDBNull(xROW("n_folha")) Then
                    xPESSOA.NFolha = CStr(xROW("n_folha"))
                End If

                If Not IsDBNull(xROW("n_provisorio")) Then
                    xPESSOA.NProvisorio = CStr(xROW("n_provisorio"))
                End If

                If Not IsDBNull(xROW("provisorio_data_ini")) Then
                    xPESSOA.ProvisorioInicio = CDate(xROW("provisorio_data_ini"))
                End If

                If Not IsDBNull(xROW("provisorio_data_fim")) Then
                    xPESSOA.ProvisorioFim = CDate(xROW("provisorio_data_fim"))
                End If

                ' The first non-empty key wins, in the order identifier, RG, payroll number,
                ' provisional number. For example, with no identifier but an RG of "123", the
                ' match is by RG only.
                If xPESSOA.NIdentificador <> "" Then
                    xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NIdentificador, xPESSOA.NIdentificador)
                ElseIf xPESSOA.RG <> "" Then
                    xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.RG, xPESSOA.RG)
                ElseIf xPESSOA.NFolha <> "" Then
                    xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NFolha, xPESSOA.NFolha)
                Else
                    xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NProvisorio, xPESSOA.NProvisorio)
                End If

                ' Keeps the source id on the person.
                xPESSOA.IDExterno = CInt(xROW("id"))

                If xPESSOA.ID = 0 Then
                    xPESSOAS.IncluirPessoa(xPESSOA)

                    ' Reads back the ID the new row received, using the same key as the lookup
                    ' above.
                    If xPESSOA.NIdentificador <> "" Then
                        xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NIdentificador, xPESSOA.NIdentificador)
                    ElseIf xPESSOA.RG <> "" Then
                        xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.RG, xPESSOA.RG)
                    ElseIf xPESSOA.NFolha <> "" Then
                        xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NFolha, xPESSOA.NFolha)
                    Else
                        xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NProvisorio, xPESSOA.NProvisorio)
                    End If

                Else
                    xPESSOAS.AlterarPessoa(xPESSOA.ID, xPESSOA)
                End If

                i += 1
            Next
            xDATA_EXTERNO.Dispose() : xDATA_EXTERNO = Nothing
        Catch ex As Exception
            ' The last step has no GoTo because execution reaches Fim anyway.
            xRetorno = minhaSESSAO.TraduzPalavra("Houve um erro ao abrir tabela de", False, False) & " " & minhaSESSAO.TraduzPalavra("pessoas", False, False).ToLower() & " (" & minhaSESSAO.TraduzPalavra("Linha", False, False) & " " & i.ToString & ")"
            GravaErro(minhaSESSAO, ex)
        End Try

Fim:
        ' A cancel replaces any other message.
        If mCancelar Then
            xRetorno = minhaSESSAO.TraduzPalavra("Importação foi cancelada", False, False)
        End If

        Return xRetorno
    End Function

    ''' <summary>
    ''' Tables read at each step of PassosImportacaoDotNet, in the enum's order. Academia.Net and
    ''' Acesso.Net databases share this schema.
    ''' </summary>
    Private Shared ReadOnly TabelasDotNet As String()() = {
        New String() {"ambientes", "ambientes_empresas"}, New String() {"equipamentos_modelos"}, New String() {"equipamentos", "equipamentos_consistencia"},
        New String() {"empresas"}, New String() {"feriados", "feriados_empresas"}, New String() {"classificacoes"}, New String() {"bancos"},
        New String() {"contas_correntes"}, New String() {"cheques"},
        New String() {"usuarios", "usuarios_menus", "usuarios_restricoes_classif", "usuarios_restricoes_empresa", "usuarios_restricoes_equips", "restricoes_cadastros"},
        New String() {"plantas_baixas", "plantas_baixas_itens"}, New String() {"numeros_especiais"}, New String() {"layout_acesso_pessoal"},
        New String() {"processos", "processos_itens"}, New String() {"eventos_registros"}, New String() {"agenda_comunicacao", "agenda_comunicacao_equips"},
        New String() {"cameras"}, New String() {"eventos_imagens"}, New String() {"horarios", "horarios_itens", "horarios_itens_equips"},
        New String() {"niveis", "niveis_itens", "niveis_cargos", "niveis_estruturas"}, New String() {"estado_civil"},
        New String() {"filtro1", "filtro2", "filtro3", "filtro4", "filtro5"}, New String() {"fotos_cadastro"},
        New String() {"pessoas", "pessoas_dependentes", "pessoas_niveis", "pessoas_hor_funcoes", "pessoas_padroes"}, New String() {"arquivo_fotos"},
        New String() {"pessoas_digitais"}, New String() {"veiculos", "pessoas_veiculos"}, New String() {"perguntas_adicionais", "pessoas_respostas"},
        New String() {"liberacoes_extras", "liberacoes_extras_grupo"}, New String() {"bloqueios_extras", "bloqueios_extras_grupo"},
        New String() {"numeros_historico", "classificacao_historico"}, New String() {"equipamentos_funcoes"}, New String() {"eventos_acessos"},
        New String() {"anamnese"}, New String() {"anamnese_questoes"}, New String() {"anamnese_alternativas"}, New String() {"anamnese_respostas"},
        New String() {"tipos_servicos"}, New String() {"servicos"}, New String() {"pessoas_servicos"},
        New String() {"boletos"}, New String() {"boletos_layouts"}, New String() {"boletos_historico"}, New String() {"ficha_inscricao"},
        New String() {"produtos_tipos"}, New String() {"produtos"}, New String() {"produtos_estoque"},
        New String() {"contas_receber", "contas_receber_pagtos"}, New String() {"contas_pagar"},
        New String() {"turmas"}, New String() {"pessoas_turmas"}, New String() {"agenda", "agendas_pessoas"}, New String() {"agenda_tarefas"},
        New String() {"exercicios", "exercicios_arquivos"}, New String() {"fichas_treino", "fichas_treino_itens"},
        New String() {"avaliacao"}, New String() {"avaliacao_questoes"}, New String() {"avaliacao_respostas"}}

    ''' <summary>
    ''' Tables read at each step of PassosImportacaoAcessos1x, named as the steps.
    ''' </summary>
    Private Shared ReadOnly TabelasAcessos1x As String()() = {
        New String() {"usuarios"}, New String() {"ambientes"}, New String() {"equipamentos"}, New String() {"equipamentos_consistencia"},
        New String() {"empresas"}, New String() {"classificacoes"}, New String() {"horarios", "horarios_itens"}, New String() {"niveis", "niveis_itens"},
        New String() {"estado_civil"}, New String() {"pessoas"}, New String() {"niveis_estruturas"}, New String() {"pessoas_digitais"},
        New String() {"eventos_acessos"}, New String() {"servicos"}, New String() {"pessoas_servicos"},
        New String() {"contas_receber", "contas_receber_pagtos"}, New String() {"empresas"}, New String() {"contas_pagar"},
        New String() {"feriados"}, New String() {"eventos_registros"}}

    ''' <summary>
    ''' Runs every TabelasDotNet step from PassoInicialImportacaoDotNet to the end. For example,
    ''' starting at Pessoas (23) runs steps 23 to 57, and step 32 is skipped unless ImportarAcessos
    ''' is set.
    ''' </summary>
    Public Function ImportarAcademiaNet() As String
        Return ImportaTabelas(TabelasDotNet, CInt(mPassoImportacaoDotNet), CInt(PassosImportacaoDotNet.Acessos))
    End Function

    ''' <summary>
    ''' Always starts at step 0, yet LinhaImportacao still skips rows in the step 0 tables.
    ''' </summary>
    Public Function ImportarAcessoNet() As String
        Return ImportaTabelas(TabelasDotNet, 0, CInt(PassosImportacaoDotNet.Acessos))
    End Function

    ''' <summary>
    ''' Same call as ImportarAcessoAcademia1x: all 1x steps from PassoInicialImportacaoAcessos1x,
    ''' with Acessos (12) as the optional step.
    ''' </summary>
    Public Function ImportarAcessoEmpresa1x() As String
        Return ImportaTabelas(TabelasAcessos1x, CInt(mPassoImportacaoAcesso), CInt(PassosImportacaoAcessos1x.Acessos))
    End Function

    Public Function ImportarAcessoAcademia1x() As String
        Return ImportaTabelas(TabelasAcessos1x, CInt(mPassoImportacaoAcesso), CInt(PassosImportacaoAcessos1x.Acessos))
    End Function

    ''' <summary>
    ''' Copies, step by step from PassoInicial, every row of the step's tables that both databases
    ''' have, with the columns both have. A row whose id already exists here is updated, any other
    ''' row is inserted with its id, so the references between tables stay as they were. The first
    ''' step starts after LinhaImportacao rows. The access step runs only when ImportarAcessos is
    ''' set. Returns "" on success, otherwise the message to show.
    ''' </summary>
    Private Function ImportaTabelas(ByVal Passos As String()(), ByVal PassoInicial As Integer, ByVal PassoAcessos As Integer) As String
        Dim xRetorno As String = ""
        ' Local destination. Its table schemas decide which columns are written.
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim xDB_EXTERNO As IDBConnection
        ' Incremented before a row is processed, so the error message gives the 1-based number of
        ' the failing row.
        Dim i As Integer = 0
        ' Tables copied with an id column. Used afterwards to move the Firebird identities.
        Dim Copiadas As New List(Of String)

        mCancelar = False

        ' Unlike the legacy importer, Firebird and SQL Server CE get their own classes here.
        Select Case mBancoExterno
            Case TiposBancoDeDados.OracleMS
                xDB_EXTERNO = New clsMS_ORACLE(RetornaConectionString)
            Case TiposBancoDeDados.NativeOracle10
                xDB_EXTERNO = New clsORACLE(RetornaConectionString)
            Case TiposBancoDeDados.SQLSERVER
                xDB_EXTERNO = New clsSQLSERVER(RetornaConectionString)
            Case TiposBancoDeDados.FirebirdServer
                xDB_EXTERNO = New clsFIREBIRD(RetornaConectionString)
            Case TiposBancoDeDados.SQLServerCE
                xDB_EXTERNO = New clsSQLCE(RetornaConectionString)
            Case Else
                xDB_EXTERNO = New clsACCESS(RetornaConectionString)
        End Select

        'Connection test
        Try
            ' Both table lists include usuarios. A failure returns before any step runs.
            xDB_EXTERNO.RetornaTabela("select * from usuarios", 1).Dispose()
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Return minhaSESSAO.TraduzPalavra("Não foi possível conectar com o banco de dados", False, False)
        End Try

        ' A negative start begins at 0, but then Passo never equals PassoInicial, so no rows are
        ' skipped.
        For Passo As Integer = Math.Max(PassoInicial, 0) To Passos.Length - 1
            If Passo = PassoAcessos AndAlso Not mImportarAcessos Then Continue For

            For Each Tabela As String In Passos(Passo)
                Dim Externa As DataTable
                Dim Local As DataTable

                ' A table missing on either side is skipped: older databases lack the newer tables.
                Try
                    ' The local read supplies the column list and types. If either query throws,
                    ' the table is treated as absent.
                    Local = xDB.RetornaTabela("select * from " & Tabela, 1)
                    Externa = xDB_EXTERNO.RetornaTabela("select * from " & Tabela, 0)
                Catch ex As Exception
                    Continue For
                End Try

                Try
                    i = 0
                    For Each xROW As DataRow In Externa.Rows
                        i += 1
                        ' Applies to every table of the starting step. With LinhaImportacao 150 at
                        ' step Pessoas, rows 1 to 150 of both pessoas and pessoas_dependentes are
                        ' skipped.
                        If Passo = PassoInicial AndAlso i <= mLinhaImportacao Then Continue For

                        RaiseEvent Progresso(minhaSESSAO.TraduzPalavra("Importando", False, False) & " " & Tabela, i, Externa.Rows.Count)
                        ' Leaves only the row loop. The code after it still records the table, and
                        ' then sets the cancel message that ends both outer loops.
                        If mCancelar Then Exit For

                        Dim Existe As Boolean = False
                        ' If either side lacks an id column, Existe stays False and every row is
                        ' inserted, with no match against rows already here.
                        If Externa.Columns.Contains("id") AndAlso Local.Columns.Contains("id") Then
                            xDB.PreparaSelectComando("select id from " & Tabela & " where id = @id", 1)
                            xDB.Insere_Parametro("@id", xROW("id"), TiposCampos.Inteiro)
                            Existe = xDB.RetornaSelectComando.Rows.Count > 0
                        End If

                        If Existe Then
                            xDB.Inicia_Update(Tabela)
                        Else
                            xDB.Inicia_Insert(Tabela)
                        End If

                        ' Columns are taken from the local schema, so columns found only in the
                        ' source are dropped, and columns found only locally are left unset. The
                        ' field type comes from the local column, and names are written
                        ' lowercased.
                        For Each Coluna As DataColumn In Local.Columns
                            ' On update the id is not written, because it identifies the row in
                            ' the WHERE clause.
                            If Existe AndAlso Coluna.ColumnName.ToLower = "id" Then Continue For
                            If Externa.Columns.Contains(Coluna.ColumnName) Then
                                xDB.Insere_Campo(Coluna.ColumnName.ToLower, xROW(Coluna.ColumnName), TipoCampo(Coluna.DataType))
                            End If
                        Next

                        If Existe Then xDB.Insere_Where("id", xROW("id"), TiposCampos.Inteiro, "=")
                        ' Runs the insert or update prepared above, one statement per source row.
                        xDB.Atualiza()
                    Next
                    ' Reached when the row loop ends normally or by cancel, but not after an
                    ' exception.
                    If Local.Columns.Contains("id") Then Copiadas.Add(Tabela)
                Catch ex As Exception
                    ' After an error both loops exit. The Firebird identity step below still runs
                    ' for the tables already in Copiadas.
                    xRetorno = minhaSESSAO.TraduzPalavra("Houve um erro ao abrir tabela de", False, False) & " " & Tabela & " (" & minhaSESSAO.TraduzPalavra("Linha", False, False) & " " & i.ToString & ")"
                    GravaErro(minhaSESSAO, ex)
                End Try

                If mCancelar Then xRetorno = minhaSESSAO.TraduzPalavra("Importação foi cancelada", False, False)
                If xRetorno <> "" Then Exit For
            Next
            If xRetorno <> "" Then Exit For
        Next

        ' Rows came in with their own ids, so on Firebird each identity restarts after the highest
        ' one, or the next insert made by the program would repeat an id.
        If minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer Then
            ' Distinct matters because a table can appear in more than one step, such as empresas
            ' in the 1x list at Empresas and Credores.
            For Each Tabela As String In Copiadas.Distinct
                Dim Maximo As Integer = xDB.RetornaUltimoID(Tabela, "id")
                ' The check is on the local database type, not the external one. Tables with no
                ' rows or no positive id are left alone.
                If Maximo > 0 Then xDB.ExecutaScript("ALTER TABLE " & Tabela & " ALTER COLUMN id RESTART WITH " & Maximo.ToString & ";", "")
            Next
        End If

        Return xRetorno
    End Function

    ''' <summary>
    ''' Maps a column's .NET type to the field kind expected by Insere_Campo. Every type not listed,
    ''' such as Boolean, Int16 or Int64, is sent as Inteiro.
    ''' </summary>
    Private Shared Function TipoCampo(ByVal Tipo As Type) As TiposCampos
        If Tipo Is GetType(String) Then Return TiposCampos.Texto
        If Tipo Is GetType(DateTime) Then Return TiposCampos.DataHora
        If Tipo Is GetType(Byte()) Then Return TiposCampos.Imagem
        If Tipo Is GetType(Decimal) OrElse Tipo Is GetType(Double) OrElse Tipo Is GetType(Single) Then Return TiposCampos.Cifrao
        Return TiposCampos.Inteiro
    End Function

    ''' <summary>
    ''' Only sets the flag. The row in progress finishes, the import stops at its next row check,
    ''' and then returns the cancel message.
    ''' </summary>
    Public Sub CancelarProcesso()
        mCancelar = True
    End Sub

    ''' <summary>
    ''' Builds the external connection string from the properties. A type with no branch here gets
    ''' an empty string.
    ''' </summary>
    Private Function RetornaConectionString() As String
        Dim xSB As New StringBuilder

        ' ADONet uses the Jet OLE DB provider, with Servidor as the path of the database file.
        If mBancoExterno = TiposBancoDeDados.ADONet Then
            xSB.Append("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=")
            xSB.Append(mServidor)
        ElseIf mBancoExterno = TiposBancoDeDados.SQLSERVER Then
            xSB.Append("Data Source=")
            xSB.Append(mServidor)
            xSB.Append(";User ID=")
            xSB.Append(mUsuario)
            xSB.Append(";Password=")
            xSB.Append(mSenha)
            xSB.Append(";Initial Catalog=")
            xSB.Append(mNomeBanco)
        ElseIf mBancoExterno = TiposBancoDeDados.NativeOracle10 Or mBancoExterno = TiposBancoDeDados.OracleMS Then
            xSB.Append("Data Source=")
            xSB.Append(mServidor)
            xSB.Append(";User ID=")
            xSB.Append(mUsuario)
            xSB.Append(";Password=")
            xSB.Append(mSenha)
        ElseIf mBancoExterno = TiposBancoDeDados.FirebirdServer Then
            xSB.Append("Database=")
            xSB.Append(mNomeBanco)
            xSB.Append(";Datasource=")
            xSB.Append(mServidor)
            xSB.Append(";User=")
            xSB.Append(mUsuario)
            xSB.Append(";Password=")
            xSB.Append(mSenha)
            xSB.Append(";Charset=WIN1252")

            Dim xCaminho As String = RetornaCaminhoFB()

            ' If RetornaCaminhoFB points to a folder with nbackup.exe, that tool runs with -f on
            ' the database file. The code waits for it to exit before returning the string, so it
            ' finishes before any connection opens.
            If System.IO.File.Exists(xCaminho & "nbackup.exe") Then
                Using xProc As New Process
                    xProc.StartInfo = New ProcessStartInfo(xCaminho & "nbackup.exe", "-f """ & mNomeBanco & """")
                    xProc.Start()
                    xProc.WaitForExit()
                End Using
            End If

        ElseIf mBancoExterno = TiposBancoDeDados.SQLServerCE Then
            ' SQL Server CE takes the database file from NomeBanco, and the credentials are not
            ' used.
            xSB.Append("Data source=")
            xSB.Append(mNomeBanco)
        End If

        Return xSB.ToString
    End Function

    ''' <summary>
    ''' Copies one setting from the external configs table into the session. A missing row or a NULL
    ''' value saves "". Quotes in the name are doubled for the query, so a'b is sent as 'a''b'.
    ''' </summary>
    Private Sub ImportaConfig(ByVal xDB_EXTERNO As IDBConnection, ByVal NomeConfig As String)
        Using xDATA_EXTERNO As DataTable = xDB_EXTERNO.RetornaTabela("select valor from configs where nome = '" & If(NomeConfig, "").Replace("'", "''") & "'", 0)
            Dim xVALOR As String = ""
            If xDATA_EXTERNO.Rows.Count <> 0 AndAlso xDATA_EXTERNO.Rows(0).Item("valor") IsNot DBNull.Value Then
                xVALOR = xDATA_EXTERNO.Rows(0).Item("valor").ToString()
            End If
            minhaSESSAO.SalvarConfig(NomeConfig, xVALOR)
        End Using
    End Sub

    ''' <summary>
    ''' Reverses Base64 Triple DES encryption that used the MD5 hash of minhaChave as its 16-byte
    ''' key, in ECB mode. "" returns "". Input that is not Base64, or not produced with that key,
    ''' throws instead of returning.
    ''' </summary>
    Private Function DecryptData(ByVal xDATA As String) As String
        If xDATA = "" Then
            Return ""
        End If

        ' Set up the encryption objects
        Dim acsp As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider
        Dim DES As ICryptoTransform
        Dim hashmd5 As New MD5CryptoServiceProvider

        ' Initialize the crypto tools.
        acsp.Key = hashmd5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(minhaChave))
        ' Set the cipher mode.
        acsp.Mode = CipherMode.ECB
        ' Create the DES Object
        DES = acsp.CreateDecryptor

        ' Convert the base64-encoded text to an array of bytes. 
        Dim xBYTE() As Byte = System.Convert.FromBase64String(xDATA)

        ' Transform (decrypt) the byte array and return the ASCII string. 
        Return System.Text.Encoding.ASCII.GetString(DES.TransformFinalBlock(xBYTE, 0, xBYTE.Length))
    End Function

End Class
