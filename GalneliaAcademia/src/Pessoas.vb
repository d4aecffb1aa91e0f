Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Comum.modPUBLICO
Imports Galnelia.DBA

''' <summary>
''' Manages person records in the pessoas table and its satellite tables: inserting, updating and
''' deleting people, changing their identifier, payroll and provisional numbers, storing photos,
''' defaults and level links, and suggesting the next free identifier. Every write first validates
''' through Checa_Dados and the ExisteValorPessoa duplicate queries, then writes through an
''' IDBConnection from Cria_Database. It then keeps classificacao_historico and numeros_historico in
''' step, reading old values before the row is overwritten. All methods share minhaSESSAO for
''' settings, database type and the acting user id.
''' </summary>
Public Class Pessoas
    ''' <summary>
    ''' Session shared by every method: supplies LerConfig settings, TipoBancoDeDados, CaminhoApp
    ''' and DadosUsuario.ID, which is stamped into criacao_usu_id and alteracao_usu_id and which
    ''' Checa_Dados and ExcluirPessoa require to be non-zero.
    ''' </summary>
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Text hashed with MD5 by EncryptData and DecryptData to form the TripleDES key for
    ''' senha_consumo; changing it means values already stored can no longer be decrypted by
    ''' LoadData.
    ''' </summary>
    Private Const minhaChave As String = "<chave-criptografia>"
    ' ====================================================================================================
    Public Sub New(ByRef SessaoAtual As Sessao)
        ' Only stores the session; no database work happens here, and each method opens its own
        ' IDBConnection through Cria_Database when called.
        minhaSESSAO = SessaoAtual
    End Sub
    ' ====================================================================================================
    Public Enum CamposPesquisa
        ''' <summary>
        ''' Selects the column RetornaID searches; only NIdentificador and NProvisorio values pass
        ''' through TiraZerosEsquerda before the lookup, the other four are matched exactly as
        ''' given.
        ''' </summary>
        NIdentificador
        NProvisorio
        NFolha
        RG
        CPF
        Nome
    End Enum
    ' ========================================================================
    Public Enum ResultadoGravacaoPessoa As Byte
        ''' <summary>
        ''' Result codes of every write method; the Byte values follow declaration order from OK =
        ''' 0, so inserting members in the middle renumbers the later ones and the list must stay
        ''' under 256 entries.
        ''' </summary>
        OK
        ''' <summary>
        ''' In the duplicate codes the first name is the field being saved and the suffix names the
        ''' column where the clash was found, e.g. a provisional number already stored as someone's
        ''' n_identificador gives NProvisorioJaExistenteEmNIdentificador.
        ''' </summary>
        NIdentificadorJaExistenteEmNIdentificador
        NIdentificadorJaExistenteEmNProvisorio
        RGJaExistente
        NFolhaJaExistente
        NProvisorioJaExistenteEmNIdentificador
        NProvisorioJaExistenteEmNProvisorio
        InconsistenciaDatasValidade
        InconsistenciaDatasProvisorio
        ''' <summary>
        ''' The CaracsInvalidos codes are returned when AntiSQLIn rejects the matching field;
        ''' Checa_Dados tests the fields one by one and stops at the first rejection.
        ''' </summary>
        NIdentificadorCaracsInvalidos
        NomeCaracsInvalidos
        RGCaracsInvalidos
        ValidadeHoraIniCaracsInvalidos
        ValidadeHoraFimCaracsInvalidos
        OBSCaracsInvalidos
        EnderecoCaracsInvalidos
        BairroCaracsInvalidos
        CidadeCaracsInvalidos
        CepCaracsInvalidos
        UFCaracsInvalidos
        PaisCaracsInvalidos
        TelefoneCaracsInvalidos
        CelularCaracsInvalidos
        CPFCaracsInvalidos
        EmailCaracsInvalidos
        SenhaCaracsInvalidos
        NomePaiCaracsInvalidos
        NomeMaeCaracsInvalidos
        CargoCaracsInvalidos
        EmpresaNomeCaracsInvalidos
        EmpresaFoneCaracsInvalidos
        RamalCaracsInvalidos
        NFolhaCaracsInvalidos
        RGSSPCaracsInvalidos
        NaturalidadeCaracsInvalidos
        NProvisorioCaracsInvalidos
        ''' <summary>
        ''' The Vazio codes mean a required id is 0 or Integer.MinValue (EstadoCivilID only 0), or
        ''' the trimmed name is empty.
        ''' </summary>
        EmpresaIDVazia
        HorarioIDVazio
        ClassificacaoIDVazia
        NivelIDVazio
        EstadoCivilIDVazio
        NomeVazio
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
        NFolhaVazio
        NIdentificadorIgualProvisorio
        CobrancaEnderecoCaracsInvalidos
        CobrancaBairroCaracsInvalidos
        CobrancaCidadeCaracsInvalidos
        CobrancaEstadoCaracsInvalidos
        CobrancaCEPCaracsInvalidos
        ''' <summary>
        ''' Returned when a person with rows in pessoas_digitais would be left without an
        ''' n_identificador; AlterarNumero can bypass this with IgnorarConsistenciaDigitais.
        ''' </summary>
        PerigoDigitaisCadastradas
        SenhaConsumoCaracteresInvalidos
    End Enum
    ' ========================================================================
    Public Enum ResultadoExclusaoPessoa As Byte
        ''' <summary>
        ''' Result of ExcluirPessoa; each RegistrosEm code names the first dependent table in which
        ''' the person still has rows, tested in a fixed order so only one is reported even when
        ''' several apply.
        ''' </summary>
        OK
        RegistrosEmAcessos
        RegistrosEmAvisosProcessos
        RegistrosEmEventosImagens
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
        RegistrosEmMensagens
        RegistrosEmPessoasServicos
        RegistrosEmServicos
        RegistrosEmContasReceber
        RegistrosEmContasPagar
        RegistrosEmTurmas
        RegistrosEmContasExcluidas
        RegistrosEmDigitais
    End Enum

    ' ====================================================================================================
    Public Structure stuSUGESTAO_N_IDENTIFICADOR
        ''' <summary>
        ''' Result of SugestaoNovoNIdentificador: when Erro is True, MsgErro holds the text to show
        ''' and Numero stays Nothing; otherwise Numero holds the suggestion.
        ''' </summary>
        Public Erro As Boolean
        Public MsgErro As String
        ''' <summary>
        ''' Copied from the Sugestao_Copiar_N_Folha setting on both the success and the digit-limit
        ''' path; it stays False when an exception is caught first.
        ''' </summary>
        Public CopiarNFolha As Boolean
        Public Numero As String
    End Structure
    ' ====================================================================================================
    Public Structure stuPESSOA
        ''' <summary>
        ''' Full person record, filled by LoadData and written by the stuPESSOA overloads of
        ''' IncluirPessoa and AlterarPessoa; IncluirPessoa ignores ID on input and learns it
        ''' afterwards through RetornaUltimoID.
        ''' </summary>
        Public ID As Integer
        ''' <summary>
        ''' Stored after TiraZerosEsquerda and cleared for Desligado people; it must differ from
        ''' NProvisorio ignoring case and surrounding spaces, and must not appear in another
        ''' person's n_identificador or n_provisorio.
        ''' </summary>
        Public NIdentificador As String
        Public Nome As String
        Public RG As String
        Public EmpresaID As Integer
        Public HorarioID As Integer
        ''' <summary>
        ''' Any value other than Ativo makes the full write paths force HorarioID and NivelID to 1,
        ''' and Desligado also clears NIdentificador, NProvisorio and NFolha before validation.
        ''' </summary>
        Public Estado As TipoEstadoPessoa
        Public ClassificacaoID As Integer
        ''' <summary>
        ''' ValidadeDataIni must not be later than ValidadeDataFim; when both are set (not
        ''' Date.MinValue) each must also pass TestaPeriodoSmallDate.
        ''' </summary>
        Public ValidadeDataIni As Date
        Public ValidadeHoraIni As String
        Public ValidadeDataFim As Date
        Public ValidadeHoraFim As String
        Public Obs As String
        Public NivelID As Integer
        Public SemDigital As Boolean
        Public Endereco As String
        Public Bairro As String
        Public Cidade As String
        Public Cep As String
        Public UF As String
        Public Pais As String
        Public Telefone As String
        Public Celular As String
        Public CPF As String
        Public Nascimento As Date
        Public EMail As String
        Public Senha As String
        Public NomePai As String
        Public NomeMae As String
        Public Cargo As String
        Public EmpresaNome As String
        Public EmpresaFone As String
        Public Ramal As String
        ''' <summary>
        ''' Payroll number; checked for duplicates only against n_folha, unlike the identifier and
        ''' provisional numbers, which are cross-checked against each other's columns.
        ''' </summary>
        Public NFolha As String
        Public RGExped As Date
        Public RGSSP As String
        Public Naturalidade As String
        Public EstadoCivilID As Integer
        Public SexoMasculino As Boolean
        ''' <summary>
        ''' Provisional number, validated like NIdentificador; ProvisorioInicio must not be later
        ''' than ProvisorioFim.
        ''' </summary>
        Public NProvisorio As String
        Public ProvisorioInicio As Date
        Public ProvisorioFim As Date
        Public Master As Boolean
        Public UltimoAcessoEntrada As Boolean
        Public LiberacaoImediata As Boolean
        ''' <summary>
        ''' Filter ids of 0 are written as DBNull.Value rather than as a zero id; the same rule
        ''' applies to IDExterno, ProcessoLiberadoID and ProcessoNegadoID.
        ''' </summary>
        Public Filtro1ID As Integer
        Public Filtro2ID As Integer
        Public Filtro3ID As Integer
        Public Filtro4ID As Integer
        Public Filtro5ID As Integer
        Public IDExterno As Integer
        Public H7xConfig As String
        Public ProcessoLiberadoID As Integer
        Public ProcessoNegadoID As Integer
        ''' <summary>
        ''' Filled only by LoadData from the criacao_* and alteracao_* columns; the write paths
        ''' ignore it and stamp those columns from the session user and Now.
        ''' </summary>
        Public ControleReg As ControleDeRegistro
        Public NaoUtilizarTeclado As Boolean
        Public GerarBoletoAutomaticamente As Boolean
        Public UsarEnderecoCobranca As Boolean
        Public CobrancaEndereco As String
        Public CobrancaBairro As String
        Public CobrancaCidade As String
        Public CobrancaUF As String
        Public CobrancaCEP As String
        Public ContaBoletoID As Integer
        ''' <summary>
        ''' Held as plain text here; encrypted by EncryptData when saved, decrypted by LoadData when
        ''' read, and written as Nothing when empty.
        ''' </summary>
        Public SenhaConsumo As String
    End Structure
    ' ====================================================================================================
    Public Structure stuPESSOA_REDUZIDO
        ''' <summary>
        ''' Reduced record for the lighter IncluirPessoa and AlterarPessoa overloads; those paths
        ''' always write horario_id = 1 and do not write the address, document, billing or
        ''' consumption-password columns.
        ''' </summary>
        Public ID As Integer
        Public NIdentificador As String
        Public Nome As String
        Public RG As String
        Public EmpresaID As Integer
        ''' <summary>
        ''' Unlike the full record, Estado here does not change NivelID or clear any number; only
        ''' horario_id is fixed, at 1.
        ''' </summary>
        Public Estado As TipoEstadoPessoa
        Public ClassificacaoID As Integer
        Public ValidadeDataIni As Date
        Public ValidadeHoraIni As String
        Public ValidadeDataFim As Date
        Public ValidadeHoraFim As String
        Public Obs As String
        Public NivelID As Integer
        Public SemDigital As Boolean
        Public Telefone As String
        Public CPF As String
        ''' <summary>
        ''' Filter ids of 0 or below are passed to the insert or update as Nothing instead of the
        ''' id.
        ''' </summary>
        Public Filtro1ID As Integer
        Public Filtro2ID As Integer
        Public Filtro3ID As Integer
        Public Filtro4ID As Integer
        Public Filtro5ID As Integer
    End Structure
    ' ====================================================================================================
#Region "Rotinas de Tratamento da Tabela de PESSOAS"
    ' **************************************************************************
    Public Function IncluirPessoa(ByVal DadosPessoa As stuPESSOA) As ResultadoGravacaoPessoa
        ' Inserts a full person: restriction check, state-based normalisation, Checa_Dados,
        ' duplicate checks, the INSERT, then ID retrieval, the optional automatic identifier,
        ' number and classification history and a log entry. DadosPessoa is ByVal, so the caller's
        ' structure never sees the normalised numbers or the new ID.
        Try
            ' Set from the NIdentificadorAutomatico setting; when True the identifier typed by the
            ' user is not inserted and the new row's own ID is used instead.
            Dim CriarNIdentificadorAuto As Boolean
            ' **************************************************************************
            ' Verifica restrição de cadastros
            Dim controleDeRestrições As RestricoesCadastros = New RestricoesCadastros(minhaSESSAO)
            ' **************************************************************************
            If controleDeRestrições.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Incluir) = True Then
                ' When VerificaRestricaoCadastro reports True, the method returns OK at once
                ' without validating, inserting or logging anything.
                Return ResultadoGravacaoPessoa.OK
            End If
            ' **************************************************************************
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim RetorneiCode As ResultadoGravacaoPessoa
            ' Verifica qual o estado para configurar horário e nível
            If DadosPessoa.Estado <> TipoEstadoPessoa.Ativo Then
                ' Done before Checa_Dados, so a zero HorarioID or NivelID on an inactive person
                ' does not trigger HorarioIDVazio or NivelIDVazio.
                DadosPessoa.HorarioID = 1
                DadosPessoa.NivelID = 1
            End If

            If DadosPessoa.Estado = TipoEstadoPessoa.Desligado Then
                ' Clearing the numbers before validation also skips every duplicate check on them
                ' below, and empty strings are what gets stored.
                DadosPessoa.NIdentificador = ""
                DadosPessoa.NProvisorio = ""
                DadosPessoa.NFolha = ""
            End If
            ' ---------------------------------------
            RetorneiCode = Checa_Dados(DadosPessoa, xDB)
            ' Checa_Dados takes the structure ByRef, so the trimmed Nome it writes back is the one
            ' inserted; its first failing code is returned before the database is touched.
            If RetorneiCode <> ResultadoGravacaoPessoa.OK Then Return RetorneiCode
            ' ---------------------------------------
            DadosPessoa.NIdentificador = TiraZerosEsquerda(DadosPessoa.NIdentificador)
            DadosPessoa.NProvisorio = TiraZerosEsquerda(DadosPessoa.NProvisorio)

            If DadosPessoa.NIdentificador <> "" Then
                ' Each duplicate test overwrites RetorneiCode, so the last failing test wins: an
                ' identifier found in both columns reports ...EmNProvisorio, and a later RG or
                ' folha clash replaces either.
                If ExisteValorPessoa(xDB, "n_identificador", DadosPessoa.NIdentificador) = True Then RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNIdentificador
                If ExisteValorPessoa(xDB, "n_provisorio", DadosPessoa.NIdentificador) = True Then RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNProvisorio
            End If

            ' Empty RG, NFolha and NProvisorio values are never checked for duplicates, so any
            ' number of people may leave them blank.
            If DadosPessoa.RG <> "" Then
                If ExisteValorPessoa(xDB, "rg", DadosPessoa.RG) = True Then RetorneiCode = ResultadoGravacaoPessoa.RGJaExistente
            End If

            If DadosPessoa.NFolha <> "" Then
                If ExisteValorPessoa(xDB, "n_folha", DadosPessoa.NFolha) = True Then RetorneiCode = ResultadoGravacaoPessoa.NFolhaJaExistente
            End If

            ' The provisional number is checked against both columns, so one value cannot serve as
            ' one person's provisional number and another's identifier; a clash in both reports
            ' ...EmNIdentificador.
            If DadosPessoa.NProvisorio <> "" Then
                If ExisteValorPessoa(xDB, "n_provisorio", DadosPessoa.NProvisorio) = True Then RetorneiCode = ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNProvisorio
                If ExisteValorPessoa(xDB, "n_identificador", DadosPessoa.NProvisorio) = True Then RetorneiCode = ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNIdentificador
            End If
            ' -------------------------------------------------------------------------------------------------------------
            ' Caso não tenha dado problema nos números, faz a inclusão
            ' -------------------------------------------------------------------------------------------------------------
            If RetorneiCode = ResultadoGravacaoPessoa.OK Then
                ' Verifica se cria o N Identificador Automático
                If minhaSESSAO.LerConfig("NIdentificadorAutomatico") = "True" Then CriarNIdentificadorAuto = True

                ' Starts a column-by-column INSERT into pessoas; the row is written by the
                ' Atualiza call after the last Insere_Campo.
                xDB.Inicia_Insert("pessoas")
                ' With the automatic identifier on, n_identificador is left out here and filled by
                ' a separate UPDATE once the new ID is known.
                If Not CriarNIdentificadorAuto Then xDB.Insere_Campo("n_identificador", DadosPessoa.NIdentificador, TiposCampos.Texto)
                xDB.Insere_Campo("nome", DadosPessoa.Nome, TiposCampos.Texto)
                xDB.Insere_Campo("rg", DadosPessoa.RG, TiposCampos.Texto)
                xDB.Insere_Campo("empresa_id", DadosPessoa.EmpresaID, TiposCampos.Inteiro)
                xDB.Insere_Campo("horario_id", DadosPessoa.HorarioID, TiposCampos.Inteiro)
                ' Estado is stored as its Byte value, which LoadData casts back to
                ' TipoEstadoPessoa.
                xDB.Insere_Campo("estado", CByte(DadosPessoa.Estado), TiposCampos.Inteiro)
                xDB.Insere_Campo("classificacao_id", DadosPessoa.ClassificacaoID, TiposCampos.Inteiro)
                xDB.Insere_Campo("validade_data_ini", DadosPessoa.ValidadeDataIni, TiposCampos.DataHora)
                xDB.Insere_Campo("validade_hora_ini", DadosPessoa.ValidadeHoraIni, TiposCampos.Texto)
                xDB.Insere_Campo("validade_data_fim", DadosPessoa.ValidadeDataFim, TiposCampos.DataHora)
                xDB.Insere_Campo("validade_hora_fim", DadosPessoa.ValidadeHoraFim, TiposCampos.Texto)
                xDB.Insere_Campo("obs", DadosPessoa.Obs, TiposCampos.Texto)
                xDB.Insere_Campo("nivel_id", DadosPessoa.NivelID, TiposCampos.Inteiro)
                xDB.Insere_Campo("sem_digital", DadosPessoa.SemDigital, TiposCampos.Logico)
                xDB.Insere_Campo("endereco", DadosPessoa.Endereco, TiposCampos.Texto)
                xDB.Insere_Campo("bairro", DadosPessoa.Bairro, TiposCampos.Texto)
                xDB.Insere_Campo("cidade", DadosPessoa.Cidade, TiposCampos.Texto)
                xDB.Insere_Campo("cep", DadosPessoa.Cep, TiposCampos.Texto)
                xDB.Insere_Campo("UF", DadosPessoa.UF, TiposCampos.Texto)
                xDB.Insere_Campo("pais", DadosPessoa.Pais, TiposCampos.Texto)
                xDB.Insere_Campo("telefone", DadosPessoa.Telefone, TiposCampos.Texto)
                xDB.Insere_Campo("celular", DadosPessoa.Celular, TiposCampos.Texto)
                xDB.Insere_Campo("cpf", DadosPessoa.CPF, TiposCampos.Texto)
                xDB.Insere_Campo("nascimento", DadosPessoa.Nascimento, TiposCampos.DataHora)
                xDB.Insere_Campo("email", DadosPessoa.EMail, TiposCampos.Texto)
                xDB.Insere_Campo("senha", DadosPessoa.Senha, TiposCampos.Texto)
                xDB.Insere_Campo("nome_pai", DadosPessoa.NomePai, TiposCampos.Texto)
                xDB.Insere_Campo("nome_mae", DadosPessoa.NomeMae, TiposCampos.Texto)
                xDB.Insere_Campo("cargo", DadosPessoa.Cargo, TiposCampos.Texto)
                xDB.Insere_Campo("empresanome", DadosPessoa.EmpresaNome, TiposCampos.Texto)
                xDB.Insere_Campo("empresafone", DadosPessoa.EmpresaFone, TiposCampos.Texto)
                xDB.Insere_Campo("ramal", DadosPessoa.Ramal, TiposCampos.Texto)
                xDB.Insere_Campo("n_folha", DadosPessoa.NFolha, TiposCampos.Texto)
                xDB.Insere_Campo("rg_exped", DadosPessoa.RGExped, TiposCampos.DataHora)
                xDB.Insere_Campo("rg_ssp", DadosPessoa.RGSSP, TiposCampos.Texto)
                xDB.Insere_Campo("naturalidade", DadosPessoa.Naturalidade, TiposCampos.Texto)
                xDB.Insere_Campo("estado_civil_id", DadosPessoa.EstadoCivilID, TiposCampos.Inteiro)
                xDB.Insere_Campo("sexo_masculino", DadosPessoa.SexoMasculino, TiposCampos.Logico)
                xDB.Insere_Campo("n_provisorio", DadosPessoa.NProvisorio, TiposCampos.Texto)
                xDB.Insere_Campo("provisorio_inicio", DadosPessoa.ProvisorioInicio, TiposCampos.DataHora)
                xDB.Insere_Campo("provisorio_fim", DadosPessoa.ProvisorioFim, TiposCampos.DataHora)
                xDB.Insere_Campo("master", DadosPessoa.Master, TiposCampos.Logico)
                xDB.Insere_Campo("Ultimo_Acesso_entrada", DadosPessoa.UltimoAcessoEntrada, TiposCampos.Logico)
                xDB.Insere_Campo("liberacao_imediata", DadosPessoa.LiberacaoImediata, TiposCampos.Logico)
                ' A zero id goes in as DBNull.Value so the column holds NULL, and LoadData leaves
                ' the field untouched when it reads NULL back.
                If DadosPessoa.Filtro1ID = 0 Then
                    xDB.Insere_Campo("filtro1_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro1_id", DadosPessoa.Filtro1ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro2ID = 0 Then
                    xDB.Insere_Campo("filtro2_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro2_id", DadosPessoa.Filtro2ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro3ID = 0 Then
                    xDB.Insere_Campo("filtro3_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro3_id", DadosPessoa.Filtro3ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro4ID = 0 Then
                    xDB.Insere_Campo("filtro4_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro4_id", DadosPessoa.Filtro4ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro5ID = 0 Then
                    xDB.Insere_Campo("filtro5_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro5_id", DadosPessoa.Filtro5ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.IDExterno = 0 Then
                    xDB.Insere_Campo("id_externo", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("id_externo", DadosPessoa.IDExterno, TiposCampos.Inteiro)
                End If
                xDB.Insere_Campo("h7x_configs", DadosPessoa.H7xConfig, TiposCampos.Texto)
                If DadosPessoa.ProcessoLiberadoID = 0 Then
                    xDB.Insere_Campo("processo_id_liberado", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_liberado", DadosPessoa.ProcessoLiberadoID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.ProcessoNegadoID = 0 Then
                    xDB.Insere_Campo("processo_id_negado", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_negado", DadosPessoa.ProcessoNegadoID, TiposCampos.Inteiro)
                End If
                xDB.Insere_Campo("n_utilizar_teclado", DadosPessoa.NaoUtilizarTeclado, TiposCampos.Logico)
                xDB.Insere_Campo("gerar_boleto_auto", DadosPessoa.GerarBoletoAutomaticamente, TiposCampos.Logico)
                xDB.Insere_Campo("usar_endereco_cobranca", DadosPessoa.UsarEnderecoCobranca, TiposCampos.Logico)
                xDB.Insere_Campo("cobranca_endereco", DadosPessoa.CobrancaEndereco, TiposCampos.Texto)
                xDB.Insere_Campo("cobranca_bairro", DadosPessoa.CobrancaBairro, TiposCampos.Texto)
                xDB.Insere_Campo("cobranca_cidade", DadosPessoa.CobrancaCidade, TiposCampos.Texto)
                xDB.Insere_Campo("cobranca_uf", DadosPessoa.CobrancaUF, TiposCampos.Texto)
                xDB.Insere_Campo("cobranca_cep", DadosPessoa.CobrancaCEP, TiposCampos.Texto)
                xDB.Insere_Campo("conta_boleto_id", DadosPessoa.ContaBoletoID, TiposCampos.Inteiro)
                ' An empty or Nothing consumption password is stored as Nothing; any other value
                ' is stored as the Base64 text from EncryptData.
                If String.IsNullOrEmpty(DadosPessoa.SenhaConsumo) Then
                    xDB.Insere_Campo("senha_consumo", Nothing, TiposCampos.Texto)
                Else
                    xDB.Insere_Campo("senha_consumo", EncryptData(DadosPessoa.SenhaConsumo), TiposCampos.Texto)
                End If
                ' This must be the session user, because RetornaUltimoID on databases other than
                ' SQL Server finds the new row through criacao_usu_id.
                xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("criacao_data", Now, TiposCampos.DataHora)
                xDB.Atualiza()

                RetorneiCode = ResultadoGravacaoPessoa.OK

                ' Atualiza o campo ID com o que foi gravado
                DadosPessoa.ID = RetornaUltimoID()

                ' Atualiza o n_identificador se for o caso
                If CriarNIdentificadorAuto Then
                    ' The automatic identifier is the new row's ID as text, e.g. ID 57 gives "57";
                    ' it is written only when TestaNumeroJaExiste finds no person holding "57" in
                    ' n_identificador or n_provisorio.
                    DadosPessoa.NIdentificador = DadosPessoa.ID.ToString

                    ' Testa se já existe
                    If TestaNumeroJaExiste(xDB, DadosPessoa.NIdentificador) = False Then
                        ' Atualiza
                        xDB.Inicia_Update("pessoas")
                        ' The UPDATE is limited to the row just inserted, by its ID.
                        xDB.Insere_Where("id", DadosPessoa.ID, TiposCampos.Inteiro, "=")
                        xDB.Insere_Campo("n_identificador", DadosPessoa.NIdentificador, TiposCampos.Texto)
                        xDB.Atualiza()
                    Else
                        ' Zera o valor para não gerar o log
                        DadosPessoa.NIdentificador = ""
                    End If
                End If

                ' Atualiza os históricos de identificador e provisório
                AtualizaNumHistorico(DadosPessoa.ID, "", DadosPessoa.NIdentificador, TiposNumero.NIdentificador)
                ' The previous value passed is empty, so AtualizaNumHistorico never closes an
                ' older row here: a non-empty number opens one history row and an empty one writes
                ' nothing.
                AtualizaNumHistorico(DadosPessoa.ID, "", DadosPessoa.NProvisorio, TiposNumero.NProvisorio)

                ' Passing 0 as the previous classification guarantees a first
                ' classificacao_historico row, since Checa_Dados never lets ClassificacaoID be 0.
                AtualizaClassificacaoHistorico(DadosPessoa.ID, 0, DadosPessoa.ClassificacaoID)

                ' LOG
                GeraLog(minhaSESSAO, 13, "ID " & DadosPessoa.ID)
                ' ---------------------------------------
            End If
            ' ---------------------------------------
            Return RetorneiCode
        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Function IncluirPessoa(DadosPessoa As stuPESSOA_REDUZIDO) As ResultadoGravacaoPessoa
        ' Inserts a reduced person with the same restriction, validation, automatic identifier and
        ' history steps as the full overload, minus the state-based normalisation and the NFolha
        ' and NProvisorio checks, which the reduced record does not carry.
        Try
            Dim CriarNIdentificadorAuto As Boolean
            ' **************************************************************************
            ' Verifica restrição de cadastros
            Dim controleDeRestrições As RestricoesCadastros = New RestricoesCadastros(minhaSESSAO)
            ' **************************************************************************
            If controleDeRestrições.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Incluir) = True Then
                Return ResultadoGravacaoPessoa.OK
            End If
            ' **************************************************************************
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim RetorneiCode As ResultadoGravacaoPessoa
            ' ---------------------------------------

            RetorneiCode = Checa_Dados(DadosPessoa, xDB)
            ' The reduced Checa_Dados has no HorarioID check, since horario_id is written as 1
            ' below whatever the caller sends.
            If RetorneiCode <> ResultadoGravacaoPessoa.OK Then Return RetorneiCode
            ' ---------------------------------------
            DadosPessoa.NIdentificador = TiraZerosEsquerda(DadosPessoa.NIdentificador)

            ' Same last-check-wins rule as the full overload: an RG clash overrides an identifier
            ' clash.
            If DadosPessoa.NIdentificador <> "" Then
                If ExisteValorPessoa(xDB, "n_identificador", DadosPessoa.NIdentificador) = True Then RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNIdentificador
                If ExisteValorPessoa(xDB, "n_provisorio", DadosPessoa.NIdentificador) = True Then RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNProvisorio
            End If

            If DadosPessoa.RG <> "" Then
                If ExisteValorPessoa(xDB, "rg", DadosPessoa.RG) = True Then RetorneiCode = ResultadoGravacaoPessoa.RGJaExistente
            End If
            ' -------------------------------------------------------------------------------------------------------------
            ' Caso não tenha dado problema nos números, faz a inclusão
            ' -------------------------------------------------------------------------------------------------------------
            If RetorneiCode = ResultadoGravacaoPessoa.OK Then
                ' Verifica se cria o N Identificador Automático
                If minhaSESSAO.LerConfig("NIdentificadorAutomatico") = "True" Then CriarNIdentificadorAuto = True

                xDB.Inicia_Insert("pessoas")
                If Not CriarNIdentificadorAuto Then xDB.Insere_Campo("n_identificador", DadosPessoa.NIdentificador, TiposCampos.Texto)
                xDB.Insere_Campo("nome", DadosPessoa.Nome, TiposCampos.Texto)
                xDB.Insere_Campo("rg", DadosPessoa.RG, TiposCampos.Texto)
                xDB.Insere_Campo("empresa_id", DadosPessoa.EmpresaID, TiposCampos.Inteiro)
                ' horario_id is fixed at 1 whatever the Estado is.
                xDB.Insere_Campo("horario_id", 1, TiposCampos.Inteiro)
                xDB.Insere_Campo("estado", CByte(DadosPessoa.Estado), TiposCampos.Inteiro)
                xDB.Insere_Campo("classificacao_id", DadosPessoa.ClassificacaoID, TiposCampos.Inteiro)
                xDB.Insere_Campo("validade_data_ini", DadosPessoa.ValidadeDataIni, TiposCampos.DataHora)
                xDB.Insere_Campo("validade_hora_ini", DadosPessoa.ValidadeHoraIni, TiposCampos.Texto)
                xDB.Insere_Campo("validade_data_fim", DadosPessoa.ValidadeDataFim, TiposCampos.DataHora)
                xDB.Insere_Campo("validade_hora_fim", DadosPessoa.ValidadeHoraFim, TiposCampos.Texto)
                xDB.Insere_Campo("obs", DadosPessoa.Obs, TiposCampos.Texto)
                xDB.Insere_Campo("nivel_id", DadosPessoa.NivelID, TiposCampos.Inteiro)
                xDB.Insere_Campo("sem_digital", DadosPessoa.SemDigital, TiposCampos.Logico)
                xDB.Insere_Campo("telefone", DadosPessoa.Telefone, TiposCampos.Texto)
                xDB.Insere_Campo("cpf", DadosPessoa.CPF, TiposCampos.Texto)
                ' Zero or negative filter ids are passed as Nothing; the full overload tests only
                ' for 0 and passes DBNull.Value.
                If DadosPessoa.Filtro1ID <= 0 Then
                    xDB.Insere_Campo("filtro1_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro1_id", DadosPessoa.Filtro1ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro2ID <= 0 Then
                    xDB.Insere_Campo("filtro2_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro2_id", DadosPessoa.Filtro2ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro3ID <= 0 Then
                    xDB.Insere_Campo("filtro3_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro3_id", DadosPessoa.Filtro3ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro4ID <= 0 Then
                    xDB.Insere_Campo("filtro4_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro4_id", DadosPessoa.Filtro4ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro5ID <= 0 Then
                    xDB.Insere_Campo("filtro5_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro5_id", DadosPessoa.Filtro5ID, TiposCampos.Inteiro)
                End If
                xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("criacao_data", Now, TiposCampos.DataHora)
                xDB.Atualiza()

                RetorneiCode = ResultadoGravacaoPessoa.OK

                ' Atualiza o campo ID com o que foi gravado
                DadosPessoa.ID = RetornaUltimoID()

                ' Atualiza o n_identificador se for o caso
                If CriarNIdentificadorAuto Then
                    DadosPessoa.NIdentificador = DadosPessoa.ID.ToString

                    ' Testa se já existe
                    If TestaNumeroJaExiste(xDB, DadosPessoa.NIdentificador) = False Then
                        ' Atualiza
                        xDB.Inicia_Update("pessoas")
                        xDB.Insere_Where("id", DadosPessoa.ID, TiposCampos.Inteiro, "=")
                        xDB.Insere_Campo("n_identificador", DadosPessoa.NIdentificador, TiposCampos.Texto)
                        xDB.Atualiza()
                    Else
                        ' Zera o valor para não gerar o log
                        DadosPessoa.NIdentificador = ""
                    End If
                End If

                ' Atualiza o histórico de identificador
                AtualizaNumHistorico(DadosPessoa.ID, "", DadosPessoa.NIdentificador, TiposNumero.NIdentificador)

                AtualizaClassificacaoHistorico(DadosPessoa.ID, 0, DadosPessoa.ClassificacaoID)

                ' LOG
                GeraLog(minhaSESSAO, 13, "ID " & DadosPessoa.ID)
                ' ---------------------------------------
            End If
            ' -------------------
            Return RetorneiCode

        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Function AlterarPessoa(ByVal PessoaID As Integer, ByVal DadosPessoa As stuPESSOA) As ResultadoGravacaoPessoa
        ' Updates an existing person: the same restriction check and state normalisation as
        ' IncluirPessoa, then an existence check and duplicate checks that exclude PessoaID, then
        ' history from the previously stored values, then a full-row UPDATE and a log entry.
        Try
            ' **************************************************************************
            ' Verifica restrição de cadastros
            Dim controleDeRestrições As RestricoesCadastros = New RestricoesCadastros(minhaSESSAO)
            ' **************************************************************************
            If controleDeRestrições.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Alterar) = True Then
                Return ResultadoGravacaoPessoa.OK
            End If
            ' **************************************************************************
            Dim dtt As DataTable = New DataTable
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim RetorneiCode As ResultadoGravacaoPessoa
            Dim NIdentificadorAntes As String
            Dim NProvisorioAntes As String
            Dim ClassifIDAntes As Integer
            ' Verifica qual o estado para configurar horário e nível
            If DadosPessoa.Estado <> TipoEstadoPessoa.Ativo Then
                DadosPessoa.HorarioID = 1
                DadosPessoa.NivelID = 1
            End If

            If DadosPessoa.Estado = TipoEstadoPessoa.Desligado Then
                DadosPessoa.NIdentificador = ""
                DadosPessoa.NProvisorio = ""
                DadosPessoa.NFolha = ""
            End If

            RetorneiCode = Checa_Dados(DadosPessoa, xDB)
            If RetorneiCode <> ResultadoGravacaoPessoa.OK Then Return RetorneiCode
            ' ---------------------------------------
            If xDB.TemRegistros("SELECT ID FROM pessoas WHERE ID = " & PessoaID.ToString) = False Then RetorneiCode = ResultadoGravacaoPessoa.RegistroNaoEncontrado
            ' ---------------------------------------
            DadosPessoa.NIdentificador = TiraZerosEsquerda(DadosPessoa.NIdentificador)
            DadosPessoa.NProvisorio = TiraZerosEsquerda(DadosPessoa.NProvisorio)

            ' A missing record leaves RegistroNaoEncontrado, which skips both the duplicate checks
            ' and the write; that code is then returned.
            If RetorneiCode = ResultadoGravacaoPessoa.OK Then
                ' Passing PessoaID excludes this person's own row, so saving a person with numbers
                ' they already hold is no clash; e.g. person 10 keeping n_folha "500" finds no
                ' other row.
                If DadosPessoa.NIdentificador <> "" Then
                    If ExisteValorPessoa(xDB, "n_identificador", DadosPessoa.NIdentificador, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNIdentificador
                    If ExisteValorPessoa(xDB, "n_provisorio", DadosPessoa.NIdentificador, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNProvisorio
                ElseIf xDB.TemRegistros("select id from pessoas_digitais where pessoa_id = " & PessoaID.ToString, 1) Then
                    RetorneiCode = ResultadoGravacaoPessoa.PerigoDigitaisCadastradas
                End If

                If DadosPessoa.RG <> "" Then
                    If ExisteValorPessoa(xDB, "rg", DadosPessoa.RG, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.RGJaExistente
                End If

                If DadosPessoa.NFolha <> "" Then
                    If ExisteValorPessoa(xDB, "n_folha", DadosPessoa.NFolha, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.NFolhaJaExistente
                End If

                If DadosPessoa.NProvisorio <> "" Then
                    If ExisteValorPessoa(xDB, "n_provisorio", DadosPessoa.NProvisorio, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNProvisorio
                    If ExisteValorPessoa(xDB, "n_identificador", DadosPessoa.NProvisorio, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNIdentificador
                End If
            End If

            If RetorneiCode = ResultadoGravacaoPessoa.OK Then
                ' Busca se o n_identificador e n_provisorio foram mudados
                dtt = xDB.RetornaTabela("select n_identificador, n_provisorio, classificacao_id from pessoas where id = " & PessoaID)
                ' Rows(0) exists because the ID was found above; NULL numbers count as empty
                ' strings and a NULL classification as 0 in the comparisons.
                If IsDBNull(dtt.Rows(0).Item("n_identificador")) Then
                    NIdentificadorAntes = ""
                Else
                    NIdentificadorAntes = CType(dtt.Rows(0).Item("n_identificador"), String)
                End If
                If IsDBNull(dtt.Rows(0).Item("n_provisorio")) Then
                    NProvisorioAntes = ""
                Else
                    NProvisorioAntes = CType(dtt.Rows(0).Item("n_provisorio"), String)
                End If

                If dtt.Rows(0).Item("classificacao_id") IsNot DBNull.Value Then
                    ClassifIDAntes = CType(dtt.Rows(0).Item("classificacao_id"), Integer)
                Else
                    ClassifIDAntes = 0
                End If
                dtt.Dispose()
                ' Atualiza os históricos de identificador e provisório
                AtualizaNumHistorico(PessoaID, NIdentificadorAntes, DadosPessoa.NIdentificador, TiposNumero.NIdentificador)
                ' History rows and the digital templates are updated before the pessoas row
                ' itself; AtualizaNumHistorico returns at once when old and new values are equal.
                AtualizaNumHistorico(PessoaID, NProvisorioAntes, DadosPessoa.NProvisorio, TiposNumero.NProvisorio)

                AtualizaClassificacaoHistorico(PessoaID, ClassifIDAntes, DadosPessoa.ClassificacaoID)

                ' ---------------------------------------
                xDB.Inicia_Update("pessoas")
                ' Every column is rewritten, n_identificador included even when empty, so the
                ' caller must pass the complete record and not just the changed fields.
                xDB.Insere_Campo("n_identificador", DadosPessoa.NIdentificador, TiposCampos.Texto)
                xDB.Insere_Campo("nome", DadosPessoa.Nome, TiposCampos.Texto)
                xDB.Insere_Campo("rg", DadosPessoa.RG, TiposCampos.Texto)
                xDB.Insere_Campo("empresa_id", DadosPessoa.EmpresaID, TiposCampos.Inteiro)
                xDB.Insere_Campo("horario_id", DadosPessoa.HorarioID, TiposCampos.Inteiro)
                xDB.Insere_Campo("estado", CByte(DadosPessoa.Estado), TiposCampos.Inteiro)
                xDB.Insere_Campo("classificacao_id", DadosPessoa.ClassificacaoID, TiposCampos.Inteiro)
                xDB.Insere_Campo("validade_data_ini", DadosPessoa.ValidadeDataIni, TiposCampos.DataHora)
                xDB.Insere_Campo("validade_hora_ini", DadosPessoa.ValidadeHoraIni, TiposCampos.Texto)
                xDB.Insere_Campo("validade_data_fim", DadosPessoa.ValidadeDataFim, TiposCampos.DataHora)
                xDB.Insere_Campo("validade_hora_fim", DadosPessoa.ValidadeHoraFim, TiposCampos.Texto)
                xDB.Insere_Campo("obs", DadosPessoa.Obs, TiposCampos.Texto)
                xDB.Insere_Campo("nivel_id", DadosPessoa.NivelID, TiposCampos.Inteiro)
                xDB.Insere_Campo("sem_digital", DadosPessoa.SemDigital, TiposCampos.Logico)
                xDB.Insere_Campo("endereco", DadosPessoa.Endereco, TiposCampos.Texto)
                xDB.Insere_Campo("bairro", DadosPessoa.Bairro, TiposCampos.Texto)
                xDB.Insere_Campo("cidade", DadosPessoa.Cidade, TiposCampos.Texto)
                xDB.Insere_Campo("cep", DadosPessoa.Cep, TiposCampos.Texto)
                xDB.Insere_Campo("UF", DadosPessoa.UF, TiposCampos.Texto)
                xDB.Insere_Campo("pais", DadosPessoa.Pais, TiposCampos.Texto)
                xDB.Insere_Campo("telefone", DadosPessoa.Telefone, TiposCampos.Texto)
                xDB.Insere_Campo("celular", DadosPessoa.Celular, TiposCampos.Texto)
                xDB.Insere_Campo("cpf", DadosPessoa.CPF, TiposCampos.Texto)
                xDB.Insere_Campo("nascimento", DadosPessoa.Nascimento, TiposCampos.DataHora)
                xDB.Insere_Campo("email", DadosPessoa.EMail, TiposCampos.Texto)
                xDB.Insere_Campo("senha", DadosPessoa.Senha, TiposCampos.Texto)
                xDB.Insere_Campo("nome_pai", DadosPessoa.NomePai, TiposCampos.Texto)
                xDB.Insere_Campo("nome_mae", DadosPessoa.NomeMae, TiposCampos.Texto)
                xDB.Insere_Campo("cargo", DadosPessoa.Cargo, TiposCampos.Texto)
                xDB.Insere_Campo("empresanome", DadosPessoa.EmpresaNome, TiposCampos.Texto)
                xDB.Insere_Campo("empresafone", DadosPessoa.EmpresaFone, TiposCampos.Texto)
                xDB.Insere_Campo("ramal", DadosPessoa.Ramal, TiposCampos.Texto)
                xDB.Insere_Campo("n_folha", DadosPessoa.NFolha, TiposCampos.Texto)
                xDB.Insere_Campo("rg_exped", DadosPessoa.RGExped, TiposCampos.DataHora)
                xDB.Insere_Campo("rg_ssp", DadosPessoa.RGSSP, TiposCampos.Texto)
                xDB.Insere_Campo("naturalidade", DadosPessoa.Naturalidade, TiposCampos.Texto)
                xDB.Insere_Campo("estado_civil_id", DadosPessoa.EstadoCivilID, TiposCampos.Inteiro)
                xDB.Insere_Campo("sexo_masculino", DadosPessoa.SexoMasculino, TiposCampos.Logico)
                xDB.Insere_Campo("n_provisorio", DadosPessoa.NProvisorio, TiposCampos.Texto)
                xDB.Insere_Campo("provisorio_inicio", DadosPessoa.ProvisorioInicio, TiposCampos.DataHora)
                xDB.Insere_Campo("provisorio_fim", DadosPessoa.ProvisorioFim, TiposCampos.DataHora)
                xDB.Insere_Campo("master", DadosPessoa.Master, TiposCampos.Logico)
                xDB.Insere_Campo("Ultimo_Acesso_entrada", DadosPessoa.UltimoAcessoEntrada, TiposCampos.Logico)
                xDB.Insere_Campo("liberacao_imediata", DadosPessoa.LiberacaoImediata, TiposCampos.Logico)
                If DadosPessoa.Filtro1ID = 0 Then
                    xDB.Insere_Campo("filtro1_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro1_id", DadosPessoa.Filtro1ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro2ID = 0 Then
                    xDB.Insere_Campo("filtro2_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro2_id", DadosPessoa.Filtro2ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro3ID = 0 Then
                    xDB.Insere_Campo("filtro3_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro3_id", DadosPessoa.Filtro3ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro4ID = 0 Then
                    xDB.Insere_Campo("filtro4_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro4_id", DadosPessoa.Filtro4ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro5ID = 0 Then
                    xDB.Insere_Campo("filtro5_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro5_id", DadosPessoa.Filtro5ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.IDExterno = 0 Then
                    xDB.Insere_Campo("id_externo", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("id_externo", DadosPessoa.IDExterno, TiposCampos.Inteiro)
                End If
                xDB.Insere_Campo("h7x_configs", DadosPessoa.H7xConfig, TiposCampos.Texto)
                If DadosPessoa.ProcessoLiberadoID = 0 Then
                    xDB.Insere_Campo("processo_id_liberado", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_liberado", DadosPessoa.ProcessoLiberadoID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.ProcessoNegadoID = 0 Then
                    xDB.Insere_Campo("processo_id_negado", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_negado", DadosPessoa.ProcessoNegadoID, TiposCampos.Inteiro)
                End If
                xDB.Insere_Campo("n_utilizar_teclado", DadosPessoa.NaoUtilizarTeclado, TiposCampos.Logico)
                xDB.Insere_Campo("gerar_boleto_auto", DadosPessoa.GerarBoletoAutomaticamente, TiposCampos.Logico)
                xDB.Insere_Campo("usar_endereco_cobranca", DadosPessoa.UsarEnderecoCobranca, TiposCampos.Logico)
                xDB.Insere_Campo("cobranca_endereco", DadosPessoa.CobrancaEndereco, TiposCampos.Texto)
                xDB.Insere_Campo("cobranca_bairro", DadosPessoa.CobrancaBairro, TiposCampos.Texto)
                xDB.Insere_Campo("cobranca_cidade", DadosPessoa.CobrancaCidade, TiposCampos.Texto)
                xDB.Insere_Campo("cobranca_uf", DadosPessoa.CobrancaUF, TiposCampos.Texto)
                xDB.Insere_Campo("cobranca_cep", DadosPessoa.CobrancaCEP, TiposCampos.Texto)
                xDB.Insere_Campo("conta_boleto_id", DadosPessoa.ContaBoletoID, TiposCampos.Inteiro)
                ' LoadData turns a NULL password into String.Empty, so a record loaded and saved
                ' back unchanged keeps it empty, while a set password is encrypted again from its
                ' decrypted text.
                If String.IsNullOrEmpty(DadosPessoa.SenhaConsumo) Then
                    xDB.Insere_Campo("senha_consumo", Nothing, TiposCampos.Texto)
                Else
                    xDB.Insere_Campo("senha_consumo", EncryptData(DadosPessoa.SenhaConsumo), TiposCampos.Texto)
                End If
                xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("alteracao_data", Now, TiposCampos.DataHora)
                ' The WHERE on id restricts the UPDATE to this person.
                xDB.Insere_Where("id", PessoaID, TiposCampos.Inteiro)
                xDB.Atualiza()

                ' LOG
                GeraLog(minhaSESSAO, 14, "ID " & PessoaID)
                ' ---------------------------------------
                DadosPessoa.ID = PessoaID
                ' -------------------
            End If
            Return RetorneiCode

        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Function AlterarPessoa(ByVal PessoaID As Integer, ByVal DadosPessoa As stuPESSOA_REDUZIDO) As ResultadoGravacaoPessoa
        ' Reduced update: no state normalisation, only identifier and RG duplicate checks,
        ' identifier and classification history, then an UPDATE of the reduced columns with
        ' horario_id forced to 1.
        Try
            ' **************************************************************************
            ' Verifica restrição de cadastros
            Dim controleDeRestrições As RestricoesCadastros = New RestricoesCadastros(minhaSESSAO)
            ' **************************************************************************
            If controleDeRestrições.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Alterar) = True Then
                Return ResultadoGravacaoPessoa.OK
            End If
            ' **************************************************************************
            Dim dtt As DataTable = New DataTable
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim RetorneiCode As ResultadoGravacaoPessoa
            Dim NIdentificadorAntes As String
            Dim ClassifIDAntes As Integer

            RetorneiCode = Checa_Dados(DadosPessoa, xDB)
            If RetorneiCode <> ResultadoGravacaoPessoa.OK Then Return RetorneiCode
            ' ---------------------------------------
            If xDB.TemRegistros("SELECT ID FROM pessoas WHERE ID = " & PessoaID.ToString) = False Then RetorneiCode = ResultadoGravacaoPessoa.RegistroNaoEncontrado
            ' ---------------------------------------
            DadosPessoa.NIdentificador = TiraZerosEsquerda(DadosPessoa.NIdentificador)

            ' As in the full overload, a missing record skips the checks and the write and returns
            ' RegistroNaoEncontrado.
            If RetorneiCode = ResultadoGravacaoPessoa.OK Then
                If DadosPessoa.NIdentificador <> "" Then
                    If ExisteValorPessoa(xDB, "n_identificador", DadosPessoa.NIdentificador, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNIdentificador
                    If ExisteValorPessoa(xDB, "n_provisorio", DadosPessoa.NIdentificador, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNProvisorio
                ElseIf xDB.TemRegistros("select id from pessoas_digitais where pessoa_id = " & PessoaID.ToString, 1) Then
                    RetorneiCode = ResultadoGravacaoPessoa.PerigoDigitaisCadastradas
                End If

                If DadosPessoa.RG <> "" Then
                    If ExisteValorPessoa(xDB, "rg", DadosPessoa.RG, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.RGJaExistente
                End If
            End If

            If RetorneiCode = ResultadoGravacaoPessoa.OK Then
                ' Busca se o n_identificador foi mudado
                dtt = xDB.RetornaTabela("select n_identificador, classificacao_id from pessoas where id = " & PessoaID)
                ' Only the old identifier is read; folha and provisional history are left alone
                ' because this path never writes those columns.
                If IsDBNull(dtt.Rows(0).Item("n_identificador")) Then
                    NIdentificadorAntes = ""
                Else
                    NIdentificadorAntes = CType(dtt.Rows(0).Item("n_identificador"), String)
                End If


                If dtt.Rows(0).Item("classificacao_id") IsNot DBNull.Value Then
                    ClassifIDAntes = CType(dtt.Rows(0).Item("classificacao_id"), Integer)
                Else
                    ClassifIDAntes = 0
                End If
                dtt.Dispose()
                ' Atualiza o histórico de identificador
                AtualizaNumHistorico(PessoaID, NIdentificadorAntes, DadosPessoa.NIdentificador, TiposNumero.NIdentificador)

                AtualizaClassificacaoHistorico(PessoaID, ClassifIDAntes, DadosPessoa.ClassificacaoID)

                ' ---------------------------------------
                xDB.Inicia_Update("pessoas")
                xDB.Insere_Campo("n_identificador", DadosPessoa.NIdentificador, TiposCampos.Texto)
                xDB.Insere_Campo("nome", DadosPessoa.Nome, TiposCampos.Texto)
                xDB.Insere_Campo("rg", DadosPessoa.RG, TiposCampos.Texto)
                xDB.Insere_Campo("empresa_id", DadosPessoa.EmpresaID, TiposCampos.Inteiro)
                ' horario_id is reset to 1 on every reduced update, replacing any horario the full
                ' overload had stored.
                xDB.Insere_Campo("horario_id", 1, TiposCampos.Inteiro)
                xDB.Insere_Campo("estado", CByte(DadosPessoa.Estado), TiposCampos.Inteiro)
                xDB.Insere_Campo("classificacao_id", DadosPessoa.ClassificacaoID, TiposCampos.Inteiro)
                xDB.Insere_Campo("validade_data_ini", DadosPessoa.ValidadeDataIni, TiposCampos.DataHora)
                xDB.Insere_Campo("validade_hora_ini", DadosPessoa.ValidadeHoraIni, TiposCampos.Texto)
                xDB.Insere_Campo("validade_data_fim", DadosPessoa.ValidadeDataFim, TiposCampos.DataHora)
                xDB.Insere_Campo("validade_hora_fim", DadosPessoa.ValidadeHoraFim, TiposCampos.Texto)
                xDB.Insere_Campo("obs", DadosPessoa.Obs, TiposCampos.Texto)
                xDB.Insere_Campo("nivel_id", DadosPessoa.NivelID, TiposCampos.Inteiro)
                xDB.Insere_Campo("sem_digital", DadosPessoa.SemDigital, TiposCampos.Logico)
                xDB.Insere_Campo("telefone", DadosPessoa.Telefone, TiposCampos.Texto)
                xDB.Insere_Campo("cpf", DadosPessoa.CPF, TiposCampos.Texto)
                If DadosPessoa.Filtro1ID <= 0 Then
                    xDB.Insere_Campo("filtro1_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro1_id", DadosPessoa.Filtro1ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro2ID <= 0 Then
                    xDB.Insere_Campo("filtro2_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro2_id", DadosPessoa.Filtro2ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro3ID <= 0 Then
                    xDB.Insere_Campo("filtro3_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro3_id", DadosPessoa.Filtro3ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro4ID <= 0 Then
                    xDB.Insere_Campo("filtro4_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro4_id", DadosPessoa.Filtro4ID, TiposCampos.Inteiro)
                End If
                If DadosPessoa.Filtro5ID <= 0 Then
                    xDB.Insere_Campo("filtro5_id", Nothing, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("filtro5_id", DadosPessoa.Filtro5ID, TiposCampos.Inteiro)
                End If
                xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("alteracao_data", Now, TiposCampos.DataHora)
                xDB.Insere_Where("id", PessoaID, TiposCampos.Inteiro)
                xDB.Atualiza()
                ' ---------------------------------------
                GeraLog(minhaSESSAO, 14, "ID " & PessoaID)
                ' ---------------------------------------
                RetorneiCode = ResultadoGravacaoPessoa.OK
            End If
            Return RetorneiCode
        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Function ExcluirPessoa(ByVal PessoaID As Integer) As ResultadoExclusaoPessoa
        ' Deletes a person only when no dependent rows exist: it checks eleven tables in a fixed
        ' order and returns the first matching code, then deletes rows in five child tables, the
        ' pessoas row and the photos, and writes a log entry.
        Try
            ' **************************************************************************
            ' Verifica restrição de cadastros
            Dim controleDeRestrições As RestricoesCadastros = New RestricoesCadastros(minhaSESSAO)
            ' **************************************************************************
            If controleDeRestrições.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Excluir) = True Then
                Return ResultadoExclusaoPessoa.OK
            End If
            ' **************************************************************************
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim RowsAffected As Integer
            ' Verifica o ID do usuário
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                ' Tested before any query, so nothing is deleted while the session has no user id.
                Return ResultadoExclusaoPessoa.UsuarioNaoEncontrado
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro dessa pessoa em acessos
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select id from eventos_acessos where pessoa_id = " & PessoaID.ToString, 1) = True Then
                ' First blocker wins: a person with both messages and receivables reports
                ' RegistrosEmMensagens, because mensagens is tested before contas_receber.
                Return ResultadoExclusaoPessoa.RegistrosEmAcessos
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro dessa pessoa em eventos_imagens
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select id from eventos_imagens where pessoa_id = " & PessoaID.ToString, 1) = True Then
                Return ResultadoExclusaoPessoa.RegistrosEmEventosImagens
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro dessa pessoa em avisos/processos
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select id from eventos_registros where pessoa_id = " & PessoaID.ToString, 1) = True Then
                Return ResultadoExclusaoPessoa.RegistrosEmAvisosProcessos
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro dessa pessoa em mensagens
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select id from mensagens where pessoa_id = " & PessoaID.ToString, 1) = True Then
                Return ResultadoExclusaoPessoa.RegistrosEmMensagens
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro do funcionário em pessoas_servicos
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select pessoa_id from pessoas_servicos where instrutor_id = " & PessoaID.ToString, 1) = True Then
                ' pessoas_servicos, servicos and turmas are tested on instrutor_id, blocking
                ' deletion of someone acting as instructor; the person's own pessoas_servicos rows
                ' by pessoa_id do not block and are deleted below.
                Return ResultadoExclusaoPessoa.RegistrosEmPessoasServicos
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro do funcionário em servicos
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select id from servicos where instrutor_id = " & PessoaID.ToString, 1) = True Then
                Return ResultadoExclusaoPessoa.RegistrosEmServicos
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro dessa pessoa em contas a receber
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select id from contas_receber where pessoa_id = " & PessoaID.ToString, 1) = True Then
                Return ResultadoExclusaoPessoa.RegistrosEmContasReceber
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro dessa pessoa em contas a pagar
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select id from contas_pagar where pessoa_id = " & PessoaID.ToString, 1) = True Then
                Return ResultadoExclusaoPessoa.RegistrosEmContasPagar
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro do funcionário em turmas
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select id from turmas where instrutor_id = " & PessoaID.ToString, 1) = True Then
                Return ResultadoExclusaoPessoa.RegistrosEmTurmas
            End If
            ' -----------------------------------------------------------------------
            ' Verifica se há algum registro dessa pessoa em contas_excluidas
            ' -----------------------------------------------------------------------
            If xDB.TemRegistros("select pessoa_id from contas_excluidas where pessoa_id = " & PessoaID.ToString, 1) = True Then
                Return ResultadoExclusaoPessoa.RegistrosEmContasExcluidas
            End If

            ' Fingerprint templates also block deletion; this method never removes
            ' pessoas_digitais rows.
            If xDB.TemRegistros("select id from pessoas_digitais where pessoa_id = " & PessoaID.ToString, 1) = True Then
                Return ResultadoExclusaoPessoa.RegistrosEmDigitais
            End If
            ' -----------------------------------------------------------------------
            xDB.Inicia_Delete("fichas_treino")
            ' Only after every check passes are the five dependent tables cleared by pessoa_id,
            ' before the pessoas row itself.
            xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro)
            xDB.Atualiza()

            xDB.Inicia_Delete("pessoas_hor_funcoes")
            xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro)
            xDB.Atualiza()

            xDB.Inicia_Delete("classificacao_historico")
            xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro)
            xDB.Atualiza()

            xDB.Inicia_Delete("pessoas_niveis")
            xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro)
            xDB.Atualiza()

            xDB.Inicia_Delete("pessoas_servicos")
            xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro)
            xDB.Atualiza()

            xDB.Inicia_Delete("pessoas")
            xDB.Insere_Where("id", PessoaID, TiposCampos.Inteiro)
            ' Atualiza returns the affected row count; 0 means no person had this ID, and the
            ' method returns before touching photos or the log.
            RowsAffected = xDB.Atualiza()
            ' ---------------------------------------
            If RowsAffected = 0 Then Return ResultadoExclusaoPessoa.RegistroNaoEncontrado
            ' -----------------------------------------------------------------------
            ' EXCLUI AS FOTOS
            If minhaSESSAO.LerConfig("SalvarImagensNoBancoDeDados") = "True" Then
                ' Photos live either in arquivo_fotos or as files, following the same
                ' SalvarImagensNoBancoDeDados setting that SalvaFoto and AbreFoto read.
                xDB.Inicia_Delete("arquivo_fotos")
                ' Keys are matched with LIKE on "ID-%", e.g. ID 42 removes keys starting with
                ' "42-" but not "421-", because the hyphen must follow the id.
                xDB.Insere_Where("chave", PessoaID & "-%", TiposCampos.Texto, " LIKE ")
                xDB.Atualiza()
            Else
                Dim Pasta As String = minhaSESSAO.LerConfig("PastaFotos")
                If Pasta = "" Then
                    ' Without a PastaFotos setting the default fotos folder under CaminhoApp is
                    ' used, as in SalvaFoto.
                    CriaDiretorioFotos(minhaSESSAO)
                    Pasta = minhaSESSAO.CaminhoApp & "fotos\"
                End If

                Dim arquivo As String
                ' The pattern for person 42 is "42-*.jpg", which removes every photo type such as
                ' 42-1.jpg and 42-2.jpg, in the top folder only.
                For Each arquivo In My.Computer.FileSystem.GetFiles(Pasta, FileIO.SearchOption.SearchTopLevelOnly, PessoaID.ToString & "-*.jpg")
                    File.Delete(arquivo)
                Next
            End If
            ' ---------------------------------------
            GeraLog(minhaSESSAO, 15, "ID " & PessoaID)

            Return ResultadoExclusaoPessoa.OK
        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Sub AlteraIdFichaTreinoImpressao(idPessoa As Integer, idFichaTreino As Integer)
        ' Stores which training sheet was printed last for the person; 0 clears the column to
        ' NULL.
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        xDB.Inicia_Update("pessoas")
        xDB.Insere_Where("id", idPessoa, TiposCampos.Inteiro)
        If idFichaTreino = 0 Then
            xDB.Insere_Campo("ult_ficha_treino_impressa", DBNull.Value, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("ult_ficha_treino_impressa", idFichaTreino, TiposCampos.Inteiro)
        End If
        xDB.Atualiza()
    End Sub
    ' ====================================================================================================
    Public Sub AlteraFichasTreinoImpressaoAlternado(idPessoa As Integer, ByRef idFichaTreino As Integer)
        ' Busca a última ficha impressa e pega seu ID
        Dim ciclo As String = ""
        ' Advances the person's last printed sheet to the next cycle and hands the chosen id back
        ' through idFichaTreino, which is 0, stored as NULL, when the person has no non-expired
        ' sheets.
        Dim dt As DataTable
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' The join returns a row only when the stored last printed id still names one of this
        ' person's fichas_treino rows; otherwise the rotation restarts from the first cycle
        ' through PegaIDNovoCiclo with an empty cycle.
        dt = xDB.RetornaTabela("SELECT ult_ficha_treino_impressa, ft.ciclo FROM Pessoas inner join fichas_treino ft on ft.pessoa_id = pessoas.id WHERE ft.id = pessoas.ult_ficha_treino_impressa and Pessoas.id = " & idPessoa.ToString, 0)
        If dt.Rows.Count > 0 Then
            idFichaTreino = CInt(dt.Rows(0)("ult_ficha_treino_impressa"))
            ciclo = dt.Rows(0)("ciclo").ToString
            ' Only the cycle text of the last sheet is carried forward; PegaIDNovoCiclo maps it to
            ' the next sheet's id, replacing the id read just above.
            idFichaTreino = PegaIDNovoCiclo(idPessoa, ciclo)
        Else
            idFichaTreino = PegaIDNovoCiclo(idPessoa, "")
        End If
        xDB.Inicia_Update("pessoas")
        xDB.Insere_Where("id", idPessoa, TiposCampos.Inteiro)
        If idFichaTreino = 0 Then
            xDB.Insere_Campo("ult_ficha_treino_impressa", DBNull.Value, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("ult_ficha_treino_impressa", idFichaTreino, TiposCampos.Inteiro)
        End If
        xDB.Atualiza()
    End Sub
    ' ====================================================================================================
    ' Pega o id do novo ciclo
    ' ====================================================================================================
    Public Function PegaIDNovoCiclo(idPessoa As Integer, Ciclo As String) As Integer
        ' Picks the next sheet in cycle order among the person's non-expired sheets: with sheets A
        ' (id 5), B (id 7) and C (id 9), an empty Ciclo gives 5, "A" gives 7, "C" wraps to 5 and
        ' an unknown cycle also gives 5; no sheets give 0.
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' The rotation order is the ascending ciclo order of the non-expired sheets; expired
        ' sheets never take part.
        Dim dtt As DataTable = xDB.RetornaTabela("SELECT id, ciclo FROM fichas_treino WHERE pessoa_id = " & idPessoa & " and vencida = " & xDB.BooleanSQL(False) & " order by ciclo")
        Dim i As Integer
        If dtt.Rows.Count = 0 Then Return 0
        If Ciclo = "" Then
            Return CInt(dtt.Rows(0)("id"))
        End If

        ' The loop stops one row short so i + 1 stays in range; a match on the last row falls
        ' through to the wrap-around return.
        For i = 0 To dtt.Rows.Count - 2
            If dtt.Rows(i)("ciclo").ToString = Ciclo.ToString Then
                Return CInt(dtt.Rows(i + 1)("id"))
            End If
        Next

        Return CInt(dtt.Rows(0)("id"))
    End Function
    ' ====================================================================================================
    ' Retorna o ID da última ficha impressa (ult_ficha_treino_impressa)
    ' ====================================================================================================
    Public Function RetornaIdUltimaFicha(ByVal pessoa_id As String) As String
        ' Returns ult_ficha_treino_impressa as text for one person; a NULL column gives an empty
        ' string through DBNull.ToString.
        Dim dtt As DataTable
        Dim strSQL As New System.Text.StringBuilder
        Dim xConsulta As Consultas = New Consultas(minhaSESSAO)

        strSQL.Length = 0
        strSQL.Append("select ult_ficha_treino_impressa ")
        strSQL.Append("from pessoas ")
        strSQL.Append("where id = ")
        ' Val and CLng turn the text into a number before it is concatenated, so "12abc" becomes
        ' 12 and non-numeric text becomes 0; an id with no row makes Rows(0) throw.
        strSQL.Append(CLng(Val(pessoa_id)))
        dtt = xConsulta.RetornaTabela(strSQL.ToString, 0, False)

        Return dtt.Rows(0).Item("ult_ficha_treino_impressa").ToString
    End Function
    ' ====================================================================================================
    Public Function LocalizarPessoa(ByVal NIdentificador As String, ByRef DadosPessoa As stuPESSOA) As Boolean
        ' Finds a person by identifier and fills DadosPessoa through LoadData; returns False,
        ' leaving DadosPessoa as it was, when AntiSQLIn rejects the text or no row matches.
        Try
            Dim Achei As Boolean
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim dtt As DataTable
            ' ---------------------------------------
            If xDB.AntiSQLIn(NIdentificador) Then Return False

            ' Same TiraZerosEsquerda normalisation the write paths apply before storing, so the
            ' compared forms match.
            NIdentificador = TiraZerosEsquerda(NIdentificador)
            ' ---------------------------------------
            xDB.PreparaSelectComando("SELECT * FROM Pessoas WHERE N_Identificador = @nidentificador")
            xDB.Insere_Parametro("@nidentificador", NIdentificador, TiposCampos.Texto)
            ' When several rows share the identifier, LoadData reads only the first.
            dtt = xDB.RetornaSelectComando
            If dtt.Rows.Count = 0 Then
                Achei = False
            Else
                LoadData(dtt, DadosPessoa)
                Achei = True
                dtt.Dispose()
            End If
            ' ---------------------------------------
            Return Achei
        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Function RetornaID(ByVal Campo As CamposPesquisa, ByVal Valor As String) As Integer
        ' Returns the id of the first person whose chosen column equals Valor, or 0 when none
        ' matches or AntiSQLIn rejects the text; with Nome, a name shared by several people yields
        ' whichever row comes first.
        Try
            Dim RetorneiID As Integer = 0
            Dim strSQL As New StringBuilder
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim dtt As DataTable
            ' ---------------------------------------
            If xDB.AntiSQLIn(Valor) Then Return 0
            ' ---------------------------------------
            If (Campo = CamposPesquisa.NIdentificador) Or (Campo = CamposPesquisa.NProvisorio) Then Valor = TiraZerosEsquerda(Valor)
            ' ---------------------------------------
            strSQL.Append("SELECT ID FROM pessoas WHERE ")
            ' The column name comes only from this Select Case, never from the caller's text; the
            ' value itself is bound as @valor.
            Select Case Campo
                Case CamposPesquisa.NIdentificador
                    strSQL.Append("n_identificador")
                Case CamposPesquisa.NFolha
                    strSQL.Append("n_folha")
                Case CamposPesquisa.NProvisorio
                    strSQL.Append("n_provisorio")
                Case CamposPesquisa.RG
                    strSQL.Append("rg")
                Case CamposPesquisa.CPF
                    strSQL.Append("cpf")
                Case CamposPesquisa.Nome
                    strSQL.Append("nome")
            End Select
            strSQL.Append(" = @valor")
            xDB.PreparaSelectComando(strSQL.ToString)
            xDB.Insere_Parametro("@valor", Valor, TiposCampos.Texto)
            dtt = xDB.RetornaSelectComando
            If dtt.Rows.Count <> 0 Then
                RetorneiID = CType(dtt.Rows(0).Item(0), Integer)
            End If
            dtt.Dispose()
            ' ---------------------------------------
            Return RetorneiID
        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Function RetornaNome(PessoaID As Integer) As String
        ' Returns the stored name for the id, or an empty string when no row exists.
        Try
            Dim RetorneiNome As String = ""
            Dim dtt As DataTable
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            xDB.PreparaSelectComando("SELECT nome FROM Pessoas WHERE id = @id")
            xDB.Insere_Parametro("@id", PessoaID, TiposCampos.Texto)
            dtt = xDB.RetornaSelectComando
            If dtt.Rows.Count <> 0 Then
                RetorneiNome = CStr(dtt.Rows(0).Item(0))
            End If
            dtt.Dispose()
            Return RetorneiNome
        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Function LocalizarPessoa(ByVal PessoaID As Integer, ByRef DadosPessoa As stuPESSOA) As Boolean
        ' Same as the identifier overload but by primary key, with no normalisation or text check,
        ' since the id is an Integer.
        Try
            Dim Achei As Boolean
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim dtt As DataTable
            ' ---------------------------------------
            dtt = xDB.RetornaTabela("SELECT * FROM Pessoas WHERE ID = " & PessoaID.ToString)
            If dtt.Rows.Count = 0 Then
                Achei = False
            Else
                LoadData(dtt, DadosPessoa)
                Achei = True
                dtt.Dispose()
            End If
            ' ---------------------------------------
            Return Achei
        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
#End Region
    ' ====================================================================================================
#Region "Rotinas de Tratamento da Fotos"
    ' ====================================================================================================
    Public Sub SalvaFoto(ByVal IDPessoa As Integer, ByVal IDTipoFoto As Integer, ByVal Foto As System.Drawing.Image)
        ' Stores a photo under the folder with the name IDPessoa-IDTipoFoto.jpg, e.g. person 42
        ' and type 1 give 42-1.jpg; in database mode the same path text is handed to
        ' IncluirImagemBD instead of being written to disk.
        Dim Caminho As String
        Dim Encriptar As Boolean
        ' Encriptar only selects database storage; this method does not encrypt the image bytes
        ' itself.
        If minhaSESSAO.LerConfig("SalvarImagensNoBancoDeDados") = "True" Then Encriptar = True
        ' ---------------------------------------
        Caminho = minhaSESSAO.LerConfig("PastaFotos")
        If Caminho = "" Then
            CriaDiretorioFotos(minhaSESSAO)
            Caminho = minhaSESSAO.CaminhoApp & "fotos\"
            ' The fotos folder is created only for file storage; database storage needs no folder.
            If Encriptar = False Then If Directory.Exists(minhaSESSAO.CaminhoApp & "fotos") = False Then Directory.CreateDirectory(minhaSESSAO.CaminhoApp & "fotos")
        End If
        If (Caminho.EndsWith("\") = False) Then Caminho &= "\"
        Caminho &= IDPessoa & "-" & IDTipoFoto & ".jpg"
        Try
            If Encriptar Then
                IncluirImagemBD(minhaSESSAO, Caminho, Foto)
            Else
                ' Any existing file is deleted first, so passing Foto as Nothing simply removes
                ' the stored photo.
                If File.Exists(Caminho) Then File.Delete(Caminho)
                If IsNothing(Foto) = False Then
                    Using Arquivo As New FileStream(Caminho, FileMode.Create)
                        ' The image is re-encoded as JPEG whatever its source format.
                        Foto.Save(Arquivo, Imaging.ImageFormat.Jpeg)
                    End Using
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ' ====================================================================================================
    Public Function AbreFoto(ByVal IDPessoa As Integer, ByVal IDTipoFoto As Integer) As System.Drawing.Image
        ' Builds the same path as SalvaFoto and must stay in step with it, or saved photos are not
        ' found; the image comes from RetornaImagemBD or AbrirImagem according to the same
        ' setting.
        Dim Caminho As String
        Dim Encriptar As Boolean = False
        If minhaSESSAO.LerConfig("SalvarImagensNoBancoDeDados") = "True" Then Encriptar = True
        ' ---------------------------------------
        Caminho = minhaSESSAO.LerConfig("PastaFotos")
        If Caminho = "" Then
            ' Unlike SalvaFoto, CriaDiretorioFotos is called here only for file storage.
            If Encriptar = False Then CriaDiretorioFotos(minhaSESSAO)
            Caminho = minhaSESSAO.CaminhoApp & "fotos\"
        End If
        If (Caminho.EndsWith("\") = False) Then Caminho &= "\"
        Caminho &= IDPessoa.ToString & "-" & IDTipoFoto.ToString & ".jpg"

        If Encriptar Then
            Return RetornaImagemBD(minhaSESSAO, Caminho)
        Else
            Return AbrirImagem(Caminho)
        End If
    End Function
    ' ====================================================================================================
#End Region
    ' ====================================================================================================
#Region "Rotinas de Tratamento da Tabela de PESSOAS_NUMEROS"
    ' ====================================================================================================
    Public Function AlterarNumero(ByVal PessoaID As Integer, ByVal Tipo As TiposNumero, ByVal NovoNumero As String, Optional ByVal ProvisaoInicio As Date = Nothing, Optional ByVal ProvisaoFim As Date = Nothing, Optional ByVal IgnorarConsistenciaDigitais As Boolean = False) As ResultadoGravacaoPessoa
        ' Changes one of a person's three numbers: Tipo picks n_identificador, n_folha or
        ' n_provisorio, duplicates are checked against other people only, the old value feeds
        ' AtualizaNumHistorico, and a single-column UPDATE and a log entry follow.
        Try
            Dim dtt As DataTable = New DataTable
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim RetorneiCode As ResultadoGravacaoPessoa
            Dim NumAntes As String
            Dim NumAntesFolha As String
            Dim NumAntesProvisorio As String


            ' Rejected text returns NIdentificadorCaracsInvalidos whatever Tipo is, before any
            ' other check.
            If xDB.AntiSQLIn(NovoNumero) Then Return ResultadoGravacaoPessoa.NIdentificadorCaracsInvalidos

            ' Checa se o registro existe
            ' ---------------------------------------
            If xDB.TemRegistros("SELECT ID FROM pessoas WHERE ID = " & PessoaID.ToString) = False Then RetorneiCode = ResultadoGravacaoPessoa.RegistroNaoEncontrado
            ' ---------------------------------------
            NovoNumero = TiraZerosEsquerda(NovoNumero)

            ' Clearing the identifier of a person with fingerprint templates is refused unless
            ' IgnorarConsistenciaDigitais is True; the duplicate checks below run only for a
            ' non-empty number, so this code stands.
            If Not IgnorarConsistenciaDigitais AndAlso NovoNumero = "" And Tipo = TiposNumero.NIdentificador AndAlso xDB.TemRegistros("select id from pessoas_digitais where pessoa_id = " & PessoaID.ToString, 1) Then
                RetorneiCode = ResultadoGravacaoPessoa.PerigoDigitaisCadastradas
            End If

            ' Folha numbers are compared only with n_folha; identifier and provisional numbers are
            ' compared with both number columns, Tipo picks which duplicate code to report, and
            ' the n_provisorio clash wins when both occur.
            If NovoNumero <> "" And Tipo = TiposNumero.NFolha Then
                If ExisteValorPessoa(xDB, "n_folha", NovoNumero, PessoaID) = True Then RetorneiCode = ResultadoGravacaoPessoa.NFolhaJaExistente
            ElseIf NovoNumero <> "" Then
                If ExisteValorPessoa(xDB, "n_identificador", NovoNumero, PessoaID) = True Then
                    ' ---------------------------------------
                    ' Erro de Duplicidade
                    If Tipo = TiposNumero.NIdentificador Then
                        RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNIdentificador
                    Else
                        RetorneiCode = ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNIdentificador
                    End If
                End If

                If ExisteValorPessoa(xDB, "n_provisorio", NovoNumero, PessoaID) = True Then
                    ' ---------------------------------------
                    ' Erro de Duplicidade
                    If Tipo = TiposNumero.NIdentificador Then
                        RetorneiCode = ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNProvisorio
                    Else
                        RetorneiCode = ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNProvisorio
                    End If
                End If
            End If

            ' Continues only when no check failed; a missing person leaves RegistroNaoEncontrado
            ' and nothing is written.
            If RetorneiCode = ResultadoGravacaoPessoa.OK Then
                ' Busca o número ANTES de ser alterado
                ' ---------------------------------------
                dtt = xDB.RetornaTabela("select n_identificador, n_provisorio, n_folha from pessoas where id = " & PessoaID)

                ' The old value of the chosen column is read before the UPDATE; a NULL counts as
                ' empty, which makes AtualizaNumHistorico skip closing any history row.
                If Tipo = TiposNumero.NIdentificador Then
                    If IsDBNull(dtt.Rows(0).Item("n_identificador")) Then
                        NumAntes = ""
                    Else
                        NumAntes = CType(dtt.Rows(0).Item("n_identificador"), String)
                    End If
                    ' Atualiza o histórico de identificador
                    AtualizaNumHistorico(PessoaID, NumAntes, NovoNumero, TiposNumero.NIdentificador)
                ElseIf Tipo = TiposNumero.NFolha Then
                    If IsDBNull(dtt.Rows(0).Item("n_folha")) Then
                        NumAntesFolha = ""
                    Else
                        NumAntesFolha = CType(dtt.Rows(0).Item("n_folha"), String)
                    End If
                    ' Atualiza o histórico de folha
                    AtualizaNumHistorico(PessoaID, NumAntesFolha, NovoNumero, TiposNumero.NFolha)
                Else
                    If IsDBNull(dtt.Rows(0).Item("n_provisorio")) Then
                        NumAntesProvisorio = ""
                    Else
                        NumAntesProvisorio = CType(dtt.Rows(0).Item("n_provisorio"), String)
                    End If
                    AtualizaNumHistorico(PessoaID, NumAntesProvisorio, NovoNumero, TiposNumero.NProvisorio)
                End If
                ' ---------------------------------------
                dtt.Dispose()
                ' ---------------------------------------
                xDB.Inicia_Update("pessoas")
                If Tipo = TiposNumero.NIdentificador Then
                    xDB.Insere_Campo("n_identificador", NovoNumero, TiposCampos.Texto)
                Else
                    If Tipo = TiposNumero.NFolha Then
                        xDB.Insere_Campo("n_folha", NovoNumero, TiposCampos.Texto)
                    Else
                        xDB.Insere_Campo("n_provisorio", NovoNumero, TiposCampos.Texto)
                        ' The provisional validity dates are written with the number; omitted
                        ' arguments default to Date.MinValue, which is then stored.
                        xDB.Insere_Campo("provisorio_inicio", ProvisaoInicio, TiposCampos.DataHora)
                        xDB.Insere_Campo("provisorio_fim", ProvisaoFim, TiposCampos.DataHora)
                    End If
                End If
                xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("alteracao_data", Now, TiposCampos.DataHora)
                xDB.Insere_Where("id", PessoaID, TiposCampos.Inteiro)
                xDB.Atualiza()
                ' ---------------------------------------
                GeraLog(minhaSESSAO, 14, "ID " & PessoaID)
                ' ---------------------------------------
                RetorneiCode = ResultadoGravacaoPessoa.OK
            End If
            Return RetorneiCode

        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Function SalvaLiberacaoImediata(PessoaID As Integer, Liberacao As Boolean, Optional SemLog As Boolean = False) As Boolean
        ' Sets liberacao_imediata for one person and returns True only when a row was updated; the
        ' log entry is written even when no row matched, unless SemLog is True.
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            xDB.Inicia_Update("pessoas")
            xDB.Insere_Campo("liberacao_imediata", Liberacao, TiposCampos.Logico)
            xDB.Insere_Where("id", PessoaID, TiposCampos.Inteiro)
            If xDB.Atualiza <> 0 Then
                SalvaLiberacaoImediata = True
            End If

            If SemLog = False Then
                GeraLog(minhaSESSAO, 76, "ID " & PessoaID)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ' ====================================================================================================
    Public Function SalvaUltimoAcessoEntrada(PessoaID As Integer, UltimoAcessoEntrada As Boolean) As Boolean
        ' Sets the last-access-was-entry flag through a stored procedure on SQL Server and on
        ' Oracle and Firebird, with a different procedure name for each group, and through a plain
        ' UPDATE on any other database.
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            If minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.SQLSERVER Then
                xDB.Inicia_StoredProcedure("spo_atualizar_ultimo_acesso_pessoas")
                xDB.Insere_Parametro("@Vultimo_acesso_entrada", UltimoAcessoEntrada, TiposCampos.Logico)
                xDB.Insere_Parametro("@Vid", PessoaID, TiposCampos.Inteiro)
            ElseIf minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.OracleMS Or minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.NativeOracle10 Or minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer Then
                xDB.Inicia_StoredProcedure("spo_at_ult_acesso_pessoa")
                xDB.Insere_Parametro("@Vultimo_acesso_entrada", UltimoAcessoEntrada, TiposCampos.Logico)
                xDB.Insere_Parametro("@Vid", PessoaID, TiposCampos.Inteiro)
            Else
                xDB.Inicia_Update("pessoas")
                xDB.Insere_Campo("Ultimo_Acesso_Entrada", UltimoAcessoEntrada, TiposCampos.Logico)
                xDB.Insere_Where("id", PessoaID, TiposCampos.Inteiro)
            End If
            ' Atualiza runs whichever command the branch above prepared; a zero count falls
            ' through and the function returns False.
            If xDB.Atualiza <> 0 Then
                Return True
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
    ' ====================================================================================================
    Public Function RetornaUltimoID() As Integer
        ' Gives the id of the row IncluirPessoa just inserted, so it belongs right after that
        ' INSERT; SQL Server uses the connection's own RetornaUltimoID for pessoas.id, other
        ' databases use the query below.
        Try
            Dim RetorneiUltimoID As Integer
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim dtt As DataTable
            ' ---------------------------------------
            If minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.SQLSERVER Then
                RetorneiUltimoID = xDB.RetornaUltimoID("pessoas", "id")
            Else
                ' The highest id among the people this user created, so one saved meanwhile by
                ' another user is not taken.
                xDB.PreparaSelectComando("SELECT id FROM Pessoas WHERE criacao_usu_id = @usuario_id order by id desc", 1)
                ' Only the first row is read, the highest id created by the session user; a user
                ' with no rows gets 0.
                xDB.Insere_Parametro("@usuario_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                dtt = xDB.RetornaSelectComando()
                If dtt.Rows.Count <> 0 Then RetorneiUltimoID = CInt(dtt.Rows(0).Item(0))
                dtt.Dispose()
            End If
            Return RetorneiUltimoID
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region
    ' ====================================================================================================
#Region "Rotinas de Tratamento da Tabela de PESSOAS_HOR_FUNCOES"
    ' ====================================================================================================
    Public Function IncluiHorarioFuncao(ByVal PessoaID As Integer, ByVal HorarioID As Integer, ByVal FuncaoID As Integer) As Boolean
        ' Adds one person, horario and funcao link and returns True when Atualiza reports a
        ' written row; the method makes no duplicate check.
        Dim Retorno As Integer
        Dim RetorneiOK As Boolean = False
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' ---------------------------------------
        xDB.Inicia_Insert("pessoas_hor_funcoes")
        xDB.Insere_Campo("pessoa_id", PessoaID, TiposCampos.Inteiro)
        xDB.Insere_Campo("horario_id", HorarioID, TiposCampos.Inteiro)
        xDB.Insere_Campo("funcao_id", FuncaoID, TiposCampos.Inteiro)
        Retorno = xDB.Atualiza()
        If Retorno <> 0 Then RetorneiOK = True
        ' ---------------------------------------
        Return RetorneiOK
    End Function
    ' ====================================================================================================
    Public Function ApagaHorarioFuncao(ByVal PessoaID As Integer) As Boolean
        ' Removes all horario and funcao links of the person; False means no row matched, not that
        ' the delete failed.
        Dim Retorno As Integer
        Dim RetorneiOK As Boolean = False
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' ---------------------------------------
        xDB.Inicia_Delete("pessoas_hor_funcoes")
        xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro)
        Retorno = xDB.Atualiza()
        If Retorno <> 0 Then RetorneiOK = True
        ' ---------------------------------------
        Return RetorneiOK
    End Function
    ''' <summary>
    ''' Removes only the links for one function of the person, filtered by both pessoa_id and
    ''' funcao_id.
    ''' </summary>
    Public Function ApagaHorarioFuncao(ByVal PessoaID As Integer, ByVal FuncaoID As Integer) As Boolean
        Dim Retorno As Integer
        Dim RetorneiOK As Boolean = False
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' ---------------------------------------
        xDB.Inicia_Delete("pessoas_hor_funcoes")
        xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro)
        xDB.Insere_Where("funcao_id", FuncaoID, TiposCampos.Inteiro)
        Retorno = xDB.Atualiza
        If Retorno <> 0 Then RetorneiOK = True
        ' ---------------------------------------
        Return RetorneiOK
    End Function
#End Region
    ' ====================================================================================================
#Region "Rotinas de Tratamento da Tabela de PESSOAS_PADROES"
    ' ====================================================================================================
    Public Structure stuPESSOA_PADRAO
        ''' <summary>
        ''' Default values for new people, stored in pessoas_padroes by SalvarPadroes and read back
        ''' by CarregarPadroes.
        ''' </summary>
        Public ClassificacaoID As Integer
        Public EmpresaID As Integer
        Public Estado As TipoEstadoPessoa
        Public HorarioID As Integer
        Public NivelID As Integer
        Public ValidadeDataIni As Date
        Public ValidadeHoraIni As String
        Public ValidadeDataFim As Date
        Public ValidadeHoraFim As String
        Public Obs As String
        Public SemDigital As Boolean
        Public Master As Boolean
    End Structure
    ' ====================================================================================================
    Public Function SalvarPadroes(ByVal DadosPessoa As stuPESSOA_PADRAO) As Boolean
        ' Replaces the default values in pessoas_padroes: the table is emptied, then one row
        ' inserted; any exception is swallowed and reported as False.
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim RetorneiOK As Boolean
            ' ---------------------------------------
            xDB.Inicia_Delete("pessoas_padroes")
            ' The delete has no WHERE, so after the insert below the table holds just the one row
            ' CarregarPadroes reads.
            xDB.Atualiza()
            ' ---------------------------------------
            If DadosPessoa.HorarioID = 0 Then DadosPessoa.HorarioID = 1
            ' Zero horario and nivel ids are saved as 1, the same value the write paths force for
            ' inactive people.
            If DadosPessoa.NivelID = 0 Then DadosPessoa.NivelID = 1
            ' ---------------------------------------
            xDB.Inicia_Insert("pessoas_padroes")
            xDB.Insere_Campo("classificacao_id", DadosPessoa.ClassificacaoID, TiposCampos.Inteiro)
            xDB.Insere_Campo("empresa_id", DadosPessoa.EmpresaID, TiposCampos.Inteiro)
            xDB.Insere_Campo("estado", CByte(DadosPessoa.Estado), TiposCampos.Inteiro)
            xDB.Insere_Campo("horario_id", DadosPessoa.HorarioID, TiposCampos.Inteiro)
            xDB.Insere_Campo("nivel_id", DadosPessoa.NivelID, TiposCampos.Inteiro)
            xDB.Insere_Campo("validade_data_ini", DadosPessoa.ValidadeDataIni, TiposCampos.DataHora)
            xDB.Insere_Campo("validade_hora_ini", DadosPessoa.ValidadeHoraIni, TiposCampos.Texto)
            xDB.Insere_Campo("validade_data_fim", DadosPessoa.ValidadeDataFim, TiposCampos.DataHora)
            xDB.Insere_Campo("validade_hora_fim", DadosPessoa.ValidadeHoraFim, TiposCampos.Texto)
            xDB.Insere_Campo("obs", DadosPessoa.Obs, TiposCampos.Texto)
            xDB.Insere_Campo("sem_digital", DadosPessoa.SemDigital, TiposCampos.Logico)
            xDB.Insere_Campo("master", DadosPessoa.Master, TiposCampos.Logico)
            xDB.Atualiza()
            ' ---------------------------------------
            RetorneiOK = True
            ' ---------------------------------------
            Return RetorneiOK
        Catch ex As Exception
            Return False
        End Try
    End Function
    ' ====================================================================================================
    Public Function CarregarPadroes(ByRef DadosPessoa As stuPESSOA_PADRAO) As Boolean
        ' Reads the first row of pessoas_padroes into DadosPessoa; NULL columns leave the caller's
        ' values as they were, so callers can pre-fill fallbacks, and an empty table returns False
        ' with nothing changed.
        Try
            Dim Achei As Boolean
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            ' -------------------
            Dim dtt As DataTable = xDB.RetornaTabela("SELECT * FROM Pessoas_padroes")
            With dtt
                If .Rows.Count <> 0 Then
                    If IsDBNull(.Rows(0).Item("empresa_id")) = False Then DadosPessoa.EmpresaID = CType(.Rows(0).Item("empresa_id"), Integer)
                    If IsDBNull(.Rows(0).Item("horario_id")) = False Then DadosPessoa.HorarioID = CType(.Rows(0).Item("horario_id"), Integer)
                    If IsDBNull(.Rows(0).Item("estado")) = False Then DadosPessoa.Estado = CType(.Rows(0).Item("estado"), TipoEstadoPessoa)
                    If IsDBNull(.Rows(0).Item("classificacao_id")) = False Then DadosPessoa.ClassificacaoID = CType(.Rows(0).Item("classificacao_id"), Integer)
                    If IsDBNull(.Rows(0).Item("validade_data_ini")) = False Then DadosPessoa.ValidadeDataIni = CType(.Rows(0).Item("validade_data_ini"), Date)
                    If IsDBNull(.Rows(0).Item("validade_hora_ini")) = False Then DadosPessoa.ValidadeHoraIni = CType(.Rows(0).Item("validade_hora_ini"), String)
                    If IsDBNull(.Rows(0).Item("validade_data_fim")) = False Then DadosPessoa.ValidadeDataFim = CType(.Rows(0).Item("validade_data_fim"), Date)
                    If IsDBNull(.Rows(0).Item("validade_hora_fim")) = False Then DadosPessoa.ValidadeHoraFim = CType(.Rows(0).Item("validade_hora_fim"), String)
                    If IsDBNull(.Rows(0).Item("obs")) = False Then DadosPessoa.Obs = CType(.Rows(0).Item("obs"), String)
                    If IsDBNull(.Rows(0).Item("nivel_id")) = False Then DadosPessoa.NivelID = CType(.Rows(0).Item("nivel_id"), Integer)
                    If IsDBNull(.Rows(0).Item("sem_digital")) = False Then DadosPessoa.SemDigital = CType(.Rows(0).Item("sem_digital"), Boolean)
                    If IsDBNull(.Rows(0).Item("master")) = False Then DadosPessoa.Master = CType(.Rows(0).Item("master"), Boolean)
                    Achei = True
                    .Dispose()
                Else
                    Achei = False
                End If
            End With
            Return Achei
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region
    ' ====================================================================================================
#Region "Rotinas P/ Criação do N_Identificador Automático"
    ' ====================================================================================================
    Public Function SugestaoNovoNIdentificador() As stuSUGESTAO_N_IDENTIFICADOR
        ' Suggests the next identifier. With a positive Sugestao_Quantidade_Digitos it finds the
        ' highest free number within that many digits, counting down from the maximum; otherwise
        ' it takes the highest stored identifier plus one. People with classificacao_id 1 or
        ' master set are left out of the scan.
        Dim RetorneiDados As New stuSUGESTAO_N_IDENTIFICADOR

        Try
            Dim MaiorNumero As Long
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim strSQL As New System.Text.StringBuilder
            Dim Proximo As Long
            Dim dtt As DataTable
            Dim QtdDigitos As Integer
            Dim DigitoAtual As Integer

            ' A missing or non-numeric setting becomes -1, meaning no digit limit.
            If Not Integer.TryParse(Me.minhaSESSAO.LerConfig("Sugestao_Quantidade_Digitos"), QtdDigitos) Then
                QtdDigitos = -1
            End If

            ' Busca último ID
            strSQL.Append("SELECT n_identificador FROM pessoas WHERE n_identificador is not null and classificacao_id <> 1 ")
            strSQL.Append(" AND master = ")
            strSQL.Append(xDB.BooleanSQL(False))

            If QtdDigitos > 0 Then
                ' LEN limits the scan to identifiers short enough for the limit, so longer ones
                ' never interrupt the countdown.
                strSQL.Append(" AND LEN(n_identificador) <= ")
                strSQL.Append(QtdDigitos)
            End If

            ' The numeric cast in ORDER BY is chosen per database so that "100" sorts above "99",
            ' which plain text ordering would reverse.
            If minhaSESSAO.TipoBancoDeDados = Comum.TiposBancoDeDados.SQLSERVER Or minhaSESSAO.TipoBancoDeDados = Comum.TiposBancoDeDados.SQLServerCE Then
                strSQL.Append(" ORDER BY CAST(n_identificador AS bigint) DESC")
            ElseIf minhaSESSAO.TipoBancoDeDados = Comum.TiposBancoDeDados.NativeOracle10 Or minhaSESSAO.TipoBancoDeDados = Comum.TiposBancoDeDados.OracleMS Then
                strSQL.Append(" ORDER BY CAST(n_identificador AS NUMBER) DESC")
            ElseIf minhaSESSAO.TipoBancoDeDados = Comum.TiposBancoDeDados.FirebirdServer Then
                strSQL.Append(" ORDER BY CAST(n_identificador AS NUMERIC) DESC")
            Else
                strSQL.Append(" ORDER BY val(n_identificador) DESC")
            End If

            MaiorNumero = 0
            DigitoAtual = 0

            If QtdDigitos > 0 Then
                ' Walks the descending list in step with a countdown from 10^QtdDigitos - 1: with
                ' 3 digits and stored 999, 998, 996, the countdown matches 999 and 998, then 997
                ' differs from 996, so 997 is suggested.
                dtt = xDB.RetornaTabela(strSQL.ToString)

                ' Vai de trás para frente, começando do maior para o menos possível
                For Proximo = CType(Math.Pow(10, QtdDigitos), Long) - 1 To 1 Step -1
                    ' Verifica se chegou ao final do datatable
                    ' ou se o próximo valor na lista não é mais o que deveria ser
                    ' Se não for, Será o próximo
                    If DigitoAtual >= dtt.Rows.Count OrElse Proximo <> CType(dtt.Rows(DigitoAtual)(0), Long) Then
                        ' Also exits when the list runs out, e.g. with only 999 stored the
                        ' countdown stops at 998.
                        Exit For
                    End If
                    DigitoAtual += 1
                Next

                MaiorNumero = Proximo
            Else
                ' Without a limit only the first row, the numerically highest identifier, is read;
                ' an empty table leaves 0, so the first suggestion is 1.
                dtt = xDB.RetornaTabela(strSQL.ToString, 1)

                If dtt.Rows.Count <> 0 Then
                    MaiorNumero = CType(dtt.Rows(0)(0), Long)
                End If

                ' Número a ser gerado é um a mais
                MaiorNumero += 1
            End If

            ' Se tem limite de dígitos, avisa ao usuário
            ' Se não tem limite, a conta pode extrapolar o valor do Int64
            ' mas não acho provável alguém ultrapassar 9,223,372,036,854,775,807 linhas
            If MaiorNumero.ToString.Length > QtdDigitos And QtdDigitos <> -1 Then
                RetorneiDados.MsgErro = "Não é possível identificar uma sugestão para o " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") & " pois o limite máximo de dígitos foi atingido"
                RetorneiDados.Erro = True
            Else
                RetorneiDados.Numero = MaiorNumero.ToString
            End If

            ' Read even after a digit-limit error, so the flag reflects the setting whenever no
            ' exception occurred.
            RetorneiDados.CopiarNFolha = Me.minhaSESSAO.LerConfig("Sugestao_Copiar_N_Folha").Equals("True")
            ' -------------------
        Catch ex As Exception
            ' Any failure, such as a non-numeric identifier whose conversion to Long throws, lands
            ' here and is reported through Erro and MsgErro instead of an exception.
            RetorneiDados.MsgErro = "Não foi possível identificar uma sugestão para o " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            RetorneiDados.Erro = True
        End Try

        Return RetorneiDados
    End Function
#End Region
    ' ====================================================================================================
#Region "Rotinas de Tratamentos de PESSOAS_NIVEIS"
    ' ====================================================================================================
    Public Sub IncluirNivelPessoa(ByVal PessoaID As Integer, ByVal NivelID As Integer)
        ' Adds one person-level link with no duplicate check; calling ApagarNiveisPessoa first and
        ' then adding each level replaces the whole set.
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' ---------------------------------------
        xDB.Inicia_Insert("pessoas_niveis")
        xDB.Insere_Campo("pessoa_id", PessoaID, TiposCampos.Inteiro)
        xDB.Insere_Campo("nivel_id", NivelID, TiposCampos.Inteiro)
        xDB.Atualiza()
        ' ---------------------------------------
    End Sub
    ' ====================================================================================================
    Public Sub ApagarNiveisPessoa(ByVal PessoaID As Integer)
        ' Removes every level link of the person; ExcluirPessoa also clears this table.
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' -------------------
        xDB.Inicia_Delete("pessoas_niveis")
        xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro)
        xDB.Atualiza()
        ' -------------------
    End Sub
    ' ====================================================================================================
    Public Function RetornaLigacoesNiveis(ByVal PessoaID As Integer) As String
        ' Builds a parenthesised, comma-separated list of the person's level ids, e.g. levels 3
        ' and 7 give "(3, 7)"; with no links the result is an empty string, not "()".
        Dim strLigacoes As New StringBuilder
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim dtt As DataTable = xDB.RetornaTabela("select nivel_id from pessoas_niveis where pessoa_id = " & PessoaID.ToString)
        Dim row As DataRow
        For Each row In dtt.Rows
            If strLigacoes.Length > 0 Then
                strLigacoes.Append(", ")
            End If
            strLigacoes.Append(row("nivel_id").ToString)
        Next
        If strLigacoes.Length > 0 Then
            strLigacoes.Insert(0, "(")
            strLigacoes.Append(")")
        End If
        ' -------------------
        Return strLigacoes.ToString
    End Function
#End Region

    Public Sub GravarAvisoEmObs(PessoaID As Integer, Aviso As String)
        ' Appends a notice to the person's obs only once: if the text already contains Aviso
        ' (ordinal, case-sensitive) nothing is written, otherwise it is joined with a space, e.g.
        ' "VIP" plus "Debt" gives "VIP Debt"; a missing person is ignored.
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Using dtt As DataTable = xDB.RetornaTabela("select obs from pessoas where id = " & PessoaID.ToString)
            If dtt.Rows.Count > 0 Then
                Dim obs As String = ""
                If dtt.Rows(0)("obs") IsNot DBNull.Value Then
                    obs = dtt.Rows(0)("obs").ToString
                End If
                If Not obs.Contains(Aviso) Then
                    If Not String.IsNullOrEmpty(obs) Then
                        obs &= " "
                    End If
                    obs &= Aviso
                    ' The cut keeps the start, so with a long existing obs the newly appended
                    ' notice can be lost.
                    If obs.Length > 1024 Then
                        obs = obs.Substring(0, 1024)
                    End If
                    xDB.Inicia_Update("pessoas")
                    xDB.Insere_Campo("obs", obs, TiposCampos.Texto)
                    xDB.Insere_Where("id", PessoaID, TiposCampos.Inteiro)
                    xDB.Atualiza()
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Keeps classificacao_historico as a chain of periods: on a change, the newest row for the
    ''' person gets today's date and HH:mm as its end, then an open row with the new classification
    ''' starts now; equal ids change nothing.
    ''' </summary>
    Private Sub AtualizaClassificacaoHistorico(PessoaID As Integer, ClassifIDAntes As Integer, ClassifIDDepois As Integer)

        If ClassifIDAntes = ClassifIDDepois Then Exit Sub

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        ' Caso já tivesse alguma classificação anterior
        ' Finaliza a última alteração com a data e hora
        Using dtt As DataTable = xDB.RetornaTabela("select id from classificacao_historico where pessoa_id = " & PessoaID.ToString & " order by id desc", 1)
            ' Closing comes before the insert because the newest row is found by highest id; after
            ' the insert that row would be the new one.
            If dtt.Rows.Count > 0 Then
                xDB.Inicia_Update("classificacao_historico")
                xDB.Insere_Campo("data_fim", System.DateTime.Now.Date, TiposCampos.DataHora)
                xDB.Insere_Campo("hora_fim", System.DateTime.Now.ToString("HH:mm"), TiposCampos.Texto)
                xDB.Insere_Where("id", CType(dtt.Rows(0)("id"), Integer), TiposCampos.Inteiro)
                xDB.Atualiza()
            End If
        End Using

        ' Inclui a nova classificação
        xDB.Inicia_Insert("classificacao_historico")
        xDB.Insere_Campo("pessoa_id", PessoaID, TiposCampos.Inteiro)
        xDB.Insere_Campo("classificacao_id", ClassifIDDepois, TiposCampos.Inteiro)
        xDB.Insere_Campo("data_inicio", System.DateTime.Now.Date, TiposCampos.DataHora)
        xDB.Insere_Campo("hora_inicio", System.DateTime.Now.ToString("HH:mm"), TiposCampos.Texto)
        ' End date and time stay empty so the next change can close this row.
        xDB.Insere_Campo("data_fim", Nothing, TiposCampos.DataHora)
        xDB.Insere_Campo("hora_fim", Nothing, TiposCampos.Texto)
        xDB.Atualiza()

    End Sub

    ''' <summary>
    ''' Keeps numeros_historico per number type: a non-empty old value closes the newest row of that
    ''' type with today's date and HH:mm, a non-empty new value opens a row, e.g. "123" to "" closes
    ''' the open row and adds none.
    ''' </summary>
    Private Sub AtualizaNumHistorico(ByVal IDPessoa As Integer, ByVal NumeroAntes As String, ByVal NumeroDepois As String, ByVal TipoNumero As TiposNumero)
        If (NumeroAntes = NumeroDepois) Then Exit Sub

        Dim PDigitais As New PessoasDigitais(minhaSESSAO)
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        ' Caso já tivesse algum valor anterior, caso tenha sido alterado o N Identificador
        ' Finaliza a última alteração com a data e hora
        Dim dtt As DataTable = xDB.RetornaTabela("SELECT * FROM numeros_historico WHERE pessoa_id = " & IDPessoa & " AND tipo_numero = " & CByte(TipoNumero) & " ORDER BY ID DESC", 1)
        ' With an empty old value there is nothing open to close, so a first number only inserts.
        If NumeroAntes.Length <> 0 And dtt.Rows.Count <> 0 Then
            xDB.Inicia_Update("numeros_historico")
            xDB.Insere_Campo("data_fim", Now.Date, TiposCampos.DataHora)
            xDB.Insere_Campo("hora_fim", Now.ToString("HH:mm"), TiposCampos.Texto)
            xDB.Insere_Where("id", dtt.Rows(0)("id"), TiposCampos.Inteiro, "=")
            xDB.Atualiza()
        End If
        dtt.Dispose()

        ' Inclui o valor posterior do N Identificador
        If NumeroDepois.Length <> 0 Then
            xDB.Inicia_Insert("numeros_historico")
            xDB.Insere_Campo("pessoa_id", IDPessoa, TiposCampos.Inteiro)
            xDB.Insere_Campo("numero", NumeroDepois, TiposCampos.Texto)
            xDB.Insere_Campo("tipo_numero", CByte(TipoNumero), TiposCampos.Inteiro)
            xDB.Insere_Campo("data_inicio", Now.Date, TiposCampos.DataHora)
            xDB.Insere_Campo("hora_inicio", Now.ToString("HH:mm"), TiposCampos.Texto)
            xDB.Atualiza()
        End If

        ' Identifier changes go to PessoasDigitais.AlterarNumeroTemplates, even when the new
        ' identifier is empty; folha and provisional changes never reach it.
        If TipoNumero = TiposNumero.NIdentificador Then
            PDigitais.AlterarNumeroTemplates(IDPessoa, NumeroDepois)
        End If

    End Sub
    ' ====================================================================================================
#Region "Rotinas Privadas"
    ' ====================================================================================================
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuPESSOA)
        ' Copies row 0 of xDT into Data; nullable columns are copied only when not NULL, so a NULL
        ' leaves what Data already held, while id, nome and the three Boolean columns read without
        ' a check must hold values. The table is disposed at the end, so callers must not use it
        ' afterwards.
        With xDT
            Data.ID = CType(.Rows(0).Item("id"), Integer)
            If IsDBNull(.Rows(0).Item("n_identificador")) = False Then Data.NIdentificador = CType(.Rows(0).Item("n_identificador"), String)
            Data.Nome = CType(.Rows(0).Item("nome"), String)
            If IsDBNull(.Rows(0).Item("rg")) = False Then Data.RG = CType(.Rows(0).Item("rg"), String)
            If IsDBNull(.Rows(0).Item("empresa_id")) = False Then Data.EmpresaID = CType(.Rows(0).Item("empresa_id"), Integer)
            If IsDBNull(.Rows(0).Item("horario_id")) = False Then Data.HorarioID = CType(.Rows(0).Item("horario_id"), Integer)
            If IsDBNull(.Rows(0).Item("estado")) = False Then
                Data.Estado = CType(.Rows(0).Item("estado"), TipoEstadoPessoa)
            End If
            If IsDBNull(.Rows(0).Item("classificacao_id")) = False Then Data.ClassificacaoID = CType(.Rows(0).Item("classificacao_id"), Integer)
            If IsDBNull(.Rows(0).Item("validade_data_ini")) = False Then Data.ValidadeDataIni = CType(.Rows(0).Item("validade_data_ini"), Date)
            If IsDBNull(.Rows(0).Item("validade_hora_ini")) = False Then Data.ValidadeHoraIni = CType(.Rows(0).Item("validade_hora_ini"), String)
            If IsDBNull(.Rows(0).Item("validade_data_fim")) = False Then Data.ValidadeDataFim = CType(.Rows(0).Item("validade_data_fim"), Date)
            If IsDBNull(.Rows(0).Item("validade_hora_fim")) = False Then Data.ValidadeHoraFim = CType(.Rows(0).Item("validade_hora_fim"), String)
            If IsDBNull(.Rows(0).Item("obs")) = False Then Data.Obs = CType(.Rows(0).Item("obs"), String)
            If IsDBNull(.Rows(0).Item("nivel_id")) = False Then Data.NivelID = CType(.Rows(0).Item("nivel_id"), Integer)
            If IsDBNull(.Rows(0).Item("sem_digital")) = False Then Data.SemDigital = CType(.Rows(0).Item("sem_digital"), Boolean)
            ' --------------------------------------------------------------------------------------------
            If IsDBNull(.Rows(0).Item("endereco")) = False Then Data.Endereco = CType(.Rows(0).Item("endereco"), String)
            If IsDBNull(.Rows(0).Item("bairro")) = False Then Data.Bairro = CType(.Rows(0).Item("bairro"), String)
            If IsDBNull(.Rows(0).Item("cidade")) = False Then Data.Cidade = CType(.Rows(0).Item("cidade"), String)
            If IsDBNull(.Rows(0).Item("cep")) = False Then Data.Cep = CType(.Rows(0).Item("cep"), String)
            If IsDBNull(.Rows(0).Item("uf")) = False Then Data.UF = CType(.Rows(0).Item("uf"), String)
            If IsDBNull(.Rows(0).Item("pais")) = False Then Data.Pais = CType(.Rows(0).Item("pais"), String)
            If IsDBNull(.Rows(0).Item("telefone")) = False Then Data.Telefone = CType(.Rows(0).Item("telefone"), String)
            If IsDBNull(.Rows(0).Item("celular")) = False Then Data.Celular = CType(.Rows(0).Item("celular"), String)
            If IsDBNull(.Rows(0).Item("cpf")) = False Then Data.CPF = CType(.Rows(0).Item("cpf"), String)
            If IsDBNull(.Rows(0).Item("nascimento")) = False Then Data.Nascimento = CType(.Rows(0).Item("nascimento"), Date)
            If IsDBNull(.Rows(0).Item("email")) = False Then Data.EMail = CType(.Rows(0).Item("email"), String)
            If IsDBNull(.Rows(0).Item("senha")) = False Then Data.Senha = CType(.Rows(0).Item("senha"), String)
            If IsDBNull(.Rows(0).Item("nome_pai")) = False Then Data.NomePai = CType(.Rows(0).Item("nome_pai"), String)
            If IsDBNull(.Rows(0).Item("nome_mae")) = False Then Data.NomeMae = CType(.Rows(0).Item("nome_mae"), String)
            If IsDBNull(.Rows(0).Item("cargo")) = False Then Data.Cargo = CType(.Rows(0).Item("cargo"), String)
            If IsDBNull(.Rows(0).Item("empresanome")) = False Then Data.EmpresaNome = CType(.Rows(0).Item("empresanome"), String)
            If IsDBNull(.Rows(0).Item("empresafone")) = False Then Data.EmpresaFone = CType(.Rows(0).Item("empresafone"), String)
            If IsDBNull(.Rows(0).Item("ramal")) = False Then Data.Ramal = CType(.Rows(0).Item("ramal"), String)
            ' --------------------------------------------------------------------------------------------
            If IsDBNull(.Rows(0).Item("n_folha")) = False Then Data.NFolha = CType(.Rows(0).Item("n_folha"), String)
            If IsDBNull(.Rows(0).Item("rg_exped")) = False Then Data.RGExped = CType(.Rows(0).Item("rg_exped"), Date)
            If IsDBNull(.Rows(0).Item("rg_ssp")) = False Then Data.RGSSP = CType(.Rows(0).Item("rg_ssp"), String)
            If IsDBNull(.Rows(0).Item("naturalidade")) = False Then Data.Naturalidade = CType(.Rows(0).Item("naturalidade"), String)
            If IsDBNull(.Rows(0).Item("estado_civil_id")) = False Then Data.EstadoCivilID = CType(.Rows(0).Item("estado_civil_id"), Integer)
            If IsDBNull(.Rows(0).Item("sexo_masculino")) = False Then Data.SexoMasculino = CType(.Rows(0).Item("sexo_masculino"), Boolean)
            If IsDBNull(.Rows(0).Item("n_provisorio")) = False Then Data.NProvisorio = CType(.Rows(0).Item("n_provisorio"), String)
            If IsDBNull(.Rows(0).Item("provisorio_inicio")) = False Then Data.ProvisorioInicio = CType(.Rows(0).Item("provisorio_inicio"), Date)
            If IsDBNull(.Rows(0).Item("provisorio_fim")) = False Then Data.ProvisorioFim = CType(.Rows(0).Item("provisorio_fim"), Date)

            If IsDBNull(.Rows(0).Item("master")) = False Then Data.Master = CType(.Rows(0).Item("master"), Boolean)
            If IsDBNull(.Rows(0).Item("liberacao_imediata")) = False Then Data.LiberacaoImediata = CType(.Rows(0).Item("liberacao_imediata"), Boolean)
            If IsDBNull(.Rows(0).Item("Ultimo_Acesso_entrada")) = False Then Data.UltimoAcessoEntrada = CType(.Rows(0).Item("Ultimo_Acesso_entrada"), Boolean)

            If IsDBNull(.Rows(0).Item("filtro1_id")) = False Then Data.Filtro1ID = CType(.Rows(0).Item("filtro1_id"), Integer)
            If IsDBNull(.Rows(0).Item("filtro2_id")) = False Then Data.Filtro2ID = CType(.Rows(0).Item("filtro2_id"), Integer)
            If IsDBNull(.Rows(0).Item("filtro3_id")) = False Then Data.Filtro3ID = CType(.Rows(0).Item("filtro3_id"), Integer)
            If IsDBNull(.Rows(0).Item("filtro4_id")) = False Then Data.Filtro4ID = CType(.Rows(0).Item("filtro4_id"), Integer)
            If IsDBNull(.Rows(0).Item("filtro5_id")) = False Then Data.Filtro5ID = CType(.Rows(0).Item("filtro5_id"), Integer)

            If IsDBNull(.Rows(0).Item("id_externo")) = False Then Data.IDExterno = CType(.Rows(0).Item("id_externo"), Integer)
            ' --------------------------------------------------------------------------------------------
            If IsDBNull(.Rows(0).Item("h7x_configs")) = False Then Data.H7xConfig = CType(.Rows(0).Item("h7x_configs"), String)
            If IsDBNull(.Rows(0).Item("processo_id_liberado")) = False Then Data.ProcessoLiberadoID = CType(.Rows(0).Item("processo_id_liberado"), Integer)
            If IsDBNull(.Rows(0).Item("processo_id_negado")) = False Then Data.ProcessoNegadoID = CType(.Rows(0).Item("processo_id_negado"), Integer)
            ' --------------------------------------------------------------------------------------------------
            If IsDBNull(.Rows(0).Item("criacao_usu_id")) = False Then Data.ControleReg.CriacaoIDUsuario = CType(.Rows(0).Item("criacao_usu_id"), Integer)
            If IsDBNull(.Rows(0).Item("criacao_data")) = False Then Data.ControleReg.CriacaoData = CType(.Rows(0).Item("criacao_data"), Date)
            If IsDBNull(.Rows(0).Item("alteracao_usu_id")) = False Then Data.ControleReg.AlteracaoIDUsuario = CType(.Rows(0).Item("alteracao_usu_id"), Integer)
            If IsDBNull(.Rows(0).Item("alteracao_data")) = False Then Data.ControleReg.AlteracaoData = CType(.Rows(0).Item("alteracao_data"), Date)
            ' -------------------------------------------------------------------------------
            Data.NaoUtilizarTeclado = CType(.Rows(0).Item("n_utilizar_teclado"), Boolean)
            Data.GerarBoletoAutomaticamente = CType(.Rows(0).Item("gerar_boleto_auto"), Boolean)
            Data.UsarEnderecoCobranca = CType(.Rows(0).Item("usar_endereco_cobranca"), Boolean)

            If .Rows(0).Item("cobranca_endereco") IsNot DBNull.Value Then Data.CobrancaEndereco = .Rows(0).Item("cobranca_endereco").ToString
            If .Rows(0).Item("cobranca_bairro") IsNot DBNull.Value Then Data.CobrancaBairro = .Rows(0).Item("cobranca_bairro").ToString
            If .Rows(0).Item("cobranca_cidade") IsNot DBNull.Value Then Data.CobrancaCidade = .Rows(0).Item("cobranca_cidade").ToString
            If .Rows(0).Item("cobranca_uf") IsNot DBNull.Value Then Data.CobrancaUF = .Rows(0).Item("cobranca_uf").ToString
            If .Rows(0).Item("cobranca_cep") IsNot DBNull.Value Then Data.CobrancaCEP = .Rows(0).Item("cobranca_cep").ToString
            If .Rows(0).Item("conta_boleto_id") IsNot DBNull.Value Then Data.ContaBoletoID = CInt(.Rows(0).Item("conta_boleto_id"))

            ' senha_consumo is the only column reset when NULL, to String.Empty; stored text that
            ' is not valid Base64 makes Convert.FromBase64String throw out of the lookup.
            If .Rows(0).Item("senha_consumo") IsNot DBNull.Value Then
                Data.SenhaConsumo = DecryptData(.Rows(0).Item("senha_consumo").ToString)
            Else
                Data.SenhaConsumo = String.Empty
            End If

            .Dispose()
        End With
    End Sub
    ' ====================================================================================================
    Private Function Checa_Dados(ByRef DadosPessoa As stuPESSOA, ByRef xDB As IDBConnection) As ResultadoGravacaoPessoa
        ' Validates before any write and returns the first failing code, in this order: name,
        ' identifier equal to provisional, date order, AntiSQLIn on each text field, required ids,
        ' SmallDate range, then the session user. Nome is trimmed and written back ByRef, so "
        ' Ana " is saved as "Ana" and an all-space name gives NomeVazio.
        If Not String.IsNullOrEmpty(DadosPessoa.Nome) Then DadosPessoa.Nome = DadosPessoa.Nome.Trim
        If String.IsNullOrEmpty(DadosPessoa.Nome) Then Return ResultadoGravacaoPessoa.NomeVazio

        If Not String.IsNullOrEmpty(DadosPessoa.NIdentificador) And Not String.IsNullOrEmpty(DadosPessoa.NProvisorio) Then
            ' Ignores case and surrounding spaces, so "a12" and " A12" clash; the Length test
            ' keeps two all-space values from counting as equal.
            If DadosPessoa.NIdentificador.Trim.ToUpper.Equals(DadosPessoa.NProvisorio.Trim.ToUpper) And DadosPessoa.NIdentificador.Trim.Length > 0 Then Return ResultadoGravacaoPessoa.NIdentificadorIgualProvisorio
        End If

        ' Date.MinValue on both sides passes, so unset dates are allowed; only a start later than
        ' its end fails.
        If DadosPessoa.ValidadeDataIni > DadosPessoa.ValidadeDataFim Then Return ResultadoGravacaoPessoa.InconsistenciaDatasValidade
        If DadosPessoa.ProvisorioInicio > DadosPessoa.ProvisorioFim Then Return ResultadoGravacaoPessoa.InconsistenciaDatasProvisorio

        If xDB.AntiSQLIn(DadosPessoa.NIdentificador) Then Return ResultadoGravacaoPessoa.NIdentificadorCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Nome) Then Return ResultadoGravacaoPessoa.NomeCaracsInvalidos

        If xDB.AntiSQLIn(DadosPessoa.CobrancaBairro) Then Return ResultadoGravacaoPessoa.CobrancaBairroCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.CobrancaCEP) Then Return ResultadoGravacaoPessoa.CobrancaCEPCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.CobrancaCidade) Then Return ResultadoGravacaoPessoa.CobrancaCidadeCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.CobrancaEndereco) Then Return ResultadoGravacaoPessoa.CobrancaEnderecoCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.CobrancaUF) Then Return ResultadoGravacaoPessoa.CobrancaEstadoCaracsInvalidos

        If xDB.AntiSQLIn(DadosPessoa.RG) Then Return ResultadoGravacaoPessoa.RGCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.ValidadeHoraIni) Then Return ResultadoGravacaoPessoa.ValidadeHoraIniCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.ValidadeHoraFim) Then Return ResultadoGravacaoPessoa.ValidadeHoraFimCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Obs) Then Return ResultadoGravacaoPessoa.OBSCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Endereco) Then Return ResultadoGravacaoPessoa.EnderecoCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Bairro) Then Return ResultadoGravacaoPessoa.BairroCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Cidade) Then Return ResultadoGravacaoPessoa.CidadeCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Cep) Then Return ResultadoGravacaoPessoa.CepCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.UF) Then Return ResultadoGravacaoPessoa.UFCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Pais) Then Return ResultadoGravacaoPessoa.PaisCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Telefone) Then Return ResultadoGravacaoPessoa.TelefoneCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Celular) Then Return ResultadoGravacaoPessoa.CelularCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.CPF) Then Return ResultadoGravacaoPessoa.CPFCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.EMail) Then Return ResultadoGravacaoPessoa.EmailCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Senha) Then Return ResultadoGravacaoPessoa.SenhaCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.NomePai) Then Return ResultadoGravacaoPessoa.NomePaiCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.NomeMae) Then Return ResultadoGravacaoPessoa.NomeMaeCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Cargo) Then Return ResultadoGravacaoPessoa.CargoCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.EmpresaNome) Then Return ResultadoGravacaoPessoa.EmpresaNomeCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.EmpresaFone) Then Return ResultadoGravacaoPessoa.EmpresaFoneCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Ramal) Then Return ResultadoGravacaoPessoa.RamalCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.NFolha) Then Return ResultadoGravacaoPessoa.NFolhaCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.RGSSP) Then Return ResultadoGravacaoPessoa.RGSSPCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Naturalidade) Then Return ResultadoGravacaoPessoa.NaturalidadeCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.NProvisorio) Then Return ResultadoGravacaoPessoa.NProvisorioCaracsInvalidos
        ' 0 and Integer.MinValue both count as unset ids; EstadoCivilID is only tested against 0.
        If DadosPessoa.EmpresaID = 0 Or DadosPessoa.EmpresaID = Integer.MinValue Then Return ResultadoGravacaoPessoa.EmpresaIDVazia
        If DadosPessoa.HorarioID = 0 Or DadosPessoa.HorarioID = Integer.MinValue Then Return ResultadoGravacaoPessoa.HorarioIDVazio
        If DadosPessoa.ClassificacaoID = 0 Or DadosPessoa.ClassificacaoID = Integer.MinValue Then Return ResultadoGravacaoPessoa.ClassificacaoIDVazia
        If DadosPessoa.NivelID = 0 Or DadosPessoa.NivelID = Integer.MinValue Then Return ResultadoGravacaoPessoa.NivelIDVazio
        If DadosPessoa.EstadoCivilID = 0 Then Return ResultadoGravacaoPessoa.EstadoCivilIDVazio
        If xDB.AntiSQLIn(DadosPessoa.SenhaConsumo) Then Return ResultadoGravacaoPessoa.SenhaConsumoCaracteresInvalidos

        ' TestaPeriodoSmallDate runs only when both validity dates are set, so a single set date
        ' is not range-checked.
        If DadosPessoa.ValidadeDataIni <> Date.MinValue And DadosPessoa.ValidadeDataFim <> Date.MinValue Then
            If TestaPeriodoSmallDate(DadosPessoa.ValidadeDataIni) = False Then Return ResultadoGravacaoPessoa.InconsistenciaDatasValidade
            If TestaPeriodoSmallDate(DadosPessoa.ValidadeDataFim) = False Then Return ResultadoGravacaoPessoa.InconsistenciaDatasValidade
        End If

        ' Verifica o ID do usuário
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoPessoa.UsuarioNaoEncontrado

        Return ResultadoGravacaoPessoa.OK
    End Function
    ' ====================================================================================================
    Private Function Checa_Dados(ByRef DadosPessoa As stuPESSOA_REDUZIDO, ByRef xDB As IDBConnection) As ResultadoGravacaoPessoa
        ' Reduced check with the same first-failure order over fewer fields: no date-order check,
        ' no HorarioID or EstadoCivilID requirement and no provisional comparison, ending with the
        ' session user test.
        If Not String.IsNullOrEmpty(DadosPessoa.Nome) Then DadosPessoa.Nome = DadosPessoa.Nome.Trim
        If String.IsNullOrEmpty(DadosPessoa.Nome) Then Return ResultadoGravacaoPessoa.NomeVazio

        If xDB.AntiSQLIn(DadosPessoa.NIdentificador) Then Return ResultadoGravacaoPessoa.NIdentificadorCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Nome) Then Return ResultadoGravacaoPessoa.NomeCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.RG) Then Return ResultadoGravacaoPessoa.RGCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.ValidadeHoraFim) Then Return ResultadoGravacaoPessoa.ValidadeHoraFimCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Obs) Then Return ResultadoGravacaoPessoa.OBSCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.Telefone) Then Return ResultadoGravacaoPessoa.TelefoneCaracsInvalidos
        If xDB.AntiSQLIn(DadosPessoa.CPF) Then Return ResultadoGravacaoPessoa.CPFCaracsInvalidos

        If DadosPessoa.EmpresaID = 0 Or DadosPessoa.EmpresaID = Integer.MinValue Then Return ResultadoGravacaoPessoa.EmpresaIDVazia
        If DadosPessoa.ClassificacaoID = 0 Or DadosPessoa.ClassificacaoID = Integer.MinValue Then Return ResultadoGravacaoPessoa.ClassificacaoIDVazia
        If DadosPessoa.NivelID = 0 Or DadosPessoa.NivelID = Integer.MinValue Then Return ResultadoGravacaoPessoa.NivelIDVazio

        If DadosPessoa.ValidadeDataIni <> Date.MinValue And DadosPessoa.ValidadeDataFim <> Date.MinValue Then
            If TestaPeriodoSmallDate(DadosPessoa.ValidadeDataIni) = False Then Return ResultadoGravacaoPessoa.InconsistenciaDatasValidade
            If TestaPeriodoSmallDate(DadosPessoa.ValidadeDataFim) = False Then Return ResultadoGravacaoPessoa.InconsistenciaDatasValidade
        End If
        ' Verifica o ID do usuário
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoPessoa.UsuarioNaoEncontrado

        Return ResultadoGravacaoPessoa.OK
    End Function
    ' ====================================================================================================
    Private Function TestaNumeroJaExiste(ByVal xDB As IDBConnection, ByVal NIdentificador As String) As Boolean
        ' True when any person, this one included, holds the number in n_identificador or
        ' n_provisorio; no id is excluded, so it fits numbers not yet saved on the row being
        ' tested.
        Dim Achei As Boolean
        If ExisteValorPessoa(xDB, "n_identificador", NIdentificador) = True Then Achei = True
        If ExisteValorPessoa(xDB, "n_provisorio", NIdentificador) = True Then Achei = True

        Return Achei
    End Function
    ' ====================================================================================================
    Private Function ExisteValorPessoa(ByVal xDB As IDBConnection, ByVal Coluna As String, ByVal Valor As String, Optional ByVal IgnorarID As Integer? = Nothing) As Boolean
        ' Coluna is concatenated into the SQL while Valor is bound as @valor, so Coluna must be
        ' one of the fixed column names used in this class; IgnorarID excludes that row, which
        ' lets an edit keep its own values.
        Dim strSQL As String = "SELECT ID FROM pessoas WHERE " & Coluna & " = @valor"
        If IgnorarID.HasValue Then strSQL &= " AND ID <> @id"
        xDB.PreparaSelectComando(strSQL)
        xDB.Insere_Parametro("@valor", Valor, TiposCampos.Texto)
        If IgnorarID.HasValue Then xDB.Insere_Parametro("@id", IgnorarID.Value, TiposCampos.Inteiro)
        Using dtt As DataTable = xDB.RetornaSelectComando
            Return dtt.Rows.Count <> 0
        End Using
    End Function
    ' ====================================================================================================
    Private Function EncryptData(ByVal xDATA As String) As String
        ' Empty input returns empty without encrypting; the write paths in this class already
        ' store Nothing for empty passwords before calling here.
        If xDATA = "" Then Return ""

        Dim DES As New TripleDESCryptoServiceProvider
        Dim md5 As New MD5CryptoServiceProvider
        Dim Encryptor As ICryptoTransform
        Dim ASCII As New ASCIIEncoding
        Dim b() As Byte

        ' The key is the 16-byte MD5 of minhaChave in ASCII, used as a TripleDES key in ECB mode
        ' with the provider's default padding; the UTF-8 bytes are encrypted and returned as
        ' Base64, and DecryptData must use the same key, mode and encodings.
        DES.Key = md5.ComputeHash(ASCII.GetBytes(minhaChave))
        DES.Mode = CipherMode.ECB
        Encryptor = DES.CreateEncryptor
        b = System.Text.Encoding.UTF8.GetBytes(xDATA)
        Return Convert.ToBase64String(Encryptor.TransformFinalBlock(b, 0, b.Length))
    End Function
    ' ====================================================================================================
    Private Function DecryptData(ByVal xDATA As String) As String
        ' Reverses EncryptData: Base64 to bytes, decryption with the same MD5-derived key and ECB
        ' mode, then UTF-8 text.
        If xDATA = "" Then Return ""

        Dim DES As New TripleDESCryptoServiceProvider
        Dim md5 As New MD5CryptoServiceProvider
        Dim Decryptor As ICryptoTransform
        Dim b() As Byte

        ' Encoding.ASCII here and the ASCIIEncoding instance in EncryptData give the same key
        ' bytes.
        DES.Key = md5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(minhaChave))
        DES.Mode = CipherMode.ECB
        Decryptor = DES.CreateDecryptor
        b = Convert.FromBase64String(xDATA)
        Return System.Text.Encoding.UTF8.GetString(Decryptor.TransformFinalBlock(b, 0, b.Length))
    End Function
#End Region
    ' ====================================================================================================
End Class
