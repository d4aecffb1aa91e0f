Imports Proveu.Comunicador
Imports System.IO
Imports Galnelia.Comum.Equipamentos

Public Class ProveuAcesso
    Implements IEquipamentoOffline

    ''' <summary>
    ''' Cap checked in EnviarPessoasConfiguracoes against the number of prepared lines plus one.
    ''' </summary>
    Public Const LIMITE_LISTA_USUARIOS As Integer = 12611

    ''' <summary>
    ''' When True, Conectar returns success at once and Desconectar does nothing. Offline operations
    ''' then reuse the Comunicador object and prvINDICE already set up by the online session instead
    ''' of creating and releasing their own.
    ''' </summary>
    Public ComunicandoOffineDuranteOnline As Boolean

    Public Event Mensagem(ByVal Msg As String) Implements IEquipamentoOffline.Mensagem
    ''' <summary>
    ''' Raised on a new thread from OnSolicitarAcesso. indiceProveu is the Comunicador's equipment
    ''' index, which RespondeOnline expects back to answer the request; idEquipamento is the
    ''' database ID used in the SQL of this class.
    ''' </summary>
    Public Event RegistroOnline(ByVal indiceProveu As Integer, ByVal idEquipamento As Integer, ByVal numeroCracha As String, ByVal periferico As TiposPerifericos, ByVal operacao As TipoSentidoProveu, ByVal dataHora As String, ByVal crachaMestre As String)
    ''' <summary>
    ''' Raised on its own thread when the Comunicador reports an access status. The Integer it
    ''' receives is converted to TipoStatusProveu by position, so 0 is FalhaValidacaoBiometrica and
    ''' 4 is DesistenciaDeAcesso.
    ''' </summary>
    Public Event StatusOnline(ByVal EquipamentoID As Integer, ByVal status As TipoStatusProveu)
    ''' <summary>
    ''' Raised from a separate thread: with True after a successful connect in LigaOnline or
    ''' ReconectaOnline, and with False when OnDesconecta fires.
    ''' </summary>
    Public Event MudouEstadoOnline(ByVal Conectado As Boolean, ByVal EquipamentoID As Integer)
    ''' <summary>
    ''' Raised only when the collection done right after an online connect left records in that
    ''' equipment's list in ListaDadosOffline.
    ''' </summary>
    Public Event ExistemRegistrosOffline(ByVal EquipamentoID As Integer)

    ''' <summary>
    ''' Codes returned as Integer by the Comunicador calls and compared with these members, so every
    ''' number must match the library. Members without an explicit value take the previous value
    ''' plus one, so inserting or reordering one shifts every implicit value after it.
    ''' </summary>
    Public Enum TipoErroFuncoes
        'COMUNS
        ' Se executou o comando com sucesso
        RETORNO_OK = 0
        ' Para todos os comandos
        ERRO_DLL_NAO_INICIALIZADA      '= 1,
        ERRO                           ' = 2,
        TIMEOUT                        ' = 3,
        ERRO_INICIALIZADA              ' = 4
        ' Gerenciamento de Rede
        ERRO_LISTAR_EQUIPAMENTOS = 16
        ERRO_INICIAR_LOG = 18
        ''' <summary>
        ''' ERRO_NS_INVALIDO through ERRO_EQUIPAMENTO_NAOLOCALIZADO get 19 to 24 by position after
        ''' the explicit 18.
        ''' </summary>
        ERRO_NS_INVALIDO
        ERRO_IP_INVALIDO
        ERRO_ADICIONAR_EQUIPAMENTO
        ERRO_EQUIPAMENTO_EXISTENTE
        ERRO_REMOVER_EQUIPAMENTO
        ERRO_EQUIPAMENTO_NAOLOCALIZADO
        ''' <summary>
        ''' The explicit 48 breaks the sequence; ERRO_CONECTAR_EQUIPAMENTO below takes 25, right
        ''' after ERRO_EQUIPAMENTO_NAOLOCALIZADO at 24.
        ''' </summary>
        ERRO_EQUIPAMENTO_DUPLICADO = 48
        ' Conectar
        ERRO_CONECTAR_EQUIPAMENTO = 25
        ERRO_EQUIPAMENTO_CONECTADO = 32
        ''' <summary>
        ''' From here to ERRO_EQUIPAMENTO_SENHAINVALIDA the values run 33 to 39 by position.
        ''' </summary>
        ERRO_EQUIPAMENTO_COMANDOINVALIDO
        ERRO_EQUIPAMENTO_OCUPADO
        ERRO_EQUIPAMENTO_NAOLOGADO
        ERRO_EQUIPAMENTO_NAOCONECTADO
        ERRO_EQUIPAMENTO_LAYOUTNAOSUPORTADO
        ERRO_EQUIPAMENTO_VERSAOINCOMPATIVEL
        ERRO_EQUIPAMENTO_SENHAINVALIDA
        ' Alteração de Data e Hora
        ERRO_DATAHORA_INVALIDA = 64

        ' Atualização do equipamento por arquivo
        ERRO_USR_ARQUIVODIRINEXISTENTE = 100
        ''' <summary>
        ''' These three follow 100, so SEM_ATUALIZACAO_EQUIPAMENTO is 103, a code
        ''' EnviarPessoasConfiguracoes treats as success.
        ''' </summary>
        ERRO_ARQUIVOINVALIDO
        ERRO_ATUALIZACAO_EQUIPAMENTO
        SEM_ATUALIZACAO_EQUIPAMENTO

        ERRO_GB_EMEXECUAO = 128

        RET_COLETA_NENHUMREGISTRO = 144
        ''' <summary>
        ''' These three take 145 to 147 by position. RET_COLETA_NENHUMREGISTRO (144) is treated by
        ''' RecebeRegistrosOffline as an empty but successful collection.
        ''' </summary>
        RET_COLETA_PERIODO_INICIO_INVALIDO
        RET_COLETA_PERIODO_FINAL_INVALIDO
        RET_COLETA_ERROARQUIVO

        ''' <summary>
        ''' Equal to Integer.MaxValue, which Conectar returns when an exception is thrown.
        ''' RetornaMensagemErro has no case for it and gives its generic message.
        ''' </summary>
        ERRO_DESCONHECIDO = 2147483647
    End Enum

    Public Enum OpcoesTipoCodigoCracha
        Barras2de5Intercalado
        Barras3de9
        Barras2de5Cripto
        ProximidadeAbaTrack2
        ProximidadeWiegand
    End Enum

    Public Enum OpcoesTipoLeitor
        Infravermelho
        Proximidade
    End Enum

    Public Enum TipoDigitoVerificador
        Desativado
        Modulo10_Peso2
        Modulo10_Peso3
        Modulo11_Peso_sem_limite
        Modulo11_Peso9
    End Enum

    Public Enum TipoMemoriaCheia
        NaoRegistrar
        Bloquear
        Sobrescrever
    End Enum

    Public Enum TipoExigeBiometria
        Desativado
        Lista
        Remoto
    End Enum

    Public Enum TipoGravacaoRegistros
        Todos
        Bloqueados
        Liberados
        NaoGravar
    End Enum

    Public Enum TipoManterBracoLiberado
        Desativado
        Entrada
        Saida
        Entrada_e_Saida
    End Enum

    Public Enum TipoAcaoLeitor
        Desativado
        EntradaSaida
        Entrada
        Saida
        SaidaEntrada
        Automatico
        Pergunta
    End Enum

    Public Enum TipoAcaoBiometria
        NaoExige
        Exige
    End Enum

    ''' <summary>
    ''' The numbering matches the peripheral codes "1" to "5" handled in RecebeRegistrosOffline and
    ''' OnSolicitarAcesso. Code 1 is a badge reader, 2 the keypad, and 3 to 5 all map to biometrics.
    ''' </summary>
    Public Enum TipoPerifericoProveu
        Cracha = 1
        Teclado = 2
        Biometria = 3
        Cracha_Com_Biometria = 4
        Teclado_Com_Biometria = 5
    End Enum

    ''' <summary>
    ''' OnSolicitarAcesso passes the Comunicador's Integer operation into RegistroOnline as this
    ''' type, so 0, 1 and 2 become Automatico, Entrada and Saida.
    ''' </summary>
    Public Enum TipoSentidoProveu
        Automatico
        Entrada
        Saida
    End Enum

    Public Enum TipoStatusProveu
        FalhaValidacaoBiometrica
        GirouEntrada
        GirouSaida
        NaoGirou
        DesistenciaDeAcesso
    End Enum

    ''' <summary>
    ''' Passed to ResponderSolicitacaoAcesso in RespondeOnline to answer a pending access request.
    ''' </summary>
    Public Enum TipoAcaoAcesso
        Bloquear
        LiberarEntrada
        LiberarSaida
        LiberarAmbos
    End Enum

    ''' <summary>
    ''' Equipment settings kept in the database as a single string. RetornaConfig parses it,
    ''' RetornaString builds it, and SalvaArquivoConfiguracoes writes it as Configuracao.ini for the
    ''' device update.
    ''' </summary>
    Public Structure stuCONFIG_PROVEU
        Public SenhaEquipamento As String
        ''' <summary>
        ''' When not empty, it is used in three places. SalvaArquivoConfiguracoes writes it as the
        ''' device password, Conectar tries it after the current one is rejected, and
        ''' LimparSenhaNova promotes it to SenhaEquipamento after a successful update.
        ''' </summary>
        Public SenhaNovaEquipamento As String
        Public ListaCadastral As Boolean
        Public HabilitaDigitacao As Boolean
        Public ExigeBiometria As TipoExigeBiometria
        Public ModoBiometria1N As Boolean
        Public ReconhecimentoRemotoDigital As Boolean
        Public OcultaDigitosTeclado As Boolean
        Public SentidoEntradaHorario As Boolean
        Public LiberarUsuariosCadastrados As Boolean
        Public GravacaoRegistros As TipoGravacaoRegistros
        Public ManterBracoLiberado As TipoManterBracoLiberado
        Public MemoriaCheia As TipoMemoriaCheia
        Public TimeoutLiberacao As Byte
        Public AposTimeoutLiberar As Boolean
        Public TempoAcessoLiberado As Byte
        Public NumeroDigitosCracha As Byte
        Public TipoLeitor As OpcoesTipoLeitor
        Public TipoCodigoCracha As OpcoesTipoCodigoCracha
        Public DigitoVerificador As TipoDigitoVerificador
        Public ValidaQuantidadeDigitos As Boolean
        Public MascaraCracha As String
        Public InicioVerao As String
        Public FimVerao As String
        Public Leitor1 As TipoAcaoLeitor
        Public Leitor2 As TipoAcaoLeitor
        Public Biometria1 As TipoAcaoLeitor
        Public Biometria2 As TipoAcaoLeitor
        Public Teclado As TipoAcaoLeitor
        ''' <summary>
        ''' Read only when LigaOnline registers the equipment for online work; the offline Conectar
        ''' path registers it by code alone.
        ''' </summary>
        Public PortaTCPIP As Short
    End Structure

    ''' <summary>
    ''' One online equipment: its database record, its parsed settings and the index the Comunicador
    ''' assigned to it. Its position in listaOnline is also the position of its record list in
    ''' ListaDadosOffline.
    ''' </summary>
    Private Structure stuLISTA_EQUIPS
        Dim stEquip As Equipamentos.stuEQUIPAMENTO
        Dim stConfig As stuCONFIG_PROVEU
        Dim Indice As Integer
    End Structure

    ''' <summary>
    ''' Collected records for plain offline use, filled by RecebeRegistrosOffline only while
    ''' listaOnline is empty.
    ''' </summary>
    Private RegistrosOffline As New List(Of stuDADOSOFFLINE)
    ''' <summary>
    ''' One record list per online equipment, kept parallel to listaOnline. LigaOnline adds to both
    ''' and FinalizaOnline removes the same position from both, so the two must always change
    ''' together.
    ''' </summary>
    Private ListaDadosOffline As New List(Of List(Of stuDADOSOFFLINE))
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses at the end receive its disconnect, exception,
    ''' access-request and status events. Desconectar sets it to Nothing, after which Conectar
    ''' builds a new one.
    ''' </summary>
    WithEvents objPROVEU As Proveu.Comunicador.Comunicador

    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Comunicador index of the equipment opened by Conectar; offline operations address the device
    ''' through it.
    ''' </summary>
    Private prvINDICE As Integer
    ''' <summary>
    ''' Settings and record of the equipment in the current offline operation. Conectar and
    ''' EnviarPessoasConfiguracoes set them; SalvaArquivoConfiguracoes, LimparSenhaNova and the
    ''' peripheral mapping in RecebeRegistrosOffline read them.
    ''' </summary>
    Private sMConfig As stuCONFIG_PROVEU
    Private sMEquip As Equipamentos.stuEQUIPAMENTO
    ''' <summary>
    ''' Shared by every online equipment. ReconectaOnline sets it to True on success, and the
    ''' reconnect loop in OnDesconecta clears it before each attempt so it can tell whether that
    ''' attempt worked.
    ''' </summary>
    Private estaOnline As Boolean = False

    ''' <summary>
    ''' Code page 1252, used for both files written for the device.
    ''' </summary>
    Private ANSI As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)

    ''' <summary>
    ''' The session supplies the application folder, translations, database access and the error log
    ''' used throughout the class.
    ''' </summary>
    Public Sub New(ByRef sessao As Sessao)
        minhaSESSAO = sessao
    End Sub

    Private listaOnline As New List(Of stuLISTA_EQUIPS)

    ''' <summary>
    ''' Starts from a full set of defaults and, when the string is not empty, overwrites them from
    ''' backslash-separated fields in the order RetornaString writes them. Each text field is
    ''' converted implicitly to the member's type, so "True" becomes a Boolean and "1" becomes
    ''' ExigeBiometria.Lista. A string with too few fields throws IndexOutOfRange, which is logged;
    ''' fields already assigned keep their values and the rest keep defaults. For example, a
    ''' 29-field string ends with ReconhecimentoRemotoDigital False. A field that fails conversion
    ''' stops parsing the same way.
    ''' </summary>
    Public Function RetornaConfig(ByVal config As String) As stuCONFIG_PROVEU
        Dim novaConfig As New stuCONFIG_PROVEU

        With novaConfig
            .SenhaEquipamento = "100001"
            .ListaCadastral = False
            .HabilitaDigitacao = False
            .ExigeBiometria = TipoExigeBiometria.Lista
            .ModoBiometria1N = True
            .ReconhecimentoRemotoDigital = False
            .OcultaDigitosTeclado = False
            .SentidoEntradaHorario = False
            .LiberarUsuariosCadastrados = True
            .GravacaoRegistros = TipoGravacaoRegistros.Todos
            .ManterBracoLiberado = TipoManterBracoLiberado.Desativado
            .MemoriaCheia = TipoMemoriaCheia.Sobrescrever
            .TimeoutLiberacao = 5
            .AposTimeoutLiberar = True
            .TempoAcessoLiberado = 5
            .NumeroDigitosCracha = 10
            .TipoLeitor = OpcoesTipoLeitor.Infravermelho
            .TipoCodigoCracha = OpcoesTipoCodigoCracha.Barras2de5Intercalado
            .DigitoVerificador = TipoDigitoVerificador.Desativado
            .ValidaQuantidadeDigitos = False
            .MascaraCracha = "D01D02D03D04D05D06D07D08D09D10D11D12D13D14D15D16"
            .InicioVerao = ""
            .FimVerao = ""
            .Leitor1 = TipoAcaoLeitor.EntradaSaida
            .Leitor2 = TipoAcaoLeitor.Desativado
            .Biometria1 = TipoAcaoLeitor.EntradaSaida
            .Biometria2 = TipoAcaoLeitor.Desativado
            .Teclado = TipoAcaoLeitor.Pergunta
            .PortaTCPIP = 5151

            .SenhaNovaEquipamento = ""
        End With

        ' A null or empty config yields the defaults without logging anything.
        If String.IsNullOrEmpty(config) Then
            Return novaConfig
        End If

        Dim t() As String
        Try
            ' "\" is a plain backslash in Visual Basic. No field value may contain one, since it
            ' would shift every later index.
            t = config.Split("\")

            novaConfig.SenhaEquipamento = t(0)
            novaConfig.ListaCadastral = t(1)
            novaConfig.HabilitaDigitacao = t(2)
            novaConfig.ExigeBiometria = t(3)
            novaConfig.ModoBiometria1N = t(4)
            novaConfig.OcultaDigitosTeclado = t(5)
            novaConfig.SentidoEntradaHorario = t(6)
            novaConfig.LiberarUsuariosCadastrados = t(7)
            novaConfig.GravacaoRegistros = t(8)
            novaConfig.ManterBracoLiberado = t(9)
            novaConfig.MemoriaCheia = t(10)
            novaConfig.TimeoutLiberacao = t(11)
            novaConfig.AposTimeoutLiberar = t(12)
            novaConfig.TempoAcessoLiberado = t(13)
            novaConfig.NumeroDigitosCracha = t(14)
            novaConfig.TipoLeitor = t(15)
            novaConfig.TipoCodigoCracha = t(16)
            novaConfig.DigitoVerificador = t(17)
            novaConfig.ValidaQuantidadeDigitos = t(18)
            novaConfig.MascaraCracha = t(19)
            novaConfig.InicioVerao = t(20)
            novaConfig.FimVerao = t(21)
            novaConfig.Leitor1 = t(22)
            novaConfig.Leitor2 = t(23)
            novaConfig.Biometria1 = t(24)
            novaConfig.Biometria2 = t(25)
            novaConfig.Teclado = t(26)
            novaConfig.PortaTCPIP = t(27)
            novaConfig.SenhaNovaEquipamento = t(28)
            ' Stored last, at index 29, although the structure declares it sixth; RetornaString
            ' must keep this same order.
            novaConfig.ReconhecimentoRemotoDigital = t(29)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
        End Try

        Return novaConfig
    End Function

    ''' <summary>
    ''' Inverse of RetornaConfig. The array elements are converted implicitly to String, Booleans as
    ''' "True" or "False" and enum members and numbers as their numeric values, then joined with
    ''' backslashes. Any new field must be appended at the same position here and in RetornaConfig.
    ''' </summary>
    Public Function RetornaString(ByVal s As stuCONFIG_PROVEU) As String
        Return String.Join("\", New String() {s.SenhaEquipamento,
                                        s.ListaCadastral,
                                        s.HabilitaDigitacao,
                                        s.ExigeBiometria,
                                        s.ModoBiometria1N,
                                        s.OcultaDigitosTeclado,
                                        s.SentidoEntradaHorario,
                                        s.LiberarUsuariosCadastrados,
                                        s.GravacaoRegistros,
                                        s.ManterBracoLiberado,
                                        s.MemoriaCheia,
                                        s.TimeoutLiberacao,
                                        s.AposTimeoutLiberar,
                                        s.TempoAcessoLiberado,
                                        s.NumeroDigitosCracha,
                                        s.TipoLeitor,
                                        s.TipoCodigoCracha,
                                        s.DigitoVerificador,
                                        s.ValidaQuantidadeDigitos,
                                        s.MascaraCracha,
                                        s.InicioVerao,
                                        s.FimVerao,
                                        s.Leitor1,
                                        s.Leitor2,
                                        s.Biometria1,
                                        s.Biometria2,
                                        s.Teclado,
                                        s.PortaTCPIP,
                                        s.SenhaNovaEquipamento,
                                        s.ReconhecimentoRemotoDigital})
    End Function

    ''' <summary>
    ''' Refuses to run while the online service is running unless the equipment is set to
    ''' communicate through it. Otherwise it connects via Conectar and sends the local date and
    ''' time. A non-success code from either step is turned into a message by RetornaMensagemErro at
    ''' finaliza.
    ''' </summary>
    Public Function EnviaDataHora(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
        Dim retOffline As New stuRESPOSTA_OFFLINE

        Dim ret As Integer = 0

        If DadosEquip.ComunicarServidor = False And ServicoRodando(minhaSESSAO) Then
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Para comunicar offline com este equipamento enquanto o Serviço Online estiver em execução, deve-se utilizar a opção 'Comunicar somente atráves do Serviço Online'.")

            Return retOffline
        End If

        ret = Conectar(DadosEquip)
        If Not ret = TipoErroFuncoes.RETORNO_OK Then GoTo finaliza

        Try
            With objPROVEU.ListaEquipamentos(prvINDICE)
                ' Now is read once so the six parts come from the same instant. Separate reads
                ' could mix the minute before and the second after a minute change.
                Dim agora As Date = Now
                ret = .AjustarDataHora(agora.Day, agora.Month, agora.Year, agora.Hour, agora.Minute, agora.Second)
            End With
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

finaliza:
        ' An exception above leaves ret at Conectar's success code, so the exception message set
        ' in the Catch is not replaced here.
        If Not ret = TipoErroFuncoes.RETORNO_OK Then
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = RetornaMensagemErro(ret)
        End If

        Return retOffline
    End Function

    ''' <summary>
    ''' Returns a default response without contacting the equipment; settings reach the device as
    ''' Configuracao.ini inside EnviarPessoasConfiguracoes.
    ''' </summary>
    Public Function EnviaConfiguracoes(ByVal DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
        Return New stuRESPOSTA_OFFLINE()
    End Function

    Public Function RecebeConfiguracoes(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        Return New stuRESPOSTA_OFFLINE()
    End Function

    ''' <summary>
    ''' Builds the list of people allowed on this equipment and adds special numbers. It then writes
    ''' Configuracao.ini and Usuarios.prv to the application folder, connects, and asks the device
    ''' to update from that folder. Each stage returns early with a message on failure, and the
    ''' device is contacted only after both files are written. On success with a pending new
    ''' password, the stored settings are switched to it.
    ''' </summary>
    Public Function EnviarPessoasConfiguracoes(ByRef DadosEquip As stuEQUIPAMENTO, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean, Optional ByVal SomenteMasters As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim retOffline As New stuRESPOSTA_OFFLINE

        Dim lista As New List(Of String)
        Dim cs As New Consultas(minhaSESSAO)
        Dim sbSQL As New System.Text.StringBuilder()

        Dim temSemDigital As Boolean
        ' Every line written for a person or a special number carries SIM in the fourth field;
        ' only the placeholder for an empty list carries NAO.
        Dim liberado As Boolean = True
        Dim masterDLL As String
        Dim tb As DataTable = Nothing
        Dim tbUsuarios As DataTable
        Dim i As Integer
        Dim ret As Integer


        If DadosEquip.ComunicarServidor = False And ServicoRodando(minhaSESSAO) Then
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Para comunicar offline com este equipamento enquanto o Serviço Online estiver em execução, deve-se utilizar a opção 'Comunicar somente atráves do Serviço Online'.")

            Return retOffline
        End If

        ' Stored in the shared fields because SalvaArquivoConfiguracoes and LimparSenhaNova read
        ' sMConfig and sMEquip instead of taking parameters.
        sMEquip = DadosEquip
        sMConfig = RetornaConfig(sMEquip.Config)

        ' Level and schedule pairs linked to this equipment, filtered per person in the loop
        ' below.
        tb = cs.RetornaTabela("select nivel_id, horario_id from niveis_itens where equipamento_id = " & sMEquip.ID.ToString, 0, False)

        sbSQL.Length = 0
        sbSQL.Append("SELECT nome, n_identificador, sem_digital, horario_id, estado, classificacao_id, ")
        sbSQL.Append("master, h7x_configs, id FROM pessoas ")
        sbSQL.Append("WHERE n_identificador is not null")

        If SomenteSemDigital Then
            sbSQL.Append(" AND sem_digital = ").Append(cs.BooleanSQL(True))
        End If

        ' Eliminar os códigos bloqueados
        sbSQL.Append(" AND estado <> ").Append(1)

        If (SomenteMasters) Then
            sbSQL.Append(" AND master = ").Append(cs.BooleanSQL(True))
        End If

        ' Sorts numerically, so "10" comes after "9". An identifier that does not convert to
        ' bigint makes the query fail, and the method returns the table-opening error.
        sbSQL.Append(" ORDER BY cast(n_identificador as bigint)")

        Try
            tbUsuarios = cs.RetornaTabela(sbSQL.ToString(), 0, False)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao abrir tabela") & " " & minhaSESSAO.TraduzPalavra("de").ToLower & " " & minhaSESSAO.TraduzPalavra("pessoas").ToLower
            Return retOffline
        End Try

        Try
            For i = 0 To tbUsuarios.Rows.Count - 1
                Dim naoTeraAcesso As Boolean = False

                ' A person with estado 0 and horario_id 1 is kept only when their level for this
                ' equipment appears in niveis_itens for it. Other horario_id values, and estados
                ' other than 0 and 3, are kept without that check.
                If CByte(tbUsuarios.Rows(i)("estado")) = 0 Then
                    If CInt(tbUsuarios.Rows(i)("horario_id")) = 1 Then
                        Dim ni As Integer = RetornaNivelIDPorPessoaEquipamento(CInt(tbUsuarios.Rows(i)("id")), DadosEquip.ID, minhaSESSAO)
                        tb.DefaultView.RowFilter = "nivel_id = " & ni.ToString
                        ' No matching level row for this equipment means the person gets no entry.
                        If tb.DefaultView.Count = 0 Then
                            naoTeraAcesso = True
                        Else
                        End If
                    Else
                    End If
                ElseIf CByte(tbUsuarios.Rows(i)("estado")) = 3 Then
                    naoTeraAcesso = True
                End If

                ' The third field is the negation of sem_digital, so a person whose sem_digital is
                ' False is written with SIM.
                temSemDigital = Not CBool(tbUsuarios.Rows(i)("sem_digital"))

                If CBool(tbUsuarios.Rows(i)("master")) Then
                    ' Masters get 7 in the last field and everyone else 0; special numbers and the
                    ' placeholder also use 0.
                    masterDLL = "7"
                Else
                    masterDLL = "0"
                End If

                If naoTeraAcesso = False Then
                    ' The line format is identifier;name;third flag;fourth flag;master. The
                    ' identifier is left-padded with zeros and cut to 16, so "1234" becomes
                    ' "0000000000001234". The name is right-padded with spaces and cut to 16
                    ' before accents are removed, and semicolons in it become spaces because they
                    ' separate fields.
                    lista.Add(CStr(tbUsuarios.Rows(i).Item("n_identificador")).PadLeft(16, "0").Substring(0, 16) & ";" &
                                Tira_Acentos(CStr(tbUsuarios.Rows(i).Item("nome")).PadRight(16).Substring(0, 16)).Replace(";", " ") & ";" &
                                StrSimNao(temSemDigital) & ";" &
                                StrSimNao(liberado) & ";" & masterDLL)
                End If
            Next

            temSemDigital = False
            liberado = True
            masterDLL = "0"

            'Adicionar os números especiais
            Using tbNumerosEspeciais As DataTable = cs.RetornaTabela("select numero from numeros_especiais", 0, False)
                For Each rowNE As DataRow In tbNumerosEspeciais.Rows
                    'Verificar se o número já não está na lista de códigos normais
                    tbUsuarios.DefaultView.RowFilter = "n_identificador = '" & rowNE.Item("numero").ToString & "'"
                    If tbUsuarios.DefaultView.Count = 0 Then
                        ' A special number has no name, so the number itself, space-padded to 16,
                        ' fills the name field.
                        lista.Add(rowNE.Item("numero").ToString.PadLeft(16, "0"c).Substring(0, 16) & ";" &
                                    rowNE.Item("numero").ToString.PadLeft(16).Substring(0, 16) & ";" &
                                    StrSimNao(temSemDigital) & ";" &
                                    StrSimNao(liberado) & ";" & masterDLL)
                    End If
                Next
            End Using
            tb.Dispose()
            tbUsuarios.Dispose()

            RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando") & " " & lista.Count.ToString & " " & minhaSESSAO.TraduzPalavra("pessoas").ToLower & "...")
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
            Return retOffline
        End Try

        ' Example: 12610 prepared lines give 12611, which reaches the cap and refuses the send;
        ' 12609 lines give 12610 and pass.
        If (1 + lista.Count) >= LIMITE_LISTA_USUARIOS Then
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Limite de pessoas foi atingido") & ": " & LIMITE_LISTA_USUARIOS.ToString
            Return retOffline
        End If

        Try
            ' Runs before Usuarios.prv is written. It rethrows any failure, which lands in the
            ' Catch below and stops the send before the people file is written.
            SalvaArquivoConfiguracoes()

            ' False overwrites any previous file, so the folder holds only this send's list.
            Using streamUsuarios As New StreamWriter(minhaSESSAO.CaminhoApp & "Usuarios.prv", False, ANSI)
                ' With nobody to send, one placeholder line is written instead of an empty file:
                ' identifier "9999999999999999", name BLOQUEADO, both flags NAO and master 0.
                If lista.Count = 0 Then
                    lista.Add(CStr(9).PadLeft(16, "9"c).Substring(0, 16) & ";" &
                                Tira_Acentos("BLOQUEADO".PadRight(16).Substring(0, 16)) & ";" &
                                StrSimNao(False) & ";" &
                                StrSimNao(False) & ";" & 0)

                    streamUsuarios.WriteLine(lista.Item(0))
                Else
                    For Each ln As String In lista
                        streamUsuarios.WriteLine(ln)
                    Next
                End If
                streamUsuarios.Close()
            End Using
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
            Return retOffline
        End Try

        ' The connection happens only after both files are ready; a connection failure goes
        ' straight to finaliza with its code.
        ret = Conectar(DadosEquip)
        If Not ret = TipoErroFuncoes.RETORNO_OK Then GoTo finaliza

        Try
            ' Passes the folder that holds Configuracao.ini and Usuarios.prv.
            ret = objPROVEU.ListaEquipamentos(prvINDICE).AtualizarEquipamento(minhaSESSAO.CaminhoApp, False)

            ' A "no pending update" result is not an error for this flow.
            If ret = TipoErroFuncoes.SEM_ATUALIZACAO_EQUIPAMENTO Then
                ret = TipoErroFuncoes.RETORNO_OK
            End If

            ' Configuracao.ini carried the pending new password as SenhaEquipamento, so after a
            ' successful update the stored settings are switched to it.
            If ret = TipoErroFuncoes.RETORNO_OK And Not sMConfig.SenhaNovaEquipamento = "" Then
                LimparSenhaNova()
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

finaliza:
        If Not ret = TipoErroFuncoes.RETORNO_OK Then
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = RetornaMensagemErro(ret)
        End If

        Return retOffline
    End Function

    ''' <summary>
    ''' operacao is passed through unchanged, and the two display texts are translated and padded to
    ''' 15 characters. Returns False when the equipment is not in listaOnline or the call returns
    ''' any code other than success.
    ''' </summary>
    Public Function LiberarAcesso(ByVal idEquipamento As Integer, ByVal operacao As Integer) As Boolean
        Dim indiceListaOnline As Integer = RetornaEquipOnlinePorID(idEquipamento)
        If indiceListaOnline = -1 Then
            Return False
        End If

        Dim respErro As Integer = objPROVEU.ListaEquipamentos(indiceListaOnline).LiberarAcesso(operacao, minhaSESSAO.TraduzPalavra("Acesso").PadRight(15, " "), minhaSESSAO.TraduzPalavra("Liberado").PadRight(15, " "), 5)

        If respErro = TipoErroFuncoes.RETORNO_OK Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ExecutaGerenciadorBiometrico(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim ret As Integer
        Dim retOffline As New stuRESPOSTA_OFFLINE

        ' Connects only when no Comunicador exists; otherwise the existing object and prvINDICE
        ' are used.
        If objPROVEU Is Nothing Then
            ret = Conectar(DadosEquip)
            If Not ret = TipoErroFuncoes.RETORNO_OK Then GoTo finaliza
        End If

        Try
            ret = objPROVEU.ListaEquipamentos(prvINDICE).GerenciadorBiometrico
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

        ' Runs after the call whether it succeeded or threw; a failed connection jumps past it to
        ' finaliza.
        Desconectar()

finaliza:
        If Not ret = TipoErroFuncoes.RETORNO_OK Then
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = RetornaMensagemErro(ret)
        End If

        Return retOffline
    End Function

    ''' <summary>
    ''' Clears only the list used when no equipment is online; the overload below clears
    ''' per-equipment lists.
    ''' </summary>
    Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
        RegistrosOffline.Clear()
    End Sub

    ''' <summary>
    ''' Clears the record list at the same position as the equipment in listaOnline; an ID that is
    ''' not online does nothing.
    ''' </summary>
    Public Sub ApagaListaDadosOffline(ByRef EquipamentoID As Integer)
        Dim indice As Integer = -1

        For i As Integer = 0 To listaOnline.Count - 1
            Dim tmp As stuLISTA_EQUIPS = listaOnline.Item(i)
            If tmp.stEquip.ID = EquipamentoID Then
                indice = i
                Exit For
            End If
        Next

        If indice > -1 Then
            ListaDadosOffline.Item(indice).Clear()
        End If
    End Sub

    ''' <summary>
    ''' Returns the list itself, so a caller that changes it changes what later calls see, until
    ''' ApagaListaDadosOffline clears it.
    ''' </summary>
    Public Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
        Return RegistrosOffline
    End Function

    ''' <summary>
    ''' Returns the equipment's live list; for an ID that is not online it returns a new empty list
    ''' that is not stored anywhere.
    ''' </summary>
    Public Function RetornaListaDadosOffline(ByRef EquipamentoID As Integer) As List(Of stuDADOSOFFLINE)
        Dim indice As Integer = -1

        For i As Integer = 0 To listaOnline.Count - 1
            Dim tmp As stuLISTA_EQUIPS = listaOnline.Item(i)
            If tmp.stEquip.ID = EquipamentoID Then
                indice = i
                Exit For
            End If
        Next

        If indice > -1 Then
            Return ListaDadosOffline.Item(indice)
        Else
            Return New List(Of stuDADOSOFFLINE)
        End If
    End Function


    ''' <summary>
    ''' Asks the device to write its records to a timestamped text file in the application folder,
    ''' then parses each line into a record. Each record is added to the batch file through
    ''' ArquivoDeBatidas and to an in-memory list. With no equipment online the records go to
    ''' RegistrosOffline; otherwise they go to that equipment's list in ListaDadosOffline. Finally
    ''' the batch file is saved and the text file deleted.
    ''' </summary>
    Public Function RecebeRegistrosOffline(ByVal DadosEquip As stuEQUIPAMENTO, Optional ByVal NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
        Dim retOffline As New stuRESPOSTA_OFFLINE

        Dim LinhaLida As String
        Dim ret As Integer
        Dim QtRegistros As Integer
        Dim ArquivoColetaProveu As String = ""
        Dim Registro As New stuDADOSOFFLINE
        Dim arquivoReg As New ArquivoDeBatidas(minhaSESSAO)


        If DadosEquip.ComunicarServidor = False And ServicoRodando(minhaSESSAO) Then
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Para comunicar offline com este equipamento enquanto o Serviço Online estiver em execução, deve-se utilizar a opção 'Comunicar somente atráves do Serviço Online'.")

            Return retOffline
        End If

        If objPROVEU Is Nothing Then
            ret = Conectar(DadosEquip)
            If Not ret = TipoErroFuncoes.RETORNO_OK Then
                GoTo finaliza
            End If
        End If

        ' The name is built from the day, month, two-digit year, hour, minute and second, so two
        ' collections within the same second share a name.
        ArquivoColetaProveu = "coleta" & Now.ToString("dd-MM-yy-HH-mm-ss") & ".txt"

        Try
            ret = objPROVEU.ListaEquipamentos(prvINDICE).ColetarRegistros(minhaSESSAO.CaminhoApp, ArquivoColetaProveu, False)
            ' Any code other than success or "no records" skips reading and goes to finaliza with
            ' that code.
            If Not ret = TipoErroFuncoes.RETORNO_OK And Not ret = TipoErroFuncoes.RET_COLETA_NENHUMREGISTRO Then GoTo finaliza

            Call Threading.Thread.Sleep(100)

            ' An empty collection counts as success with zero records; the batch file is still
            ' saved below.
            If ret = TipoErroFuncoes.RET_COLETA_NENHUMREGISTRO Then
                ret = TipoErroFuncoes.RETORNO_OK
                QtRegistros = 0
            Else

                Using File As New StreamReader(minhaSESSAO.CaminhoApp & ArquivoColetaProveu)
                    Do Until File.EndOfStream
                        LinhaLida = File.ReadLine

                        Dim campos() As String = LinhaLida.Split(";")
                        ' Lines with fewer than ten fields are skipped silently. Fields used: 0
                        ' registration, 1 date, 2 hour, 4 denial flag, 5 peripheral, 6 direction
                        ' and 7 turn result.
                        If campos.Length < 10 Then Continue Do

                        ' When the text does not parse, TryParse sets Data to Date.MinValue
                        ' instead of throwing.
                        Date.TryParse(campos(1), Registro.Data)
                        ' The hour carries only hours and minutes, so "08:15" becomes "08:15:00".
                        Registro.Hora = campos(2) & ":00"
                        Registro.Funcao = 255
                        Registro.EquipamentoID = DadosEquip.ID
                        Registro.EquipamentoCodigo = DadosEquip.Codigo
                        ' A Codigo that is not numeric throws here, and the outer Catch ends the
                        ' whole read.
                        Dim numEqpto As Integer = CInt(DadosEquip.Codigo)
                        Registro.Matricula = campos(0)

                        ' "S" is an exit, "D" a plain record, and any other value, such as "E", an
                        ' entry. Only Saida is passed as True to InsereRegistro below.
                        If campos(6) = "S" Then
                            Registro.TipoRegistro = TiposRegistroAcesso.Saida
                        ElseIf campos(6) = "D" Then
                            Registro.TipoRegistro = TiposRegistroAcesso.Registro
                        Else
                            Registro.TipoRegistro = TiposRegistroAcesso.Entrada
                        End If

                        Registro.Negado = campos(4) = "1"
                        ' On a turnstile with turn control, a record is confirmed only when field
                        ' 7 is "0". Without that combination, "D" records are unconfirmed when
                        ' turn control is on, and every other record is confirmed.
                        If DadosEquip.Catraca And DadosEquip.ControlarGiro Then
                            Registro.Confirmado = campos(7) = "0"
                        Else
                            If campos(6) = "D" And DadosEquip.ControlarGiro Then
                                Registro.Confirmado = False
                            Else
                                Registro.Confirmado = True
                            End If
                        End If


                        Dim peri As TiposPerifericos = Nothing
                        ' Same mapping as OnSolicitarAcesso, except that code 1 depends on the
                        ' reader type in sMConfig, set by the last Conectar or
                        ' EnviarPessoasConfiguracoes call.
                        Select Case campos(5)
                            Case "1"
                                If sMConfig.TipoLeitor = OpcoesTipoLeitor.Proximidade Then
                                    peri = TiposPerifericos.Proximidade
                                Else
                                    peri = TiposPerifericos.Barras
                                End If
                            Case "2"
                                peri = TiposPerifericos.Teclado
                            Case "3"
                                peri = TiposPerifericos.Biometria
                            Case "4"
                                peri = TiposPerifericos.Biometria
                            Case "5"
                                peri = TiposPerifericos.Biometria
                            Case Else
                                peri = TiposPerifericos.Outros
                        End Select

                        Registro.TipoPeriferico = peri
                        peri = TiposPerifericos.NaoInformado
                        Registro.TipoEvento = TiposEventoRegsOffline.RegistroOffline

                        arquivoReg.InsereRegistro(Registro.Matricula, Registro.Data, Registro.Hora, (Registro.TipoRegistro = TiposRegistroAcesso.Saida), numEqpto,
                                                  Registro.Funcao, _
                                                  False, Registro.Negado, Registro.Confirmado, _
                                                  Registro.TipoPeriferico)

                        ' Finds this equipment's position in listaOnline, because its records go
                        ' to the list at the same position in ListaDadosOffline.
                        Dim indice As Integer = -1
                        For i As Integer = 0 To listaOnline.Count - 1
                            Dim tmp As stuLISTA_EQUIPS = listaOnline.Item(i)
                            If tmp.stEquip.ID = DadosEquip.ID Then
                                indice = i
                                Exit For
                            End If
                        Next

                        ' Online equipments exist but this one is not among them, so there is no
                        ' list to take the record.
                        If indice = -1 AndAlso listaOnline.Count > 0 Then
                            retOffline.ErroComunicacao = True
                            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Equipamento") & " " & minhaSESSAO.TraduzPalavra("não encontrado")
                            Return retOffline
                        End If

                        ' With nothing online, the plain offline list is used.
                        If listaOnline.Count = 0 Then
                            RegistrosOffline.Add(Registro)
                        Else
                            ListaDadosOffline(indice).Add(Registro)
                        End If
                        QtRegistros += 1
                    Loop
                End Using
            End If

            ' Saved even when no record was read.
            arquivoReg.SalvarArquivo()

            If QtRegistros > 0 Then
                RaiseEvent Mensagem(QtRegistros.ToString & " " & minhaSESSAO.TraduzPalavra("registros").ToLower & " " & minhaSESSAO.TraduzPalavra("recebidos"))
            Else
                RaiseEvent Mensagem("Não há registros a receber")
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

finaliza:
        If Not ret = TipoErroFuncoes.RETORNO_OK Then
            retOffline.ErroComunicacao = True
            retOffline.MensagemErro = RetornaMensagemErro(ret)
        End If

        ' Runs on every path that reaches finaliza, including device errors and exceptions; a
        ' failure to delete is ignored.
        Try
            If File.Exists(minhaSESSAO.CaminhoApp & ArquivoColetaProveu) Then
                File.Delete(minhaSESSAO.CaminhoApp & ArquivoColetaProveu)
            End If
        Catch excLimpa As Exception
        End Try

        Return retOffline
    End Function

    ''' <summary>
    ''' Converts the raw Integer from the Comunicador so both overloads share the same messages.
    ''' </summary>
    Public Function RetornaMensagemErro(ByVal codigoErro As Integer) As String
        Return RetornaMensagemErro(CType(codigoErro, TipoErroFuncoes))
    End Function

    ''' <summary>
    ''' Codes without a case, including RETORNO_OK and ERRO_DESCONHECIDO, get the generic last
    ''' message. Callers in this class call it only after a non-success code.
    ''' </summary>
    Public Function RetornaMensagemErro(ByVal erro As TipoErroFuncoes) As String
        Select Case erro
            Case TipoErroFuncoes.ERRO_CONECTAR_EQUIPAMENTO
                Return "Erro ao conectar no Equipamento"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_NAOLOCALIZADO
                Return "Equipamento não localizado"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_CONECTADO
                Return "Equipamento já conectado"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_OCUPADO
                Return "Equipamento ocupado"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_COMANDOINVALIDO
                Return "Comando enviado esta inválido"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_LAYOUTNAOSUPORTADO
                Return "Layout do equipamento não suportado pela DLL"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_VERSAOINCOMPATIVEL
                Return "Versão do equipamento incopatível com a DLL"
            Case TipoErroFuncoes.TIMEOUT
                Return "Estourou o tempo limite de espera da resposta da operação"
            Case TipoErroFuncoes.ERRO
                Return "Ocorreu um erro ao tentar realizar a operação desejada"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_NAOCONECTADO
                Return "O equipamento não está conectado"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_NAOLOGADO
                Return "Não foi efetuado o logon no equipamento"
            Case TipoErroFuncoes.ERRO_DATAHORA_INVALIDA
                Return "Data e hora informada esta inválida"
            Case TipoErroFuncoes.ERRO_GB_EMEXECUAO
                Return "O Gerenciador biométrico já esta em execução"
            Case TipoErroFuncoes.ERRO_DLL_NAO_INICIALIZADA
                Return "A DLL não foi inicializada"
            Case TipoErroFuncoes.ERRO_INICIALIZADA
                Return "Erro ao inicializar a DLL"
            Case TipoErroFuncoes.ERRO_INICIAR_LOG
                Return "Erro ao inicializar o LOG"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_DUPLICADO
                Return "Existe mais de um equipamento com o mesmo número na rede"
            Case TipoErroFuncoes.ERRO_LISTAR_EQUIPAMENTOS
                Return "Erro ao listar equipamentos"
            Case TipoErroFuncoes.ERRO_NS_INVALIDO
                Return "Número do equipamento invalido"
            Case TipoErroFuncoes.ERRO_IP_INVALIDO
                Return "IP inválido"
            Case TipoErroFuncoes.ERRO_ADICIONAR_EQUIPAMENTO
                Return "Erro ao adicionar equipamento"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_EXISTENTE
                Return "Equipamento já existente"
            Case TipoErroFuncoes.ERRO_REMOVER_EQUIPAMENTO
                Return "Erro ao remover equipamento"
            Case TipoErroFuncoes.ERRO_USR_ARQUIVODIRINEXISTENTE
                Return "Arquivo ou diretório inexistente"
            Case TipoErroFuncoes.ERRO_ARQUIVOINVALIDO
                Return "Arquivo inválido"
            Case TipoErroFuncoes.ERRO_ATUALIZACAO_EQUIPAMENTO
                Return "Erro na atualização do equipamento"
            Case TipoErroFuncoes.SEM_ATUALIZACAO_EQUIPAMENTO
                Return "Sem atualização do equipamento"
            Case TipoErroFuncoes.RET_COLETA_NENHUMREGISTRO
                Return "Coleta sem nenhum registro"
            Case TipoErroFuncoes.RET_COLETA_PERIODO_INICIO_INVALIDO, _
                TipoErroFuncoes.RET_COLETA_PERIODO_FINAL_INVALIDO
                Return "Período inválido"
            Case TipoErroFuncoes.RET_COLETA_ERROARQUIVO
                Return "Erro no arquivo de coleta"
            Case TipoErroFuncoes.ERRO_EQUIPAMENTO_SENHAINVALIDA
                Return "Senha inválida"
            Case Else
                Return "Ocorreu um erro na operação desejada"
        End Select
    End Function

    ''' <summary>
    ''' Registers one equipment for online work. The first call creates and initializes the shared
    ''' Comunicador; each call adds the equipment to listaOnline and an empty record list to
    ''' ListaDadosOffline, registers it with IP and port, and connects. On success it announces the
    ''' connection and collects pending records. If connecting fails, the entry stays in both lists
    ''' and no event is raised; any exception is logged and not rethrown.
    ''' </summary>
    Public Sub LigaOnline(ByVal stEquip As stuEQUIPAMENTO)
        ' Earlier log files are removed first, so the name search below starts again from
        ' Comunicador1.ini.
        LimpaLogsEquipamento()
        System.Threading.Thread.Sleep(100)

        Dim arqLog As String = RetornarNomeArquivoLogDisponivel()

        ' Only the first call creates and initializes the object; later equipments share it, each
        ' under its own index.
        If objPROVEU Is Nothing Then
            objPROVEU = New Proveu.Comunicador.Comunicador()
            objPROVEU.Inicializar(arqLog)
        End If

        Try
            Dim t As stuLISTA_EQUIPS
            With listaOnline
                t = New stuLISTA_EQUIPS
                t.stEquip = stEquip
                t.stConfig = RetornaConfig(stEquip.Config)
                .Add(t)

                ListaDadosOffline.Add(New List(Of stuDADOSOFFLINE))
            End With

            ' The code is zero-padded to four characters, so "7" becomes "0007"; longer codes are
            ' kept as they are.
            Dim novoIndice As String = stEquip.Codigo.PadLeft(4, "0")
            Dim equipOnline As stuLISTA_EQUIPS = listaOnline.Item(listaOnline.Count - 1)

            objPROVEU.ListaEquipamentos.AdicionarEquipamento(novoIndice, equipOnline.stEquip.IP, equipOnline.stConfig.PortaTCPIP, equipOnline.Indice)
            ' The structure is a value type, so the local copy is written back to keep any Indice
            ' value set through AdicionarEquipamento. Without this, the list entry would keep its
            ' initial Indice of 0.
            listaOnline.Item(listaOnline.Count - 1) = equipOnline

            If objPROVEU.ListaEquipamentos.Item(equipOnline.Indice).Conectar(equipOnline.stConfig.SenhaEquipamento) = TipoErroFuncoes.RETORNO_OK Then
                estaOnline = True
                ' The event is raised on a new thread so handlers do not run on the caller's
                ' thread or delay the collection that follows.
                Dim monitorOnline As New Threading.Thread(Sub()
                                                              RaiseEvent MudouEstadoOnline(True, equipOnline.stEquip.ID)
                                                          End Sub)
                monitorOnline.Start()
                ' Because the Comunicador already exists, RecebeRegistrosOffline does not call
                ' Conectar and collects through the existing object.
                RecebeRegistrosOffline(equipOnline.stEquip, False)

                ' The entry just added is last in listaOnline, so its record list is the last one
                ' in ListaDadosOffline.
                If ListaDadosOffline(listaOnline.Count - 1).Count > 0 Then
                    Dim monitorOffline As New Threading.Thread(Sub()
                                                                   RaiseEvent ExistemRegistrosOffline(equipOnline.stEquip.ID)
                                                               End Sub)
                    monitorOffline.Start()
                End If
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
        End Try
    End Sub

    ''' <summary>
    ''' indiceEquipamento is the position in listaOnline, not the Comunicador index. Makes one
    ''' reconnection attempt with the stored password; on success it repeats LigaOnline's
    ''' announcement and collection, otherwise it returns without changing estaOnline. An
    ''' out-of-range position throws and is only logged.
    ''' </summary>
    Public Sub ReconectaOnline(ByVal indiceEquipamento As Integer)
        Try

            Dim t As stuLISTA_EQUIPS = listaOnline.Item(indiceEquipamento)
            If objPROVEU.ListaEquipamentos.Item(t.Indice).Conectar(t.stConfig.SenhaEquipamento) = TipoErroFuncoes.RETORNO_OK Then
                estaOnline = True
                Dim monitorOnline As New Threading.Thread(Sub()
                                                              RaiseEvent MudouEstadoOnline(True, t.stEquip.ID)
                                                          End Sub)
                monitorOnline.Start()
                RecebeRegistrosOffline(t.stEquip, False)

                If ListaDadosOffline(indiceEquipamento).Count > 0 Then
                    Dim monitorOffline As New Threading.Thread(Sub()
                                                                   RaiseEvent ExistemRegistrosOffline(t.stEquip.ID)
                                                               End Sub)
                    monitorOffline.Start()
                End If
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the equipment by database ID, disconnects it, and removes its entries from both
    ''' parallel lists at the same position. The removal also ends any reconnect loop that
    ''' OnDesconecta started for it. Exceptions are swallowed without logging, and estaOnline
    ''' becomes False even if other equipments remain online.
    ''' </summary>
    Public Sub FinalizaOnline(ByVal EquipamentoID As Integer)
        Try
            Dim id As Integer = RetornaEquipOnlinePorID(EquipamentoID)
            If id <> -1 Then
                objPROVEU.ListaEquipamentos.Item(listaOnline(id).Indice).Desconectar()
                listaOnline.RemoveAt(id)
                ListaDadosOffline.RemoveAt(id)

                estaOnline = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RespondeOnline(ByVal indiceProveu As Integer, ByVal acaoAcesso As TipoAcaoAcesso, ByVal exigeBiometria As TipoAcaoBiometria, ByVal textolinha1 As String, ByVal textolinha2 As String, ByVal tempoLiberacao As Integer)
        Try
            ' The time is clamped to 5..99, so 3 becomes 5 and 120 becomes 99.
            If tempoLiberacao < 5 Then tempoLiberacao = 5
            If tempoLiberacao > 99 Then tempoLiberacao = 99

            ' indiceProveu is the Comunicador index received in RegistroOnline, not a listaOnline
            ' position.
            objPROVEU.ListaEquipamentos.Item(indiceProveu).ResponderSolicitacaoAcesso(acaoAcesso, exigeBiometria, textolinha1, textolinha2, tempoLiberacao)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
        End Try
    End Sub

    'Funções auxiliares
    Private Function RetornarNomeArquivoLogDisponivel() As String
        ' Returns the first Comunicador<n>.ini that does not exist, starting at 1. If
        ' Comunicador1.ini could not be deleted, for example, Comunicador2.ini is returned.
        Dim valor As Integer = 0
        Dim nomeArquivo As String

        Do
            valor += 1
            nomeArquivo = minhaSESSAO.CaminhoApp & "Comunicador" & valor.ToString & ".ini"

            If Not File.Exists(nomeArquivo) Then
                Return nomeArquivo
            End If
        Loop
    End Function

    ''' <summary>
    ''' Each delete failure, such as a file still open, is ignored so the remaining files are still
    ''' removed.
    ''' </summary>
    Private Sub LimpaLogsEquipamento()
        Dim logs() As String = IO.Directory.GetFiles(minhaSESSAO.CaminhoApp, "Comunicador*.ini")

        For Each l As String In logs
            Try
                File.Delete(l)
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Opens one equipment for an offline operation. It stores the equipment's data and settings in
    ''' the shared fields, creates the Comunicador if needed, initializes it with a fresh log file,
    ''' registers the equipment and logs in with the current password. Any failing step returns its
    ''' code, and an exception returns Integer.MaxValue, which is ERRO_DESCONHECIDO.
    ''' </summary>
    Private Function Conectar(ByRef DadosEquip As stuEQUIPAMENTO) As TipoErroFuncoes
        ' During an online session the equipment is already open, so nothing is changed, not even
        ' sMEquip and sMConfig.
        If ComunicandoOffineDuranteOnline Then
            Return TipoErroFuncoes.RETORNO_OK
        End If

        sMEquip = DadosEquip
        sMConfig = RetornaConfig(sMEquip.Config)

        LimpaLogsEquipamento()
        System.Threading.Thread.Sleep(100)

        Dim arqLog As String = RetornarNomeArquivoLogDisponivel()
        Dim ret As Integer

        Try
            If objPROVEU Is Nothing Then
                objPROVEU = New Proveu.Comunicador.Comunicador()
            End If

            ' Initialized on every call, unlike LigaOnline, which initializes only once.
            ret = objPROVEU.Inicializar(arqLog)
            If Not ret = TipoErroFuncoes.RETORNO_OK Then GoTo finaliza

            Dim novoIndice As String = sMEquip.Codigo.PadLeft(4, "0")
            Call Threading.Thread.Sleep(100)

            ' Registers by code only; prvINDICE receives the index used by every later offline
            ' call.
            ret = objPROVEU.ListaEquipamentos.AdicionarEquipamento(novoIndice, prvINDICE)
            If Not ret = TipoErroFuncoes.RETORNO_OK Then GoTo finaliza

            ret = objPROVEU.ListaEquipamentos.Item(prvINDICE).Conectar(sMConfig.SenhaEquipamento)
            ' A rejected password is retried once with the pending new one after a four-second
            ' pause, and the code of that second attempt is returned.
            If ret = TipoErroFuncoes.ERRO_EQUIPAMENTO_SENHAINVALIDA Then
                Threading.Thread.Sleep(4000)
                ret = objPROVEU.ListaEquipamentos.Item(prvINDICE).Conectar(sMConfig.SenhaNovaEquipamento)
            End If

            If Not ret = TipoErroFuncoes.RETORNO_OK Then GoTo finaliza
        Catch ex As Exception
            ret = Integer.MaxValue
        End Try

finaliza:
        Return CType(ret, TipoErroFuncoes)
    End Function

    ''' <summary>
    ''' Releases the object entirely, so the next Conectar starts from a new Comunicador. Does
    ''' nothing when no object exists or during an online session.
    ''' </summary>
    Public Sub Desconectar()
        If ComunicandoOffineDuranteOnline Then
            Exit Sub
        End If

        If Not objPROVEU Is Nothing Then
            objPROVEU.ListaEquipamentos.Item(prvINDICE).Desconectar()
            objPROVEU = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Reads the settings again from sMEquip.Config, moves the new password into the current one,
    ''' and clears the new one. The result is saved to the database through Equipamentos.SalvaConfig
    ''' in RetornaString format.
    ''' </summary>
    Private Sub LimparSenhaNova()
        Dim eqp As New Equipamentos(minhaSESSAO)
        Dim senhaNovaConfig As stuCONFIG_PROVEU = RetornaConfig(sMEquip.Config)
        senhaNovaConfig.SenhaEquipamento = senhaNovaConfig.SenhaNovaEquipamento
        senhaNovaConfig.SenhaNovaEquipamento = ""
        eqp.SalvaConfig(sMEquip.ID, Me.RetornaString(senhaNovaConfig))
    End Sub

    ''' <summary>
    ''' Writes sMConfig as Configuracao.ini in the folder later passed to the device update, with
    ''' sections ParametrosGerais, Cracha, HorarioVerao and Perifericos. Booleans become SIM or NAO
    ''' and enum members become fixed words. Any failure is rethrown to EnviarPessoasConfiguracoes.
    ''' </summary>
    Private Sub SalvaArquivoConfiguracoes()
        Try
            Dim s As New System.Text.StringBuilder

            With s
                .AppendLine("[ParametrosGerais]")

                ' A pending new password is written in place of the current one, so the file
                ' carries the new password.
                If sMConfig.SenhaNovaEquipamento = "" Then
                    .Append("SenhaEquipamento=").AppendLine(sMConfig.SenhaEquipamento)
                Else
                    .Append("SenhaEquipamento=").AppendLine(sMConfig.SenhaNovaEquipamento)
                End If

                .Append("ListaCadastral=").AppendLine(StrSimNao(sMConfig.ListaCadastral))
                .Append("HabilitaDigitacao=").AppendLine(StrSimNao(sMConfig.HabilitaDigitacao))

                .Append("ExigeBiometria=")
                If sMConfig.ExigeBiometria = TipoExigeBiometria.Desativado Then
                    .AppendLine("NAO")
                ElseIf sMConfig.ExigeBiometria = TipoExigeBiometria.Lista Then
                    .AppendLine("LISTA")
                ElseIf sMConfig.ExigeBiometria = TipoExigeBiometria.Remoto Then
                    .AppendLine("REMOTO")
                End If

                .Append("ModoBiometria1N=").AppendLine(StrSimNao(sMConfig.ModoBiometria1N))
                .Append("ReconhecimentoRemotoDigital=").AppendLine(StrSimNao(sMConfig.ReconhecimentoRemotoDigital))
                .Append("OcultaDigitosTeclado=").AppendLine(StrSimNao(sMConfig.OcultaDigitosTeclado))

                .Append("SentidoEntrada=")
                If sMConfig.SentidoEntradaHorario Then
                    .AppendLine("HORARIO")
                Else
                    .AppendLine("ANTIHORARIO")
                End If

                .Append("LiberarUsuarios=")
                If sMConfig.LiberarUsuariosCadastrados Then
                    .AppendLine("CADASTRADOS")
                Else
                    .AppendLine("NAOCADASTRADOS")
                End If

                .Append("GravacaoRegistros=")
                If sMConfig.GravacaoRegistros = TipoGravacaoRegistros.Todos Then
                    .AppendLine("TODOS")
                ElseIf sMConfig.GravacaoRegistros = TipoGravacaoRegistros.Bloqueados Then
                    .AppendLine("BLOQUEADOS")
                ElseIf sMConfig.GravacaoRegistros = TipoGravacaoRegistros.Liberados Then
                    .AppendLine("LIBERADOS")
                ElseIf sMConfig.GravacaoRegistros = TipoGravacaoRegistros.NaoGravar Then
                    .AppendLine("NAOGRAVAR")
                End If

                .Append("ManterBracoLiberado=")
                If sMConfig.ManterBracoLiberado = TipoManterBracoLiberado.Desativado Then
                    .AppendLine("DESATIVADO")
                ElseIf sMConfig.ManterBracoLiberado = TipoManterBracoLiberado.Entrada Then
                    .AppendLine("ENTRADA")
                ElseIf sMConfig.ManterBracoLiberado = TipoManterBracoLiberado.Saida Then
                    .AppendLine("SAIDA")
                ElseIf sMConfig.ManterBracoLiberado = TipoManterBracoLiberado.Entrada_e_Saida Then
                    .AppendLine("ENTRADASAIDA")
                End If

                .Append("MemoriaCheia=")
                If sMConfig.MemoriaCheia = TipoMemoriaCheia.Bloquear Then
                    .AppendLine("BLOQUEAR")
                ElseIf sMConfig.MemoriaCheia = TipoMemoriaCheia.NaoRegistrar Then
                    .AppendLine("NAOREGISTRAR")
                ElseIf sMConfig.MemoriaCheia = TipoMemoriaCheia.Sobrescrever Then
                    .AppendLine("SOBRESCREVER")
                End If

                ' Format "00" pads to two digits, so 5 becomes "05".
                .Append("TimeOutRespostaSoftware=").AppendLine(sMConfig.TimeoutLiberacao.ToString("00"))
                .Append("AposTimeout=")
                If sMConfig.AposTimeoutLiberar Then
                    .AppendLine("LIBERAR")
                Else
                    .AppendLine("BLOQUEAR")
                End If
                .Append("TempoAcessoLiberado=").AppendLine(sMConfig.TempoAcessoLiberado.ToString("00"))

                .AppendLine("[Cracha]")
                .Append("NumeroDigitosCracha=").AppendLine(sMConfig.NumeroDigitosCracha.ToString("00"))
                .Append("TipoLeitor=")
                If sMConfig.TipoLeitor = OpcoesTipoLeitor.Infravermelho Then
                    .AppendLine("INFRAVERMELHO")
                Else
                    .AppendLine("PROXIMIDADE")
                End If

                .Append("TipoCodigoCracha=")
                If sMConfig.TipoCodigoCracha = OpcoesTipoCodigoCracha.Barras2de5Intercalado Then
                    .AppendLine("25")
                ElseIf sMConfig.TipoCodigoCracha = OpcoesTipoCodigoCracha.Barras3de9 Then
                    .AppendLine("39")
                ElseIf sMConfig.TipoCodigoCracha = OpcoesTipoCodigoCracha.Barras2de5Cripto Then
                    .AppendLine("25C")
                ElseIf sMConfig.TipoCodigoCracha = OpcoesTipoCodigoCracha.ProximidadeAbaTrack2 Then
                    .AppendLine("ABA")
                ElseIf sMConfig.TipoCodigoCracha = OpcoesTipoCodigoCracha.ProximidadeWiegand Then
                    .AppendLine("WI")
                End If


                .Append("DigitoVerificador=")
                If sMConfig.DigitoVerificador = TipoDigitoVerificador.Desativado Then
                    .AppendLine("DESABILITADO")
                ElseIf sMConfig.DigitoVerificador = TipoDigitoVerificador.Modulo10_Peso2 Then
                    .AppendLine("MODULO10")
                ElseIf sMConfig.DigitoVerificador = TipoDigitoVerificador.Modulo10_Peso3 Then
                    .AppendLine("MODULO10-1")
                ElseIf sMConfig.DigitoVerificador = TipoDigitoVerificador.Modulo11_Peso_sem_limite Then
                    .AppendLine("MODULO11")
                ElseIf sMConfig.DigitoVerificador = TipoDigitoVerificador.Modulo11_Peso9 Then
                    .AppendLine("MODULO11-1")
                End If

                .Append("ValidaQuantidadeDigitos=").AppendLine(StrSimNao(sMConfig.ValidaQuantidadeDigitos))
                .Append("MascaraCracha=").AppendLine(sMConfig.MascaraCracha)

                .AppendLine("[HorarioVerao]")
                .Append("InicioVerao=")
                ' Empty dates are written as 00/00.
                If sMConfig.InicioVerao = "" Then
                    .AppendLine("00/00")
                Else
                    .AppendLine(sMConfig.InicioVerao)
                End If

                .Append("FimVerao=")
                If sMConfig.FimVerao = "" Then
                    .AppendLine("00/00")
                Else
                    .AppendLine(sMConfig.FimVerao)
                End If

                .AppendLine("[Perifericos]")
                .Append("Leitor1=").AppendLine(StrTipoAcaoLeitor(sMConfig.Leitor1))
                .Append("Leitor2=").AppendLine(StrTipoAcaoLeitor(sMConfig.Leitor2))
                .Append("Biometria1=").AppendLine(StrTipoAcaoLeitor(sMConfig.Biometria1))
                .Append("Biometria2=").AppendLine(StrTipoAcaoLeitor(sMConfig.Biometria2))
                .Append("Teclado=").AppendLine(StrTipoAcaoLeitor(sMConfig.Teclado))
            End With

            ' False overwrites any earlier file.
            Using arquivoConfig As New StreamWriter(minhaSESSAO.CaminhoApp & "Configuracao.ini", False, ANSI)
                arquivoConfig.Write(s.ToString)
                arquivoConfig.Close()
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Any value not matched above, which among the members is only Pergunta, yields PERGUNTA.
    ''' </summary>
    Private Function StrTipoAcaoLeitor(ByVal t As TipoAcaoLeitor) As String
        If t = TipoAcaoLeitor.Desativado Then
            Return "DESATIVADO"
        ElseIf t = TipoAcaoLeitor.EntradaSaida Then
            Return "ENTRADASAIDA"
        ElseIf t = TipoAcaoLeitor.Entrada Then
            Return "ENTRADA"
        ElseIf t = TipoAcaoLeitor.Saida Then
            Return "SAIDA"
        ElseIf t = TipoAcaoLeitor.SaidaEntrada Then
            Return "SAIDAENTRADA"
        ElseIf t = TipoAcaoLeitor.Automatico Then
            Return "AUTOMATICO"
        Else
            Return "PERGUNTA"
        End If
    End Function

    Private Function StrSimNao(ByVal b As Boolean) As String
        If b Then
            Return "SIM"
        Else
            Return "NAO"
        End If
    End Function

    ''' <summary>
    ''' Searches by database ID and returns the listaOnline position, or -1; the index-based twin
    ''' below searches by Comunicador index.
    ''' </summary>
    Private Function RetornaEquipOnlinePorID(ByVal EquipamentoID As Integer) As Integer
        Dim indice As Integer = -1

        For i As Integer = 0 To listaOnline.Count - 1
            Dim tmp As stuLISTA_EQUIPS = listaOnline.Item(i)
            If tmp.stEquip.ID = EquipamentoID Then
                indice = i
                Exit For
            End If
        Next

        Return indice
    End Function

    ''' <summary>
    ''' Maps a Comunicador index from an event to its listaOnline position, or -1 when the equipment
    ''' is no longer online.
    ''' </summary>
    Private Function RetornaEquipOnlinePorIndice(ByVal indiceProveu As Integer) As Integer
        Dim indice As Integer = -1

        For i As Integer = 0 To listaOnline.Count - 1
            Dim tmp As stuLISTA_EQUIPS = listaOnline.Item(i)
            If tmp.Indice = indiceProveu Then
                indice = i
                Exit For
            End If
        Next

        Return indice
    End Function

    ''' <summary>
    ''' On a dropped connection, announces the offline state from a new thread. On that same thread
    ''' it retries ReconectaOnline every four seconds until an attempt succeeds or FinalizaOnline
    ''' removes the equipment. Events for equipments not in listaOnline are ignored.
    ''' </summary>
    Private Sub objPROVEU_OnDesconecta(ByVal numeroEquipamento As String, ByVal indiceEquipamento As Integer) Handles objPROVEU.OnDesconecta
        Dim idLista As Integer = RetornaEquipOnlinePorIndice(indiceEquipamento)
        If idLista = -1 Then
            Exit Sub
        End If

        Dim monitor As New Threading.Thread(Sub()
                                                RaiseEvent MudouEstadoOnline(False, listaOnline.Item(idLista).stEquip.ID)

                                                ' The position is looked up again on each pass
                                                ' because FinalizaOnline can remove entries and
                                                ' shift positions.
                                                Dim pos As Integer = RetornaEquipOnlinePorIndice(indiceEquipamento)
                                                Do While pos <> -1
                                                    ' The lock covers the reset of estaOnline and the
                                                    ' reconnection attempt, so two reconnect loops do
                                                    ' not interleave there. Exit Do leaves both the lock
                                                    ' and the loop when the attempt succeeded.
                                                    SyncLock listaOnline
                                                        estaOnline = False
                                                        ReconectaOnline(pos)
                                                        If estaOnline Then Exit Do
                                                    End SyncLock
                                                    Threading.Thread.Sleep(4000)
                                                    pos = RetornaEquipOnlinePorIndice(indiceEquipamento)
                                                Loop
                                            End Sub)

        monitor.Start()
    End Sub

    ''' <summary>
    ''' Library exceptions arrive as text, so they are wrapped in an Exception only to log them.
    ''' </summary>
    Private Sub objPROVEU_OnExcecao(ByVal classeExcecao As String, ByVal msgExcecao As String) Handles objPROVEU.OnExcecao
        Dim ex As New Exception("Erro Comunicador Proveu: " & vbNewLine & msgExcecao & vbNewLine & classeExcecao)
        GravaErro(minhaSESSAO, ex)
    End Sub

    ''' <summary>
    ''' Maps the peripheral code as RecebeRegistrosOffline does, but code 1 uses the reader type
    ''' from this equipment's own settings in listaOnline. It then raises RegistroOnline on a new
    ''' thread. Requests from equipments not in listaOnline are ignored.
    ''' </summary>
    Private Sub objPROVEU_OnSolicitarAcesso(ByVal numeroEquipamento As String, ByVal indiceEquipamento As Integer, ByVal numeroCracha As String, ByVal periferico As Integer, ByVal operacao As Integer, ByVal dataHora As String, ByVal crachaMestre As String, ByVal template() As Byte) Handles objPROVEU.OnSolicitarAcesso
        Dim idLista As Integer = RetornaEquipOnlinePorIndice(indiceEquipamento)
        If idLista = -1 Then
            Exit Sub
        End If

        Dim tipoPeriferico As TiposPerifericos
        Select Case periferico.ToString
            Case "1"
                Dim eq As stuLISTA_EQUIPS = listaOnline.Item(idLista)
                If eq.stConfig.TipoLeitor = OpcoesTipoLeitor.Proximidade Then
                    tipoPeriferico = TiposPerifericos.Proximidade
                Else
                    tipoPeriferico = TiposPerifericos.Barras
                End If
            Case "2"
                tipoPeriferico = TiposPerifericos.Teclado
            Case "3"
                tipoPeriferico = TiposPerifericos.Biometria
            Case "4"
                tipoPeriferico = TiposPerifericos.Biometria
            Case "5"
                tipoPeriferico = TiposPerifericos.Biometria
            Case Else
                tipoPeriferico = TiposPerifericos.Outros
        End Select

        Dim monitor As New Threading.Thread(Sub()
                                                ' Passes the Comunicador index through so the
                                                ' handler can answer with RespondeOnline.
                                                RaiseEvent RegistroOnline(indiceEquipamento, listaOnline.Item(idLista).stEquip.ID, numeroCracha, tipoPeriferico, operacao, dataHora, crachaMestre)
                                            End Sub)
        monitor.Start()
    End Sub

    ''' <summary>
    ''' Forwards the status of an equipment still in listaOnline on a new thread, reporting its
    ''' database ID instead of the Comunicador index.
    ''' </summary>
    Private Sub objPROVEU_OnStatusAcesso(ByVal numeroEquipamento As String, ByVal indiceEquipamento As Integer, ByVal status As Integer) Handles objPROVEU.OnStatusAcesso
        Dim idLista As Integer = RetornaEquipOnlinePorIndice(indiceEquipamento)
        If idLista = -1 Then
            Exit Sub
        End If

        Dim monitor As New Threading.Thread(Sub()
                                                RaiseEvent StatusOnline(listaOnline.Item(idLista).stEquip.ID, status)
                                            End Sub)
        monitor.Start()
    End Sub
End Class
