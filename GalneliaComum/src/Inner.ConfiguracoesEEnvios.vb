' Converts an Inner device's backslash-separated configuration string into a ConfigInner and back,
' and pushes configuration, display messages, the clock and access lists to the device. Each send
' method follows the same pattern: it connects with Conectar, stages settings through the Definir,
' Configurar and Inserir calls, commits them with one Enviar call whose result is compared to
' RET_COMANDO_OK, and then calls Desconectar. The two methods that take NaoConectar skip the
' connect and disconnect steps so a caller that already holds the connection can use them. The
' stored DadosEquip.Config string is parsed again by RetornaConfig on every call, so
' RetornaStringConfig must write the fields in the same order. Failures come back as a
' stuRESPOSTA_OFFLINE with ErroComunicacao set and a message translated through the session, while
' a response left untouched means success.
Imports System.Threading

Partial Public Class Inner
    Implements IEquipamentoOffline


#Region "Declaração de Variaveis e Eventos"

    Public RegistrosOffline As New List(Of stuDADOSOFFLINE)

    Public ListaInnersOnline As New List(Of Equipamentos.stuEQUIPAMENTO)

    Public PararOnline As Boolean = False

#End Region

#Region "Construtor"

    ''' <summary>
    ''' Keeps the session so every error and progress message below can be translated with
    ''' TraduzPalavra.
    ''' </summary>
    Public Sub New(ByVal s As Sessao)
        mSessao = s
    End Sub

#End Region

#Region "Configurações"

    ''' <summary>
    ''' Parses the string written by RetornaStringConfig, where field N sits at index N after
    ''' splitting on backslashes. A string with fewer than 38 fields gets the full set of defaults
    ''' instead of a partial parse.
    ''' </summary>
    Public Function RetornaConfig(ByVal Config As String) As ConfigInner
        Try
            Dim retorno As New ConfigInner
            Dim mvarConfig() As String = Config.Split("\"c)
            ' An upper bound below 37 means indices 0 to 37 are not all present. For example, an
            ' empty string splits into one element with upper bound 0, so it takes this branch.
            If mvarConfig.GetUpperBound(0) < 37 Then
                ' ConfigRele is reused for both relays, which works only because each assignment
                ' to retorno.Rele1 and retorno.Rele2 stores its own copy of the structure.
                Dim mvarRele As ConfigRele
                retorno.ModoDeComunicao = ModoComunicacao.Offline
                retorno.OnOff = False
                retorno.TipoDeLeitor = TipoLeitor.CodigoDeBarras
                retorno.Leitor1 = ConfigLeitor.EntradaESaida
                retorno.Leitor2 = ConfigLeitor.Desativado
                retorno.HabilitarTeclado = True
                retorno.HabilitarDigitais = False
                retorno.HabilitarDoisWiegand = False
                retorno.ExibirMsgLeitor2 = False
                'Reles
                mvarRele.Acionar = TipoRele.Desativado
                mvarRele.Tempo = 0
                retorno.Rele1 = mvarRele
                mvarRele.Acionar = TipoRele.Desativado
                mvarRele.Tempo = 0
                retorno.Rele2 = mvarRele
                retorno.AcionarRelesEmOn = False
                retorno.NaoAcionarSeFuncao = False
                'End Reles
                retorno.Acesso = TipoAcesso.ControlaTodos
                retorno.TipoRegistroProximidade = TipoRegistroDefault.Manual
                retorno.TipoRegistroBiometria = TipoRegistroDefault.Manual
                retorno.RegistrarNegados = TipoRegistroNegado.NaoRegistrar
                retorno.QuantidadeDigitos = 14
                retorno.PadraoTopdata = False
                retorno.CodigoEmpresa = 0
                retorno.Master = "0"
                retorno.MasterLibera = True
                retorno.PorcentagemRevista = 0
                retorno.OcultarDigitos = False
                retorno.AvisarPassagemForcada = True
                retorno.AvisarMemoriaCheia = False

                retorno.ModuloBimetrico = TipoModuloBiometrico.PerguntaES
                retorno.CatracaInvertida = False

                ' The three offline messages are not set field by field here;
                ' DefinirMensagensPadrao fills them in on the defaults.
                DefinirMensagensPadrao(retorno)
            Else
                Dim Rel As ConfigRele
                Dim ConfigMsg As ConfigMensagem
                ' Enum and byte fields are stored as their numeric value, and boolean fields as
                ' the True or False text that RetornaStringConfig writes.
                retorno.ModoDeComunicao = Convert.ToByte(mvarConfig(0))
                retorno.OnOff = Convert.ToBoolean(mvarConfig(1))
                retorno.TipoDeLeitor = Convert.ToByte(mvarConfig(2))
                retorno.Leitor1 = Convert.ToByte(mvarConfig(3))
                retorno.Leitor2 = Convert.ToByte(mvarConfig(4))
                retorno.HabilitarTeclado = Convert.ToBoolean(mvarConfig(5))
                retorno.HabilitarDigitais = Convert.ToBoolean(mvarConfig(6))
                retorno.HabilitarDoisWiegand = Convert.ToBoolean(mvarConfig(7))
                retorno.ExibirMsgLeitor2 = Convert.ToBoolean(mvarConfig(8))
                Rel = New ConfigRele
                Rel.Acionar = Convert.ToByte(mvarConfig(9))

                Rel.Tempo = Convert.ToByte(mvarConfig(10))
                retorno.Rele1 = Rel
                Rel = New ConfigRele
                Rel.Acionar = Convert.ToByte(mvarConfig(11))

                Rel.Tempo = Convert.ToByte(mvarConfig(12))
                retorno.Rele2 = Rel
                retorno.AcionarRelesEmOn = Convert.ToBoolean(mvarConfig(13))
                retorno.NaoAcionarSeFuncao = Convert.ToBoolean(mvarConfig(14))
                retorno.Acesso = Convert.ToByte(mvarConfig(15))
                retorno.TipoRegistroProximidade = Convert.ToByte(mvarConfig(16))
                retorno.TipoRegistroBiometria = Convert.ToByte(mvarConfig(17))
                retorno.RegistrarNegados = Convert.ToByte(mvarConfig(18))
                retorno.QuantidadeDigitos = Convert.ToByte(mvarConfig(19))
                retorno.PadraoTopdata = Convert.ToBoolean(mvarConfig(20))
                retorno.CodigoEmpresa = Convert.ToInt32(mvarConfig(21))
                retorno.Master = mvarConfig(22)
                retorno.MasterLibera = Convert.ToBoolean(mvarConfig(23))
                retorno.PorcentagemRevista = Convert.ToByte(mvarConfig(24))
                retorno.OcultarDigitos = Convert.ToBoolean(mvarConfig(25))
                retorno.AvisarPassagemForcada = Convert.ToBoolean(mvarConfig(26))
                retorno.AvisarMemoriaCheia = Convert.ToBoolean(mvarConfig(27))
                'Mensagem Padrao
                ConfigMsg = New ConfigMensagem
                ConfigMsg.MostrarData = Convert.ToBoolean(mvarConfig(28))
                ' Accents are stripped when reading as well as when writing, so the device always
                ' receives plain characters even if the stored string was edited elsewhere.
                ConfigMsg.MensagemLinha1 = Tira_Acentos(mvarConfig(29))
                ConfigMsg.MensagemLinha2 = Tira_Acentos(mvarConfig(30))
                retorno.MensagemPadraoOffline = ConfigMsg
                ConfigMsg = New ConfigMensagem
                ConfigMsg.MostrarData = Convert.ToBoolean(mvarConfig(31))
                ConfigMsg.MensagemLinha1 = Tira_Acentos(mvarConfig(32))
                ConfigMsg.MensagemLinha2 = Tira_Acentos(mvarConfig(33))
                retorno.MensagemEntradaOffline = ConfigMsg
                ConfigMsg = New ConfigMensagem
                ConfigMsg.MostrarData = Convert.ToBoolean(mvarConfig(34))
                ConfigMsg.MensagemLinha1 = Tira_Acentos(mvarConfig(35))
                ConfigMsg.MensagemLinha2 = Tira_Acentos(mvarConfig(36))
                retorno.MensagemSaidaOffline = ConfigMsg

                retorno.ModuloBimetrico = Convert.ToByte(mvarConfig(37))
                ' Index 38 is optional. A 38-field string (indices 0 to 37) parses fully and
                ' leaves CatracaInvertida at its initial value.
                If mvarConfig.Length >= 39 Then
                    retorno.CatracaInvertida = mvarConfig(38)
                End If

            End If
            Return retorno
        Catch ex As Exception
            ' Any conversion failure, such as a non-numeric byte field or a value above 255, falls
            ' back to the default configuration. It does this by parsing an empty string, which
            ' always takes the short-string branch and so cannot recurse again.
            Return RetornaConfig("")
        End Try
    End Function

    ''' <summary>
    ''' Writes all 39 fields (indices 0 to 38) in the order RetornaConfig reads them and joins them
    ''' with backslashes.
    ''' </summary>
    Public Function RetornaStringConfig(ByVal Config As ConfigInner) As String
        Dim v(38) As String
        v(0) = Convert.ToByte(Config.ModoDeComunicao).ToString
        v(1) = Config.OnOff.ToString
        v(2) = Convert.ToByte(Config.TipoDeLeitor).ToString
        v(3) = Convert.ToByte(Config.Leitor1).ToString
        v(4) = Convert.ToByte(Config.Leitor2).ToString
        v(5) = Config.HabilitarTeclado.ToString
        v(6) = Config.HabilitarDigitais.ToString
        v(7) = Config.HabilitarDoisWiegand.ToString
        v(8) = Config.ExibirMsgLeitor2.ToString
        'Reles
        v(9) = Convert.ToByte(Config.Rele1.Acionar).ToString
        ' Tempo is written without a byte conversion because it is already numeric. The same holds
        ' for QuantidadeDigitos, CodigoEmpresa and PorcentagemRevista.
        v(10) = Config.Rele1.Tempo.ToString
        v(11) = Convert.ToByte(Config.Rele2.Acionar).ToString
        v(12) = Config.Rele2.Tempo.ToString
        v(13) = Config.AcionarRelesEmOn.ToString
        v(14) = Config.NaoAcionarSeFuncao.ToString
        'End Reles
        v(15) = Convert.ToByte(Config.Acesso).ToString
        v(16) = Convert.ToByte(Config.TipoRegistroProximidade).ToString
        v(17) = Convert.ToByte(Config.TipoRegistroBiometria).ToString
        v(18) = Convert.ToByte(Config.RegistrarNegados).ToString
        v(19) = Config.QuantidadeDigitos.ToString
        v(20) = Config.PadraoTopdata.ToString
        v(21) = Config.CodigoEmpresa.ToString
        v(22) = Config.Master
        v(23) = Config.MasterLibera.ToString
        v(24) = Config.PorcentagemRevista.ToString
        v(25) = Config.OcultarDigitos.ToString
        v(26) = Config.AvisarPassagemForcada.ToString
        v(27) = Config.AvisarMemoriaCheia.ToString
        v(28) = Config.MensagemPadraoOffline.MostrarData.ToString
        v(29) = Tira_Acentos(Config.MensagemPadraoOffline.MensagemLinha1)
        v(30) = Tira_Acentos(Config.MensagemPadraoOffline.MensagemLinha2)
        v(31) = Config.MensagemEntradaOffline.MostrarData.ToString
        v(32) = Tira_Acentos(Config.MensagemEntradaOffline.MensagemLinha1)
        v(33) = Tira_Acentos(Config.MensagemEntradaOffline.MensagemLinha2)
        v(34) = Config.MensagemSaidaOffline.MostrarData.ToString
        v(35) = Tira_Acentos(Config.MensagemSaidaOffline.MensagemLinha1)
        v(36) = Tira_Acentos(Config.MensagemSaidaOffline.MensagemLinha2)
        v(37) = Convert.ToByte(Config.ModuloBimetrico).ToString
        v(38) = Config.CatracaInvertida.ToString
        Return String.Join("\", v)
    End Function

    ''' <summary>
    ''' Round-trips the stored string. It parses it (an unparseable string becomes all defaults),
    ''' replaces the messages with DefinirMensagensPadrao, and writes the result back into the
    ''' caller's structure through ByRef.
    ''' </summary>
    Public Sub UsarMensagensPadrao(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO)
        Dim config As ConfigInner = RetornaConfig(DadosEquip.Config)
        DefinirMensagensPadrao(config)

        DadosEquip.Config = RetornaStringConfig(config)
    End Sub

#End Region

#Region "Configuração"

    ''' <summary>
    ''' The interface entry point always connects and disconnects on its own.
    ''' </summary>
    Public Function EnviaConfiguracoes(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes

        Return EnviaConfiguracoes(DadosEquip, False)
    End Function

    ''' <summary>
    ''' The Inner's configuration is only sent (EnviaConfiguracoes); reading it back is refused and
    ''' DadosEquip is left as it is.
    ''' </summary>
    Public Function RecebeConfiguracoes(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        Return New stuRESPOSTA_OFFLINE With {.ErroComunicacao = True, .MensagemErro = mSessao.TraduzPalavra("Operação não suportada por este equipamento", False, False)}
    End Function

    ''' <summary>
    ''' When NaoConectar is True, the caller must already be connected and must disconnect
    ''' afterwards. This method then never calls Conectar or Desconectar.
    ''' </summary>
    Public Function EnviaConfiguracoes(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal NaoConectar As Boolean) As stuRESPOSTA_OFFLINE

        Dim msgError As New stuRESPOSTA_OFFLINE

        If Not NaoConectar Then
            If Conectar(DadosEquip) = False Then ' Error
                msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
                msgError.ErroComunicacao = True
                Return msgError
            End If
        End If

        Dim config As ConfigInner = RetornaConfig(DadosEquip.Config)
        ' Convert.ToByte of a Boolean yields 1 for True and 0 for False. Negating PadraoTopdata
        ' therefore sends 0 when it is True and 1 when it is False.
        DefinirPadraoCartao(Convert.ToByte(Not config.PadraoTopdata))

        ' Only Offline and Online values stage a mode. Any other stored value leaves the device's
        ' mode setting unstaged.
        If config.ModoDeComunicao = ModoComunicacao.Offline Then
            ConfigurarInnerOffLine()
        ElseIf config.ModoDeComunicao = ModoComunicacao.Online Then
            ConfigurarInnerOnLine()
        End If

        ' The calls from here down only stage values. Nothing reaches the device until
        ' EnviarConfiguracoes runs.
        ConfigurarTipoLeitor(Convert.ToByte(config.TipoDeLeitor))

        ConfigurarLeitor1(Convert.ToByte(config.Leitor1))

        ConfigurarLeitor2(Convert.ToByte(config.Leitor2))

        HabilitarTeclado(Convert.ToByte(config.HabilitarTeclado), Convert.ToByte(config.OcultarDigitos))

        ConfigurarWiegandDoisLeitores(Convert.ToByte(config.HabilitarDoisWiegand), Convert.ToByte(config.ExibirMsgLeitor2))

        ConfigurarAcionamento1(Convert.ToByte(config.Rele1.Acionar), config.Rele1.Tempo)

        ConfigurarAcionamento2(Convert.ToByte(config.Rele2.Acionar), config.Rele2.Tempo)

        DefinirTipoListaAcesso(Convert.ToByte(config.Acesso))

        DefinirFuncaoDefaultLeitoresProximidade(Convert.ToByte(config.TipoRegistroProximidade))

        DefinirFuncaoDefaultSensorBiometria(Convert.ToByte(config.TipoRegistroBiometria))

        RegistrarAcessoNegado(Convert.ToByte(config.RegistrarNegados))

        DefinirQuantidadeDigitosCartao(config.QuantidadeDigitos)

        ' The company code is staged only when PadraoTopdata is set, the same condition that makes
        ' DefinirPadraoCartao send 0.
        If config.PadraoTopdata Then
            DefinirCodigoEmpresa(config.CodigoEmpresa)
        End If

        CartaoMasterLiberaAcesso(Convert.ToByte(config.MasterLibera))

        Dim master As String = config.Master
        ' An empty master card number is sent as "0" rather than as an empty string.
        If master = "" Then master = "0"
        DefinirNumeroCartaoMaster(master)

        DefinirPorcentagemRevista(config.PorcentagemRevista)

        ' The flag is negated, so AvisarPassagemForcada True sends 0 and False sends 1.
        DesabilitarBipCatraca(Convert.ToByte(Not config.AvisarPassagemForcada))

        AvisarQuandoMemoriaCheia(Convert.ToByte(config.AvisarMemoriaCheia))

        ReceberDataHoraDadosOnLine(0)

        ' Enviar configurações
        Dim ret As Byte = EnviarConfiguracoes(Convert.ToInt32(DadosEquip.Codigo))
        ' On failure the connection is closed only if this method opened it, so a caller using
        ' NaoConectar keeps its connection.
        If ret <> RET_COMANDO_OK Then
            msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) + " " + mSessao.TraduzPalavra("configurações", False, False).ToLower()
            msgError.ErroComunicacao = True
            If Not NaoConectar Then
                Desconectar()
            End If
            Return msgError
        End If

        ' Configurar modo de comunicacao
        If config.ModoDeComunicao = ModoComunicacao.Online Then
            ' The online mode switch is applied only after the staged configuration was accepted,
            ' and only for Online mode.
            ConfigurarModoOnOff(DadosEquip)
        End If

        If Not NaoConectar Then
            Desconectar()
        End If

        ' msgError is still empty here, which callers read as success.
        Return msgError
    End Function

#End Region

#Region "Mensagens"

    Public Function EnviaMensagens(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Return EnviaMensagens(DadosEquip, False)
    End Function

    ''' <summary>
    ''' The two modes send different messages. With NaoConectar, only the online default message is
    ''' sent over the caller's connection. Otherwise the connection is opened here and the three
    ''' offline messages are staged and sent.
    ''' </summary>
    Public Function EnviaMensagens(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal NaoConectar As Boolean) As stuRESPOSTA_OFFLINE

        Dim msgError As New stuRESPOSTA_OFFLINE
        Dim Msg As String
        Dim ret As Byte

        If Not NaoConectar Then
            If Conectar(DadosEquip) = False Then ' Error
                msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
                msgError.ErroComunicacao = True
                Return msgError
            End If
        End If

        Dim config As ConfigInner = RetornaConfig(DadosEquip.Config)

        If NaoConectar Then
            ' Mensagens do leitor quando controle de acesso estiver on-line
            ret = EnviarMensagemPadraoOnLine(Convert.ToInt32(DadosEquip.Codigo), 1, "")
            If ret <> RET_COMANDO_OK Then
                msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) + " " + mSessao.TraduzPalavra("mensagens", False, False).ToLower() + " " + mSessao.TraduzPalavra("online", False, False).ToLower()
                msgError.ErroComunicacao = True
                ' No Desconectar on this path because the connection belongs to the caller.
                Return msgError
            End If
        End If

        If Not NaoConectar Then
            ' Mensagens do leitor quando controle de acesso estiver off-line
            ' Mensagens do leitor quando controle de acesso estiver off-line - Leitor 1
            Msg = ""
            If Not config.MensagemPadraoOffline.MostrarData Then
                Msg = config.MensagemPadraoOffline.MensagemLinha1.PadRight(16)
            End If
            Msg = Msg + config.MensagemPadraoOffline.MensagemLinha2.PadRight(16)
            DefinirMensagemPadraoOffLine(Convert.ToByte(config.MensagemPadraoOffline.MostrarData), Msg)

            ' Mensagens do leitor quando controle de acesso estiver off-line - Leitor 1
            ' Mensagens do leitor quando controle de acesso estiver off-line - Entrada
            Msg = ""
            If Not config.MensagemEntradaOffline.MostrarData Then
                Msg = config.MensagemEntradaOffline.MensagemLinha1.PadRight(16)
            End If
            Msg = Msg + config.MensagemEntradaOffline.MensagemLinha2.PadRight(16)
            DefinirMensagemEntradaOffLine(Convert.ToByte(config.MensagemEntradaOffline.MostrarData), Msg)

            ' Mensagens do leitor quando controle de acesso estiver off-line - Entrada
            ' Mensagens do leitor quando controle de acesso estiver off-line - Saída
            Msg = ""
            If Not config.MensagemSaidaOffline.MostrarData Then
                Msg = config.MensagemSaidaOffline.MensagemLinha1.PadRight(16)
            End If
            Msg = Msg + config.MensagemSaidaOffline.MensagemLinha2.PadRight(16)
            DefinirMensagemSaidaOffLine(Convert.ToByte(config.MensagemSaidaOffline.MostrarData), Msg)

            ' Mensagens do leitor quando controle de acesso estiver off-line - Saída
            ' Enviar mensagens offline
            ret = EnviarMensagensOffLine(Convert.ToInt32(DadosEquip.Codigo))
            If ret <> RET_COMANDO_OK Then
                msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) + " " + mSessao.TraduzPalavra("mensagens", False, False).ToLower() + " " + mSessao.TraduzPalavra("offline", False, False).ToLower()
                msgError.ErroComunicacao = True
                Desconectar()
                Return msgError
            End If
        End If


        If Not NaoConectar Then
            Desconectar()
        End If

        Return msgError
    End Function

#End Region

#Region "Data e Hora"

    ' Enviar Datae Hora
    Public Function EnviaDataHora(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora

        Dim msgError As New stuRESPOSTA_OFFLINE
        Dim Dia, Mes, Ano, Hora, Minuto, Segundo, ret As Byte


        If Conectar(DadosEquip) = False Then
            msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            msgError.ErroComunicacao = True
            Return msgError
        End If

        Dim Agora As Date = Date.Now
        Dia = Convert.ToByte(Agora.Day)
        Mes = Convert.ToByte(Agora.Month)

        ' The year goes out as two digits (0 to 99) and the hour in 24-hour form (0 to 23), which
        ' fits in a byte where a four-digit year would not.
        Ano = Convert.ToByte(Agora.ToString("yy"))
        Hora = Convert.ToByte(Agora.ToString("HH"))

        Minuto = Convert.ToByte(Agora.Minute)

        Segundo = Convert.ToByte(Agora.Second)

        ' Enviar Data e Hora
        ret = EnviarRelogio(Convert.ToInt32(DadosEquip.Codigo), Dia, Mes, Ano, Hora, Minuto, Segundo)
        If ret <> RET_COMANDO_OK Then
            msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar data e hora", False, False)
            msgError.ErroComunicacao = True
            Desconectar()
            Return msgError
        End If


        ' Connection is always closed here because this method always opens it.
        Desconectar()

        Return msgError
    End Function
#End Region

#Region "Pessoas e Horários"

    ' Enviar Pessoas e horários
    Public Function EnviaPessoasHorarios(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean) As stuRESPOSTA_OFFLINE

        Dim msgError As New stuRESPOSTA_OFFLINE
        Dim ret As Byte

        ' Validar a quantidade máxima de horários
        If Not TestaLimiteHorarios() Then
            msgError.MensagemErro = mSessao.TraduzPalavra("O número de horários cadastrados é maior do que o suportado pelo equipamento", False, False)
            msgError.ErroComunicacao = True
            Return msgError
        End If

        ' Conectar com a catraca /rede de catracas
        If Conectar(DadosEquip) = False Then ' Error
            msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            msgError.ErroComunicacao = True
            Return msgError
        End If

        ' unita horários e horários de usuários
        Dim horarios As DataTable = RetornaHorarios()

        ' listar pessoas
        Dim dt As DataTable = RetornaPessoas(horarios, DadosEquip.ID, SomenteSemDigital, IgnorarBloqueados)

        ' The total_horarios and total_pessoas counts appear only in these progress texts raised
        ' through the Mensagem event.
        RaiseEvent Mensagem(mSessao.TraduzPalavra("Enviando", False, False) + " " + total_horarios.ToString + " " + mSessao.TraduzPalavra("horários", False, False).ToLower + "...")

        For Each dr As DataRow In horarios.Rows
            ' Every column is converted with Convert.ToByte, so each value must be 0 to 255.
            ' Anything else throws out of this method with the connection still open.
            InserirHorarioAcesso(Convert.ToByte(dr("numero")), Convert.ToByte(dr("dia")), Convert.ToByte(dr("faixa")), Convert.ToByte(dr("hora")), Convert.ToByte(dr("minuto")))
        Next

        ret = EnviarHorariosAcesso(Convert.ToInt32(DadosEquip.Codigo))
        If ret <> RET_COMANDO_OK Then
            msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) + " " + mSessao.TraduzPalavra("horários", False, False).ToLower
            msgError.ErroComunicacao = True
            Desconectar()
            Return msgError
        End If
        RaiseEvent Mensagem(mSessao.TraduzPalavra("concluído", False, False).ToLower())

        ' --------------------------------------------------------------- Pessoas

        RaiseEvent Mensagem(mSessao.TraduzPalavra("Enviando", False, False) + " " + total_pessoas.ToString + " " + mSessao.TraduzPalavra("pessoas", False, False).ToLower + "...")

        ' The card pattern and digit count are staged again before the access list, using the same
        ' conversions as EnviaConfiguracoes, so card numbers are read with the stored settings
        ' even if the configuration was never sent.
        Dim config As ConfigInner = RetornaConfig(DadosEquip.Config)

        ' Definir padrão do cartão
        DefinirPadraoCartao(Convert.ToByte(Not config.PadraoTopdata))

        ' Definir quantidade de dígitos do cartão
        DefinirQuantidadeDigitosCartao(config.QuantidadeDigitos)

        For Each dr As DataRow In dt.Rows
            ' Lista de Acesso
            InserirUsuarioListaAcesso(dr("cartao").ToString, Convert.ToByte(dr("horario")))
        Next

        ' A half-second pause separates staging the access list from sending it. The same pause
        ' comes before the biometric exemption list.
        Thread.Sleep(500)

        ' Enviar dados de listas de acesso
        ret = EnviarListaAcesso(Convert.ToInt32(DadosEquip.Codigo))
        If ret <> RET_COMANDO_OK Then
            msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) + " " + mSessao.TraduzPalavra("lista de acesso", False, False).ToLower
            msgError.ErroComunicacao = True
            Desconectar()
            Return msgError
        End If

        Dim configBio As Inner.ConfigInner = RetornaConfig(DadosEquip.Config)

        If configBio.HabilitarDigitais Then
            ' Inserir lista de usuários sem digital bio
            Dim dtSemDigital As DataTable = RetornaPessoasSemDigital()

            ' The exemption list is capped at 250 people. With 251 rows nothing from this list is
            ' sent, but the schedules and access list already sent remain on the device.
            If dtSemDigital.Rows.Count > 250 Then
                msgError.MensagemErro = mSessao.TraduzPalavra("Não é possível enviar mais do que 250 pessoas com a opção 'Não verificar biometria' marcada ao equipamento", False, False)
                msgError.ErroComunicacao = True
                Desconectar()
                Return msgError
            End If

            For Each dr As DataRow In dtSemDigital.Rows
                ' Lista de Acesso
                Dim cartao As String = dr("n_identificador").ToString
                ' Cards here come from the n_identificador column, not from the cartao column used
                ' for the access list.
                IncluirUsuarioSemDigitalBio(cartao)
            Next

            Thread.Sleep(500)

            ' Enviar lista de usuários sem digital
            ret = EnviarListaUsuariosSemDigitalBio(Convert.ToInt32(DadosEquip.Codigo))
            If ret <> RET_COMANDO_OK Then
                msgError.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) + " " + mSessao.TraduzPalavra("lista de usuários sem digital", False, False)
                msgError.ErroComunicacao = True
                Desconectar()
                Return msgError
            End If

            ' The closing progress message for people is raised only when the biometric list was
            ' sent. Without digital enrolment, no final message follows the access list.
            RaiseEvent Mensagem(mSessao.TraduzPalavra("concluído", False, False).ToLower())
        End If

        Desconectar()

        Return msgError
    End Function

#End Region

End Class
