' Converts a device configuration to and from a backslash-separated string, and downloads the
' records stored on the device as part of HenryPrimmeAcesso's IEquipamentoOffline support.
' RetornaConfig and RetornaStringConfig map the same 66 field positions in opposite directions.
' RecebeRegistrosOffline uses RetornaConfig to read the last collected record index from the
' equipment's stored config. After a successful download it uses RetornaStringConfig to write the
' advanced index back. Download progress is reported from the size of the shared _registrosOffline
' list. RetornaListaDadosOffline exposes that list and ApagaListaDadosOffline empties it.
Imports Galnelia.Comum.Automatico

Partial Public Class HenryPrimmeAcesso
    Implements IEquipamentoOffline

#Region "declarações"

#End Region

#Region "Interface IEquipamentoOffline"

    ''' <summary>
    ''' Public entry for a status query. It hands the work to RecebeStatusInterno with True as the
    ''' first argument, while RecebeRegistrosOffline calls the same helper with False and no
    ''' equipment data. valor is ByRef so the helper can return the status text in it, and
    ''' RecebeRegistrosOffline relies on this when it reads msgStatus.
    ''' </summary>
    Public Function RecebeStatus(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, status As TiposStatus, ByRef valor As String) As stuRESPOSTA_OFFLINE

        Return RecebeStatusInterno(True, DadosEquip, status, valor)

    End Function

    ''' <summary>
    ''' Serializes Config into the string that RetornaConfig parses and that RecebeRegistrosOffline
    ''' saves through SalvaConfig. Booleans are written as True/False text and enum fields as their
    ''' numeric value (via CByte or CInt), so the implicit conversions in RetornaConfig can turn
    ''' each field back into its type.
    ''' </summary>
    Public Function RetornaStringConfig(Config As sDadosConfigs) As String

        ' The 66 slots (0 to 65) must keep the same order as the indexes in RetornaConfig. A
        ' backslash in a value is written as a space, so that it cannot split into extra fields
        ' and shift every later index on reading.
        Dim config_str(65) As String
        Dim config_separador As Char = "\"

        config_str(0) = Config.AutoOn.ToString
        config_str(1) = Config.BeepTeclado.ToString
        config_str(2) = Config.Bio1N.ToString
        config_str(3) = Config.ConexaoSegura.ToString
        config_str(4) = Config.ConfigEntradaDigital1.ToString
        config_str(5) = Config.ConfigEntradaDigital2.ToString
        config_str(6) = Config.CriptografiaAtivida.ToString
        config_str(7) = Config.CriptografiaChave
        config_str(8) = Config.DirecaoPassBack.ToString
        config_str(9) = Config.DNS
        config_str(10) = Config.DSPModoRapido.ToString
        config_str(11) = Config.DSPQualidadeImagem.ToString
        config_str(12) = Config.DSPSeguranca.ToString
        config_str(13) = Config.DSPSensibilidade.ToString
        config_str(14) = Config.GateWay
        config_str(15) = Config.GerenciamentoInteligente.ToString
        config_str(16) = Config.GravacaoCiclica.ToString
        config_str(17) = Config.DirecaoTeclado.ToString
        config_str(18) = Config.IP
        config_str(19) = Config.IPConexaoSegura
        config_str(20) = Config.LatenciaOff.ToString
        config_str(21) = CByte(Config.LayoutTeclado).ToString
        config_str(22) = Config.LeitorBiometria.ToString
        config_str(23) = CByte(Config.LeitorCartao).ToString()
        config_str(24) = Config.Leitor2.ToString
        config_str(25) = Config.Leitor1.ToString
        config_str(26) = Config.LeitorVerificaBiometria.ToString
        config_str(27) = CByte(Config.Luminosidade).ToString()
        config_str(28) = Config.MAC
        config_str(29) = Config.MascaraSubRede
        config_str(30) = Config.MensagemDisplay
        config_str(31) = CByte(Config.Modelo).ToString()
        config_str(32) = CByte(Config.AcessoUsuario).ToString()
        config_str(33) = Config.AtivaMaster.ToString
        config_str(34) = Config.NumeroEquipamento.ToString
        config_str(35) = Config.PortaTCP.ToString
        config_str(36) = Config.QualidadeMinimaCadastro.ToString
        config_str(37) = CByte(Config.RegistrosGravados).ToString()
        config_str(38) = Config.Rele1.ToString
        config_str(39) = Config.Rele2.ToString
        config_str(40) = Config.Rele3.ToString
        config_str(41) = Config.SenhaMenu
        config_str(42) = CByte(Config.TamperExterno).ToString()
        config_str(43) = Config.TimeoutOn.ToString
        config_str(44) = CByte(Config.TipoComunicacao).ToString()
        config_str(45) = CByte(Config.TipoValida).ToString()
        config_str(46) = Config.ValidacaoOff.ToString
        config_str(47) = Config.VelocidadeSerial.ToString
        config_str(48) = Config.VerificaHorarios.ToString
        config_str(49) = Config.VerificaValidade.ToString
        config_str(50) = Config.VersaoProduto
        config_str(51) = Config.VersaoProtocolo
        config_str(52) = Config.Volume.ToString
        config_str(53) = Config.DHCP.ToString
        config_str(54) = Config.CadastroAutomatico.ToString()
        config_str(55) = CInt(Config.MensagemEntradaLinha1).ToString()
        config_str(56) = Config.MensagemEntradaLinha1Personalizada
        config_str(57) = CInt(Config.MensagemEntradaLinha2).ToString()
        config_str(58) = Config.MensagemEntradaLinha2Personalizada
        config_str(59) = CInt(Config.MensagemSaidaLinha1).ToString()
        config_str(60) = Config.MensagemSaidaLinha1Personalizada
        config_str(61) = CInt(Config.MensagemSaidaLinha2).ToString()
        config_str(62) = Config.MensagemSaidaLinha2Personalizada
        config_str(63) = Config.TempoPassBack.ToString()
        config_str(64) = Config.UltimoIndiceBatidas.ToString()
        config_str(65) = Config.DesativarICMP.ToString()

        ' A Nothing string passes through the null-conditional Replace as Nothing, and String.Join
        ' writes it as an empty field, so the output always has 66 fields and 65 separators. For
        ' example, a Config whose MAC is Nothing yields an empty field between the Luminosidade
        ' and MascaraSubRede values.
        Return String.Join(config_separador, Array.ConvertAll(config_str, Function(c) c?.Replace(config_separador, " "c)))

    End Function

    ''' <summary>
    ''' Parses a string built by RetornaStringConfig into a sDadosConfigs. Every field listed below
    ''' gets a default first, then the stored values overwrite them, so an empty sconfig returns
    ''' only the defaults.
    ''' </summary>
    Public Function RetornaConfig(sconfig As String) As sDadosConfigs

        Dim separador As Char = "\"
        Dim configs As String()
        Dim Config As sDadosConfigs

        ' Splitting an empty string yields a single empty element, which is why the overwrite
        ' block below is guarded by the string check rather than by the array length.
        configs = sconfig.Split(separador)

        Config.AutoOn = False
        Config.BeepTeclado = True
        Config.Bio1N = True
        Config.Volume = 7
        Config.ConexaoSegura = False
        Config.ConfigEntradaDigital1 = sConfigEntradaDig.Parse("D")
        Config.ConfigEntradaDigital2 = sConfigEntradaDig.Parse("D")
        Config.CriptografiaAtivida = False
        Config.CriptografiaChave = ""
        Config.DirecaoPassBack = False
        Config.TempoPassBack = 0
        Config.DesativarICMP = False
        Config.DirecaoTeclado = sConfigDirecaoTeclado.Parse("D")
        Config.DNS = "192.168.0.1"
        Config.DSPModoRapido = 51
        Config.DSPQualidadeImagem = &H31
        Config.DSPSeguranca = 54
        Config.DSPSensibilidade = 55
        Config.GateWay = "192.168.0.1"
        Config.GerenciamentoInteligente = False
        Config.GravacaoCiclica = False
        Config.IP = "192.168.0.1"
        Config.IPConexaoSegura = ""
        Config.LatenciaOff = 60US
        Config.LayoutTeclado = ConfiguracoesLayoutTeclado.ABNT2
        Config.LeitorBiometria = sConfigLeitorBio.Parse("D")
        Config.LeitorCartao = ConfiguracoesLeitores.Nenhum
        Config.Leitor2 = sConfigLeitor.Parse("N")
        Config.Leitor1 = sConfigLeitor.Parse("N")
        Config.LeitorVerificaBiometria = False
        Config.Luminosidade = TiposLuminosidade.Externa
        Config.MAC = ""
        Config.MascaraSubRede = "192.168.0.1"
        Config.MensagemDisplay = " PRIMME ACESSO "
        Config.AtivaMaster = False
        Config.AcessoUsuario = TipoAcessoUsuario.LivreTodos
        Config.NumeroEquipamento = 1
        Config.PortaTCP = 3000
        Config.QualidadeMinimaCadastro = 70
        Config.RegistrosGravados = TiposGravacaoRegistro.Todos
        Config.Rele1 = sConfigRele.Parse("D")
        Config.Rele2 = sConfigRele.Parse("D")
        Config.Rele3 = sConfigRele.Parse("D")
        Config.SenhaMenu = ""
        Config.TamperExterno = ConfiguracoesTamper.Desabilitado
        Config.TipoComunicacao = TiposComunicacao.TCPIP
        Config.TipoValida = TiposValidacoes.Offline
        Config.ValidacaoOff = False
        Config.VelocidadeSerial = 11520
        Config.VerificaHorarios = False
        Config.VerificaValidade = False
        Config.VersaoProduto = ""
        Config.VersaoProtocolo = ""
        Config.MensagemEntradaLinha1 = TipoMensagensPadrao.Saudacao
        Config.MensagemEntradaLinha1Personalizada = ""
        Config.MensagemEntradaLinha2 = TipoMensagensPadrao.NomeDoEmpregado
        Config.MensagemEntradaLinha2Personalizada = ""
        Config.MensagemSaidaLinha1 = TipoMensagensPadrao.Saudacao
        Config.MensagemSaidaLinha1Personalizada = ""
        Config.MensagemSaidaLinha2 = TipoMensagensPadrao.NomeDoEmpregado
        Config.MensagemSaidaLinha2Personalizada = ""
        Config.UltimoIndiceBatidas = 0

        ' Indexes 0 to 52 are read without a length check, so any non-empty string with fewer than
        ' 53 fields raises IndexOutOfRangeException. Values are converted implicitly from text, so
        ' a field that does not read as the target Boolean, number or enum value raises
        ' InvalidCastException.
        If Not String.IsNullOrEmpty(sconfig) Then
            Config.AutoOn = configs(0)
            Config.BeepTeclado = configs(1)
            Config.Bio1N = configs(2)
            Config.ConexaoSegura = configs(3)
            Config.ConfigEntradaDigital1 = sConfigEntradaDig.Parse(configs(4))
            Config.ConfigEntradaDigital2 = sConfigEntradaDig.Parse(configs(5))
            Config.CriptografiaAtivida = configs(6)
            Config.CriptografiaChave = configs(7)
            Config.DirecaoPassBack = configs(8)
            Config.DNS = configs(9)
            Config.DSPModoRapido = configs(10)
            Config.DSPQualidadeImagem = configs(11)
            Config.DSPSeguranca = configs(12)
            Config.DSPSensibilidade = configs(13)
            Config.GateWay = configs(14)
            Config.GerenciamentoInteligente = configs(15)
            Config.GravacaoCiclica = configs(16)
            Config.DirecaoTeclado = sConfigDirecaoTeclado.Parse(configs(17))
            Config.IP = configs(18)
            Config.IPConexaoSegura = configs(19)
            Config.LatenciaOff = configs(20)
            Config.LayoutTeclado = configs(21)
            Config.LeitorBiometria = sConfigLeitorBio.Parse(configs(22))
            Config.LeitorCartao = configs(23)
            Config.Leitor2 = sConfigLeitor.Parse(configs(24))
            Config.Leitor1 = sConfigLeitor.Parse(configs(25))
            Config.LeitorVerificaBiometria = configs(26)
            Config.Luminosidade = configs(27)
            Config.MAC = configs(28)
            Config.MascaraSubRede = configs(29)
            Config.MensagemDisplay = configs(30)
            Config.Modelo = configs(31)
            Config.AcessoUsuario = configs(32)
            Config.AtivaMaster = configs(33)
            Config.NumeroEquipamento = configs(34)
            Config.PortaTCP = configs(35)
            Config.QualidadeMinimaCadastro = configs(36)
            Config.RegistrosGravados = configs(37)
            Config.Rele1 = sConfigRele.Parse(configs(38))
            Config.Rele2 = sConfigRele.Parse(configs(39))
            Config.Rele3 = sConfigRele.Parse(configs(40))
            Config.SenhaMenu = configs(41)
            Config.TamperExterno = configs(42)
            Config.TimeoutOn = configs(43)
            Config.TipoComunicacao = configs(44)
            Config.TipoValida = configs(45)
            Config.ValidacaoOff = configs(46)
            Config.VelocidadeSerial = configs(47)
            Config.VerificaHorarios = configs(48)
            Config.VerificaValidade = configs(49)
            Config.VersaoProduto = configs(50)
            Config.VersaoProtocolo = configs(51)
            Config.Volume = configs(52)

            ' Fields 53 to 65 are optional, so shorter strings still load, with the defaults above
            ' for the missing tail. For a 60-field string, indexes 53 to 59 are read, while
            ' MensagemSaidaLinha1Personalizada and everything after it keep their defaults,
            ' including UltimoIndiceBatidas = 0.
            If configs.Length >= 54 Then Config.DHCP = configs(53)
            If configs.Length >= 55 Then Config.CadastroAutomatico = configs(54)
            ' The message-type fields were written as CInt numbers, so CInt turns the text back
            ' into a number before it is assigned to the TipoMensagensPadrao fields.
            If configs.Length >= 56 Then Config.MensagemEntradaLinha1 = CInt(configs(55))
            If configs.Length >= 57 Then Config.MensagemEntradaLinha1Personalizada = configs(56)
            If configs.Length >= 58 Then Config.MensagemEntradaLinha2 = CInt(configs(57))
            If configs.Length >= 59 Then Config.MensagemEntradaLinha2Personalizada = configs(58)
            If configs.Length >= 60 Then Config.MensagemSaidaLinha1 = CInt(configs(59))
            If configs.Length >= 61 Then Config.MensagemSaidaLinha1Personalizada = configs(60)
            If configs.Length >= 62 Then Config.MensagemSaidaLinha2 = CInt(configs(61))
            If configs.Length >= 63 Then Config.MensagemSaidaLinha2Personalizada = configs(62)
            If configs.Length >= 64 Then Config.TempoPassBack = configs(63)
            If configs.Length >= 65 Then Config.UltimoIndiceBatidas = configs(64)
            If configs.Length >= 66 Then Config.DesativarICMP = configs(65)

        End If

        Return Config

    End Function

    ''' <summary>
    ''' Empties the shared record list. RecebeRegistrosOffline never clears it, so calling this
    ''' first keeps RegistrosProcessados from counting records left by an earlier download.
    ''' </summary>
    Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline

        _registrosOffline.Clear()

    End Sub

    Public Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline

        ' Returns the field's own List, not a copy, so a later ApagaListaDadosOffline also empties
        ' the list the caller holds.
        Return _registrosOffline

    End Function

    ''' <summary>
    ''' Downloads stored records from the device, starting at the UltimoIndiceBatidas saved in
    ''' DadosEquip.Config, and on success saves the advanced index back into that config. With
    ''' NaoConectar True it makes no Conectar or Desconectar calls and works on the current
    ''' connection.
    ''' </summary>
    Public Function RecebeRegistrosOffline(DadosEquip As Equipamentos.stuEQUIPAMENTO, Optional NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline

        Dim resp As New stuRESPOSTA_OFFLINE
        Dim config As HenryPrimmeAcesso.sDadosConfigs
        Dim UltimoRegistro As Long
        Dim ArqBatidas As ArquivoDeBatidas
        Dim msgStatus As String = ""

        ArqBatidas = New ArquivoDeBatidas(_sessao)

        config = RetornaConfig(DadosEquip.Config)

        UltimoRegistro = 1

        ' Connection failures return before the Try block, so neither the config nor ArqBatidas is
        ' saved and Desconectar is not called.
        If Not NaoConectar Then
            Dim result = Conectar(DadosEquip)

            If result <> ResultadoConectar.OK Then
                resp.ErroComunicacao = True
                resp.MensagemErro = RetornaMensagemErro(result)

                Return resp
            End If

            ' A Conectar result of OK is still checked against IsConnected, and a mismatch is
            ' reported as NaoConectado.
            If Not IsConnected Then
                resp.ErroComunicacao = True
                resp.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.NaoConectado)

                Return resp
            End If
        End If

        Try
            ' The stored index replaces the initial 1. For a config string without field 64 it is
            ' 0, from RetornaConfig's default.
            UltimoRegistro = config.UltimoIndiceBatidas

            ' For models other than ARGOS, the pending record count is fetched first into
            ' msgStatus. ARGOS goes straight to the read loop.
            If config.Modelo <> TiposModelo.ARGOS Then
                resp = RecebeStatusInterno(False, Nothing, TiposStatus.QtdeRegistrosNaoColetados, msgStatus)

                ' A status failure returns from inside the Try, which also skips
                ' ArqBatidas.SalvarArquivo and the config save below.
                If resp.ErroComunicacao Then
                    resp.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.NaoConectado)

                    If Not NaoConectar Then Desconectar()

                    Return resp
                ElseIf msgStatus = "0" Then
                    Exit Try
                Else
                    RaiseEvent Mensagem(msgStatus & " " & _sessao.TraduzPalavra("registros online/offline", False, False).ToLower() & " " & _sessao.TraduzPalavra("para receber", False, False))
                End If
            End If

            ' Reads one record per call at index UltimoRegistro until a call reports a
            ' communication error. Error code "240" is treated as the normal end of the records
            ' and cleared, so the save below still runs. Example: starting at 10, three successful
            ' reads followed by a 240 leave UltimoRegistro at 13, which becomes the saved
            ' UltimoIndiceBatidas.
            While True
                resp = LerRegistrosOffline(DadosEquip, ArqBatidas, config, UltimoRegistro)

                If resp.ErroComunicacao Then
                    If myUltimoCodigoErro = "240" Then
                        resp.ErroComunicacao = False
                        resp.MensagemErro = ""
                    End If

                    Exit While
                End If

                ' The index advances only after a successful read. The index that ended the loop
                ' is therefore the one saved and tried first on the next download.
                UltimoRegistro = UltimoRegistro + 1

                RaiseEvent Mensagem(_registrosOffline.Count.ToString() & " " & _sessao.TraduzPalavra("recebidos", False, False).ToLower())
            End While
        Catch ex As Exception
            ' Any exception becomes a FalhaAoReceberDados error with the exception text appended,
            ' and execution continues to the disconnect and file save below.
            GravaErro(_sessao, ex)

            resp.ErroComunicacao = True
            resp.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.FalhaAoReceberDados) & " " & ex.Message
        End Try

        If Not NaoConectar Then
            Desconectar()
        End If

        ' Only a successful run persists the new index. After an error the stored config keeps its
        ' old UltimoIndiceBatidas, so the next download starts from the previously saved position.
        ' RegistrosProcessados counts the whole shared list, not just this call's reads.
        If Not resp.ErroComunicacao Then
            resp.RegistrosProcessados = _registrosOffline.Count

            If _registrosOffline.Count = 0 Then RaiseEvent Mensagem(_sessao.TraduzPalavra("Não há registros a receber", False, False))

            config.UltimoIndiceBatidas = UltimoRegistro

            Dim AcessoBD As New Equipamentos(_sessao)
            ' The config is rebuilt through RetornaStringConfig, so every other field round-trips
            ' through RetornaConfig. It is written back in the full 66-field form even if the
            ' stored string was shorter.
            AcessoBD.SalvaConfig(DadosEquip.ID, RetornaStringConfig(config))
        End If

        ' ArqBatidas is saved on both the success and the caught-error paths, but not on the early
        ' returns above.
        ArqBatidas.SalvarArquivo()

        Return resp

    End Function

#End Region

End Class
