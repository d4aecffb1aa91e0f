' Reads a device's full configuration and merges it into the configuration already stored for that
' device. The request lists every known configuration key, each followed by "]", and goes out
' through EnviaComandoPadrao with the receive-config command. The reply bytes become text of
' "key[value]" segments, and each recognised key overwrites one field of an sDadosConfigs that was
' first loaded from DadosEquip.Config by RetornaConfig. Only after the whole reply is parsed is
' the result written back to DadosEquip.Config through RetornaStringConfig. If the send fails, its
' response is returned as is; if parsing throws, an invalid-response error is returned and the
' stored configuration stays unchanged.
Imports System.ServiceModel

Imports Comunicador.Durovi
Imports System.Text
Imports Galnelia.Comum.Equipamentos


Partial Public Class HenryPrimmeAcesso
    Implements IEquipamentoOffline

    ''' <summary>
    ''' Returns the response from EnviaComandoPadrao, or a communication error if parsing fails. The
    ''' updated configuration reaches the caller through the ByRef DadosEquip, not through the
    ''' return value.
    ''' </summary>
    Public Function RecebeConfiguracoes(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        Dim Retorno As stuRESPOSTA_OFFLINE
        Dim Cont As Integer
        Dim Configuracoes As sDadosConfigs
        Dim DadosLeitura As sDadosLeitura

        ' This value is replaced by the EnviaComandoPadrao result before it is read.
        Retorno = Nothing

        ' Parsing starts from the stored configuration, so keys missing from the reply, and enum
        ' codes that no Select Case handles, keep their stored values.
        Configuracoes = RetornaConfig(DadosEquip.Config)

        Dim Str As New StringBuilder
        With Str
            .Length = 0
            'VARIÁVEIS DE CONFIGURAÇÕES
            .Append(PC_CONFIG_NR_EQUIP)
            ' Every key is followed by "]", so the request is a run of bare keys such as "K1]K2]".
            ' "]" is also the separator used to split the reply below. The requested set of keys
            ' should match the keys the parser recognises.
            .Append("]")
            .Append(PC_CONFIG_VOLUME)
            .Append("]")
            .Append(PC_CONFIG_MSG_DISPLAY)
            .Append("]")
            .Append(PC_CONFIG_BEEP_TECLADO)
            .Append("]")
            .Append(PC_CONFIG_GER_INTELIGENTE)
            .Append("]")
            .Append(PC_CONFIG_SENHA_MENU)
            .Append("]")
            .Append(PC_CONFIG_LAYOUT_TECLADO_USB)
            .Append("]")
            .Append(PC_CONFIG_LEITOR_VER_DIG)
            .Append("]")
            .Append(PC_CONFIG_MODELO)
            .Append("]")
            .Append(PC_CONFIG_LEITOR_CARTAO)
            .Append("]")
            .Append(PC_CONFIG_VERSAO_PRODUTO)
            .Append("]")
            .Append(PC_CONFIG_VERSAO_PROTOCOLO)
            .Append("]")
            .Append(PC_CONFIG_TIPO_VALIDA)
            .Append("]")
            .Append(PC_CONFIG_ARMAZENA_REGISTRO)
            .Append("]")
            .Append(PC_CONFIG_VALIDACAO_OFF)
            .Append("]")
            .Append(PC_CONFIG_TIMEOUT_ON)
            .Append("]")
            .Append(PC_CONFIG_LATENCIA_OFF)
            .Append("]")
            .Append(PC_CONFIG_TEMPO_PASSBACK)
            .Append("]")
            .Append(PC_CONFIG_DIRECAO_PASSBACK)
            .Append("]")
            .Append(PC_CONFIG_ACESSO_USUARIO)
            .Append("]")
            .Append(PC_CONFIG_ATIVA_MASTER)
            .Append("]")
            .Append(PC_CONFIG_VERIF_VALIDADE)
            .Append("]")
            .Append(PC_CONFIG_VERIF_HORARIO)
            .Append("]")
            .Append(PC_CONFIG_GRAVACAO_CICLICA)
            .Append("]")
            .Append(PC_CONFIG_IP)
            .Append("]")
            .Append(PC_CONFIG_MASC_SUBREDE)
            .Append("]")
            .Append(PC_CONFIG_DNS)
            .Append("]")
            .Append(PC_CONFIG_GATEWAY)
            .Append("]")
            .Append(PC_CONFIG_MAC)
            .Append("]")
            .Append(PC_CONFIG_PORTA_TCP)
            .Append("]")
            .Append(PC_CONFIG_VEL_SERIAL)
            .Append("]")
            .Append(PC_CONFIG_TIPO_COM)
            .Append("]")
            .Append(PC_CONFIG_CON_SEGURA)
            .Append("]")
            .Append(PC_CONFIG_IP_CON_SEGURA)
            .Append("]")
            .Append(PC_CONFIG_CRIPTO_EN)
            .Append("]")
            .Append(PC_CONFIG_CRIPTO_KEY)
            .Append("]")
            .Append(PC_CONFIG_DSP_SENSIBILIDADE)
            .Append("]")
            .Append(PC_CONFIG_DSP_SEGURANCA)
            .Append("]")
            .Append(PC_CONFIG_DSP_QLDE_IMG)
            .Append("]")
            .Append(PC_CONFIG_DSP_MODO_RAPIDO)
            .Append("]")
            .Append(PC_CONFIG_MIN_BIO_QUALITY)
            .Append("]")
            .Append(PC_CONFIG_AUTO_ON)
            .Append("]")
            .Append(PC_CONFIG_1N)
            .Append("]")
            .Append(PC_CONFIG_LUMINOSIDADE)
            .Append("]")
            .Append(PC_CONFIG_LEITOR_1)
            .Append("]")
            .Append(PC_CONFIG_LEITOR_2)
            .Append("]")
            .Append(PC_CONFIG_LEITOR_3)
            .Append("]")
            .Append(PC_CONFIG_TECLADO)
            .Append("]")
            .Append(PC_CONFIG_ENTRADA_DIGITAL1)
            .Append("]")
            .Append(PC_CONFIG_ENTRADA_DIGITAL2)
            .Append("]")
            .Append(PC_CONFIG_RELE1)
            .Append("]")
            .Append(PC_CONFIG_RELE2)
            .Append("]")
            .Append(PC_CONFIG_RELE3)
            .Append("]")
            .Append(PC_CONFIG_TAMPER_EXTERNO)
            .Append("]")
            .Append(PC_CONFIG_MODO_CADASTRO)
            .Append("]")
            .Append(PC_CONFIG_DHCP)
            .Append("]")
        End With

        ' The device reply is read from DadosLeitura.BufferComu once the command returns.
        DadosLeitura = Nothing

        Retorno = EnviaComandoPadrao(DadosEquip, Str.ToString, PC_CMD_RECEBER_CONFIG, DadosLeitura, True, PC_ERRO_VAZIO)
        ' The reply is parsed only when the exchange succeeded. Otherwise control falls through to
        ' the final Return with the send's error response.
        If Not Retorno.ErroComunicacao Then
            Try
                Str.Length = 0
                ' The last two bytes of the buffer are dropped, and each remaining byte becomes
                ' one character through Chr. For example, a 10-byte buffer yields indexes 0 to 7,
                ' which is 8 characters. If the buffer has fewer than three bytes, the loop does
                ' not run and nothing is parsed. If the buffer is Nothing, the resulting exception
                ' is caught below.
                For Cont = 0 To DadosLeitura.BufferComu.Length - 3
                    Str.Append(Chr(DadosLeitura.BufferComu(Cont)))
                Next

                ' Splitting on "]" gives one segment per setting. A trailing "]" leaves an empty
                ' last segment. That segment splits into a single empty key and is skipped unless
                ' some key constant is empty.
                Dim Quebras() As String = Str.ToString.Split("]")
                Dim Ident() As String

                For Cont = 0 To Quebras.Length - 1
                    ' Each segment splits on "[" into the key (element 0) and the value (element
                    ' 1). A matched key without a "[" makes reading Ident(1) throw, and the catch
                    ' turns that into a failure of the whole read.
                    Ident = Quebras(Cont).Split("[")

                    ' Each segment is tested against the keys in turn, and unrecognised keys are
                    ' ignored. Because matching is by key, the order of segments in the reply does
                    ' not matter.
                    If Ident(0) = PC_CONFIG_NR_EQUIP Then
                        ' TryParse sets its target to zero when it fails. A value such as "300",
                        ' which is outside the Byte range 0 to 255, therefore stores 0 rather than
                        ' keeping the old number.
                        Byte.TryParse(Ident(1), Configuracoes.NumeroEquipamento)

                    ElseIf Ident(0) = PC_CONFIG_VOLUME Then
                        Byte.TryParse(Ident(1), Configuracoes.Volume)

                    ElseIf Ident(0) = PC_CONFIG_MSG_DISPLAY Then
                        Configuracoes.MensagemDisplay = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_BEEP_TECLADO Then
                        ' For on/off flags, only the exact value "H" gives True. Any other value,
                        ' including an empty one, gives False.
                        Configuracoes.BeepTeclado = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_GER_INTELIGENTE Then
                        Configuracoes.GerenciamentoInteligente = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_SENHA_MENU Then
                        Configuracoes.SenhaMenu = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_LAYOUT_TECLADO_USB Then
                        ' This Select Case has no Case Else, so a code other than "A" or "U"
                        ' leaves the stored layout unchanged.
                        Select Case Ident(1)
                            Case "A"
                                Configuracoes.LayoutTeclado = ConfiguracoesLayoutTeclado.ABNT2
                            Case "U"
                                Configuracoes.LayoutTeclado = ConfiguracoesLayoutTeclado.USA
                        End Select

                    ElseIf Ident(0) = PC_CONFIG_LEITOR_VER_DIG Then
                        Configuracoes.LeitorVerificaBiometria = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_MODELO Then
                        ' Unlike most of the code mappings here, an unknown model name falls back
                        ' to PRIMMEACESSO instead of keeping the stored model.
                        Select Case Ident(1)
                            Case "PRIMMEACESSO"
                                Configuracoes.Modelo = TiposModelo.PRIMMEACESSO
                            Case "PRIMME"
                                Configuracoes.Modelo = TiposModelo.PRIMME
                            Case "PRIMME2"
                                Configuracoes.Modelo = TiposModelo.PRIMME2
                            Case "ARGOS"
                                Configuracoes.Modelo = TiposModelo.ARGOS
                            Case "PRISMA2"
                                Configuracoes.Modelo = TiposModelo.PRISMA2
                            Case Else
                                Configuracoes.Modelo = TiposModelo.PRIMMEACESSO
                        End Select

                    ElseIf Ident(0) = PC_CONFIG_LEITOR_CARTAO Then
                        ' The whole value is compared, so "BM" selects BarrasMifare and is not
                        ' read as "B". Unlisted codes keep the stored reader.
                        Select Case Ident(1)
                            Case "B"
                                Configuracoes.LeitorCartao = ConfiguracoesLeitores.CodigoDeBarras
                            Case "W"
                                Configuracoes.LeitorCartao = ConfiguracoesLeitores.Wiegand
                            Case "A"
                                Configuracoes.LeitorCartao = ConfiguracoesLeitores.AbatrackII
                            Case "N"
                                Configuracoes.LeitorCartao = ConfiguracoesLeitores.Nenhum
                            Case "H"
                                Configuracoes.LeitorCartao = ConfiguracoesLeitores.ProximidadeEBarras
                            Case "BMW"
                                Configuracoes.LeitorCartao = ConfiguracoesLeitores.BarrasWiegandEMifare
                            Case "BM"
                                Configuracoes.LeitorCartao = ConfiguracoesLeitores.BarrasMifare
                            Case "WM"
                                Configuracoes.LeitorCartao = ConfiguracoesLeitores.WigandMifare
                        End Select

                    ElseIf Ident(0) = PC_CONFIG_VERSAO_PRODUTO Then
                        Configuracoes.VersaoProduto = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_VERSAO_PROTOCOLO Then
                        Configuracoes.VersaoProtocolo = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_TIPO_VALIDA Then
                        ' Only the codes "F", "O", "A" and "S" change the validation type. Any
                        ' other code keeps the stored type.
                        Select Case Ident(1)
                            Case "F"
                                Configuracoes.TipoValida = TiposValidacoes.Offline
                            Case "O"
                                Configuracoes.TipoValida = TiposValidacoes.Online
                            Case "A"
                                Configuracoes.TipoValida = TiposValidacoes.OnOff
                            Case "S"
                                Configuracoes.TipoValida = TiposValidacoes.ModoAcessoProx
                        End Select

                    ElseIf Ident(0) = PC_CONFIG_ARMAZENA_REGISTRO Then
                        Select Case Ident(1)
                            Case "T"
                                Configuracoes.RegistrosGravados = TiposGravacaoRegistro.Todos
                            Case "N"
                                Configuracoes.RegistrosGravados = TiposGravacaoRegistro.Nenhum
                            Case "G"
                                Configuracoes.RegistrosGravados = TiposGravacaoRegistro.Negados
                            Case "L"
                                Configuracoes.RegistrosGravados = TiposGravacaoRegistro.Liberados
                        End Select

                    ElseIf Ident(0) = PC_CONFIG_VALIDACAO_OFF Then
                        Configuracoes.ValidacaoOff = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_TIMEOUT_ON Then
                        ' The target type sets the accepted range, and a failed parse stores 0
                        ' through TryParse.
                        Integer.TryParse(Ident(1), Configuracoes.TimeoutOn)

                    ElseIf Ident(0) = PC_CONFIG_LATENCIA_OFF Then
                        ' The accepted range is 0 to 65535. For example, "70000" fails and stores
                        ' 0.
                        UInt16.TryParse(Ident(1), Configuracoes.LatenciaOff)

                    ElseIf Ident(0) = PC_CONFIG_TEMPO_PASSBACK Then
                        ' The value must be a non-negative integer that fits UInt32. A negative or
                        ' non-numeric value stores 0.
                        UInt32.TryParse(Ident(1), Configuracoes.TempoPassBack)

                    ElseIf Ident(0) = PC_CONFIG_DIRECAO_PASSBACK Then
                        Configuracoes.DirecaoPassBack = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_ACESSO_USUARIO Then
                        ' A code other than "B", "V" or "L" keeps the stored user-access mode.
                        Select Case Ident(1)
                            Case "B"
                                Configuracoes.AcessoUsuario = TipoAcessoUsuario.BloquearNaoCadastrados
                            Case "V"
                                Configuracoes.AcessoUsuario = TipoAcessoUsuario.LivreNaoCadastrados
                            Case "L"
                                Configuracoes.AcessoUsuario = TipoAcessoUsuario.LivreTodos
                        End Select

                    ElseIf Ident(0) = PC_CONFIG_ATIVA_MASTER Then
                        Configuracoes.AtivaMaster = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_VERIF_VALIDADE Then
                        Configuracoes.VerificaValidade = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_VERIF_HORARIO Then
                        Configuracoes.VerificaHorarios = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_GRAVACAO_CICLICA Then
                        Configuracoes.GravacaoCiclica = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_IP Then
                        Configuracoes.IP = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_MASC_SUBREDE Then
                        Configuracoes.MascaraSubRede = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_DHCP Then
                        ' DHCP is requested last but is matched here. This works because each
                        ' segment is identified by its key, not by its position.
                        Configuracoes.DHCP = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_DNS Then
                        Configuracoes.DNS = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_GATEWAY Then
                        Configuracoes.GateWay = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_MAC Then
                        Configuracoes.MAC = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_PORTA_TCP Then
                        ' A port outside 0 to 65535, or a non-numeric port, stores 0.
                        UInt16.TryParse(Ident(1), Configuracoes.PortaTCP)

                    ElseIf Ident(0) = PC_CONFIG_VEL_SERIAL Then
                        Integer.TryParse(Ident(1), Configuracoes.VelocidadeSerial)

                    ElseIf Ident(0) = PC_CONFIG_TIPO_COM Then
                        ' Only the first character of the value picks the communication type, so
                        ' "TCP" and "T" both give TCPIP. An empty value makes Substring throw,
                        ' which fails the whole read through the catch.
                        Select Case Ident(1).Substring(0, 1)
                            Case "S"
                                Configuracoes.TipoComunicacao = TiposComunicacao.Serial
                            Case "Q"
                                Configuracoes.TipoComunicacao = TiposComunicacao.Serial485
                            Case "W"
                                Configuracoes.TipoComunicacao = TiposComunicacao.Wifi
                            Case "G"
                                Configuracoes.TipoComunicacao = TiposComunicacao.GPRS
                            Case "T"
                                Configuracoes.TipoComunicacao = TiposComunicacao.TCPIP
                        End Select

                    ElseIf Ident(0) = PC_CONFIG_CON_SEGURA Then
                        Configuracoes.ConexaoSegura = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_IP_CON_SEGURA Then
                        Configuracoes.IPConexaoSegura = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_CRIPTO_EN Then
                        Configuracoes.CriptografiaAtivida = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_CRIPTO_KEY Then
                        ' The key text from the reply is stored without any conversion.
                        Configuracoes.CriptografiaChave = Ident(1)

                    ElseIf Ident(0) = PC_CONFIG_DSP_SENSIBILIDADE Then
                        ' The DSP settings and the minimum quality below all follow the Byte rule:
                        ' values outside 0 to 255, or non-numeric values, store 0.
                        Byte.TryParse(Ident(1), Configuracoes.DSPSensibilidade)

                    ElseIf Ident(0) = PC_CONFIG_DSP_SEGURANCA Then
                        Byte.TryParse(Ident(1), Configuracoes.DSPSeguranca)

                    ElseIf Ident(0) = PC_CONFIG_DSP_QLDE_IMG Then
                        Byte.TryParse(Ident(1), Configuracoes.DSPQualidadeImagem)

                    ElseIf Ident(0) = PC_CONFIG_DSP_MODO_RAPIDO Then
                        Byte.TryParse(Ident(1), Configuracoes.DSPModoRapido)

                    ElseIf Ident(0) = PC_CONFIG_MIN_BIO_QUALITY Then
                        Byte.TryParse(Ident(1), Configuracoes.QualidadeMinimaCadastro)

                    ElseIf Ident(0) = PC_CONFIG_AUTO_ON Then
                        Configuracoes.AutoOn = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_1N Then
                        Configuracoes.Bio1N = Ident(1) = "H"

                    ElseIf Ident(0) = PC_CONFIG_LUMINOSIDADE Then
                        ' The first character decides between the internal and external settings.
                        ' As with the communication type, an empty value throws.
                        Select Case Ident(1).Substring(0, 1)
                            Case "I"
                                Configuracoes.Luminosidade = TiposLuminosidade.Interna
                            Case "E"
                                Configuracoes.Luminosidade = TiposLuminosidade.Externa
                        End Select

                    ElseIf Ident(0) = PC_CONFIG_LEITOR_1 Then
                        ' Reader, keypad, input and relay values are delegated to each structure's
                        ' own Parse. Any exception thrown there is caught below and fails the
                        ' whole read.
                        Configuracoes.Leitor1 = sConfigLeitor.Parse(Ident(1).ToString)

                    ElseIf Ident(0) = PC_CONFIG_LEITOR_2 Then
                        Configuracoes.Leitor2 = sConfigLeitor.Parse(Ident(1).ToString)

                    ElseIf Ident(0) = PC_CONFIG_LEITOR_3 Then
                        Configuracoes.LeitorBiometria = sConfigLeitorBio.Parse(Ident(1).ToString)

                    ElseIf Ident(0) = PC_CONFIG_TECLADO Then
                        Configuracoes.DirecaoTeclado = sConfigDirecaoTeclado.Parse(Ident(1).ToString)

                    ElseIf Ident(0) = PC_CONFIG_ENTRADA_DIGITAL1 Then
                        Configuracoes.ConfigEntradaDigital1 = sConfigEntradaDig.Parse(Ident(1).ToString)

                    ElseIf Ident(0) = PC_CONFIG_ENTRADA_DIGITAL2 Then
                        Configuracoes.ConfigEntradaDigital2 = sConfigEntradaDig.Parse(Ident(1).ToString)

                    ElseIf Ident(0) = PC_CONFIG_RELE1 Then
                        Configuracoes.Rele1 = sConfigRele.Parse(Ident(1).ToString)

                    ElseIf Ident(0) = PC_CONFIG_RELE2 Then
                        Configuracoes.Rele2 = sConfigRele.Parse(Ident(1).ToString)

                    ElseIf Ident(0) = PC_CONFIG_RELE3 Then
                        Configuracoes.Rele3 = sConfigRele.Parse(Ident(1).ToString)

                    ElseIf Ident(0) = PC_CONFIG_TAMPER_EXTERNO Then
                        ' The tamper mode is also chosen by the first character. An unknown letter
                        ' keeps the stored mode, and an empty value throws.
                        Select Case Ident(1).Substring(0, 1)
                            Case "D"
                                Configuracoes.TamperExterno = ConfiguracoesTamper.Desabilitado
                            Case "A"
                                Configuracoes.TamperExterno = ConfiguracoesTamper.Alerta
                            Case "B"
                                Configuracoes.TamperExterno = ConfiguracoesTamper.Bloqueio
                            Case "S"
                                Configuracoes.TamperExterno = ConfiguracoesTamper.AlertaMaisBloqueio
                        End Select

                    ElseIf Ident(0) = PC_CONFIG_MODO_CADASTRO Then
                        ' Here "A" means true, unlike the "H" flags above. Any other value turns
                        ' automatic enrolment off.
                        Configuracoes.CadastroAutomatico = Ident(1) = "A"

                    End If
                Next

            Catch Ex As Exception
                'Erro na comunicação
                Retorno.ErroComunicacao = True
                ' The ErroComunicacao flag and this message replace whatever the successful send
                ' had returned.
                Retorno.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.RespostaNaComunicacaoInvalida)
                ' Returning here skips the write-back below, so values already parsed from this
                ' reply are discarded and DadosEquip.Config keeps its previous contents.
                Return Retorno
            End Try

            ' The merged configuration is serialised back into the ByRef parameter only after
            ' every segment has been parsed without an exception.
            DadosEquip.Config = RetornaStringConfig(Configuracoes)

            ' On success this is the unchanged response from EnviaComandoPadrao.
            Return Retorno
        End If

        ' This line is reached only when EnviaComandoPadrao reported a communication error. In
        ' that case DadosEquip.Config is not modified.
        Return Retorno
    End Function

End Class
