' Exchanges fingerprint templates, display messages, date/time and device settings with a Henry
' Primme access unit, using text commands whose fields are split by "]", "[", "}" and "{". Each
' method builds a command string and passes it, with a PC_CMD_* code, to EnviaComandoPadrao. When
' a reply is expected, the method reads it from BufferComu of the returned sDadosLeitura. The two
' fingerprint routines open and close the link themselves with Conectar and Desconectar, work
' through the list one person at a time, and stop early when _op_cancelada is set. The message,
' date and configuration routines pass True where the fingerprint routines pass False, and they
' read or write the settings text in DadosEquip.Config through RetornaConfig and
' RetornaStringConfig.
Imports System.Text

Partial Public Class HenryPrimmeAcesso
    Implements IEquipamentoOffline

#Region "Overrides Métodos Recebe Enviar Digitais"
    ''' <summary>
    ''' Rotina que realiza a leitura das digitais do equipamento
    ''' </summary>
    ''' <param name="DadosEquip">Dados do equipamento</param>
    ''' <param name="Lista">Lista de pessoas que terão as digitais conferidas</param>
    Public Function RecebeDigitais(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim Digitais As New PessoasDigitais(_sessao)
        Dim i As Integer
        Dim FingerNumber As Integer
        Dim MatriculaCodigoDigital As String
        ' Starts at its default value, so with an empty Lista the loop never runs and the method
        ' returns with ErroComunicacao still False.
        Dim RetornoProtocolo As stuRESPOSTA_OFFLINE = Nothing
        Dim Retorno As ResultadoConectar
        Dim ComandoResp As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim BufferDigital As String = Nothing
        Dim DadosDigital As PessoasDigitais.stuDIGITAL
        Dim DadosTemplate As Byte()
        Dim DadosUsuario As sDadosLeitura

        ' Every path that does not return early reaches the Desconectar call at the end, including
        ' a failed connection.
        Retorno = Conectar(DadosEquip)

        If Retorno <> ResultadoConectar.OK Then
            RetornoProtocolo.ErroComunicacao = True
            RetornoProtocolo.MensagemErro = RetornaMensagemErro(Retorno)
        ElseIf Not IsConnected Then
            RetornoProtocolo.ErroComunicacao = True
            RetornoProtocolo.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.NaoConectado)
        Else
            Try
                ' Each row of Lista must have the columns n_identificador, pessoa_id, master and
                ' panico, because all four are read below.
                For i = 0 To Lista.Rows.Count - 1

                    RaiseEvent Mensagem(_sessao.TraduzPalavra("Recebendo", False, False) & " " & (i + 1).ToString & " " & _sessao.TraduzPalavra("de", False, False) & " " & Lista.Rows.Count.ToString)

                    DadosUsuario = Nothing
                    Try
                        ' Asks the device for this person's templates with "D]" followed by the
                        ' identifier without leading zeros. A communication error ends the whole
                        ' loop, and the returned structure carries that error.
                        RetornoProtocolo = EnviaComandoPadrao(DadosEquip, "D]" & TiraZerosEsquerda(Lista.Rows(i).Item("n_identificador").ToString), PC_CMD_RECEBER_BIOMETRIA, DadosUsuario, False, PC_ERRO_VAZIO)
                        If RetornoProtocolo.ErroComunicacao Then Exit For
                    Catch ex As Exception
                        GravaErro(_sessao, ex)
                        RetornoProtocolo.ErroComunicacao = True
                        RetornoProtocolo.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.FalhaAoReceberDados) & " " & ex.Message
                        Exit Try
                    End Try

                    Try
                        ComandoResp.Length = 0
                        ' Turns the reply bytes into characters one to one and leaves out the last
                        ' two bytes of BufferComu. For example, a 390-byte buffer gives 388
                        ' characters.
                        For FingerNumber = 0 To DadosUsuario.BufferComu.Length - 3
                            ComandoResp.Append(Chr(DadosUsuario.BufferComu(FingerNumber)))
                        Next

                        If ComandoResp.Length <> 0 Then
                            ' Blocks of 386 characters are cut from the end of the text, so
                            ' fingers are stored in reverse of their order in the reply. Whatever
                            ' remains at the front, TAMANHO_TEMPLATE characters or fewer, is never
                            ' parsed as a template.
                            Do While ComandoResp.Length > TAMANHO_TEMPLATE
                                ' FingerNumber is reused here as the block length. For a text of
                                ' length L, the first pass takes characters L-386 through L-1 and
                                ' removes them, so the next pass works on the shorter text.
                                FingerNumber = 386
                                BufferDigital = ComandoResp.ToString.Substring(ComandoResp.Length - FingerNumber, FingerNumber)
                                ComandoResp = ComandoResp.Remove(ComandoResp.Length - FingerNumber, FingerNumber)

                                ' ReDim with upper bound 383 gives 384 bytes. The +2 offset skips
                                ' the finger character and the character after it, so template
                                ' byte 0 is block character 2. Asc undoes the Chr above, and both
                                ' depend on the system's ANSI code page.
                                ReDim DadosTemplate(383)
                                For FingerNumber = 0 To DadosTemplate.Length - 1
                                    DadosTemplate(FingerNumber) = Asc(BufferDigital(FingerNumber + 2))
                                Next

                                ' The finger code is the first character of the block, and the
                                ' template key joins it to the identifier as stored in the list.
                                ' For example, identifier "00123" and finger "1" give "00123-1",
                                ' even though the command above sent "123".
                                MatriculaCodigoDigital = BufferDigital.Substring(0, 1)
                                Dim Codigo = Lista.Rows(i).Item("n_identificador").ToString & "-" & MatriculaCodigoDigital

                                'Exclui o template se já existir
                                Digitais.ExcluirDigital(Codigo)

                                ' Reset for every block, so no field carries over from the
                                ' previous finger. PessoaID keeps its default when pessoa_id is
                                ' DBNull.
                                DadosDigital = Nothing
                                If Not IsDBNull(Lista.Rows(i).Item("pessoa_id")) Then DadosDigital.PessoaID = Lista.Rows(i).Item("pessoa_id")
                                DadosDigital.MatriculaDigital = Lista.Rows(i).Item("n_identificador").ToString
                                DadosDigital.TemplateCodigo = Codigo
                                DadosDigital.Master = CBool(Lista.Rows(i).Item("master"))
                                DadosDigital.Panico = CBool(Lista.Rows(i).Item("panico"))
                                DadosDigital.Dedo = MatriculaCodigoDigital
                                DadosDigital.Template = DadosTemplate
                                DadosDigital.TipoBiometria = ScannersDigitais.TiposBiometrias.PrimmeArgos
                                Digitais.IncluirDigital(DadosDigital)

                                ' Cancellation is checked after each stored template. Leaving the
                                ' Do here is followed by leaving the For at the check further
                                ' down.
                                If _op_cancelada Then Exit Do
                            Loop
                        End If
                    Catch ex As Exception
                        ' A decoding failure disconnects and returns at once, skipping the
                        ' remaining people. Templates already deleted and added for earlier blocks
                        ' stay that way.
                        RetornoProtocolo.ErroComunicacao = True
                        RetornoProtocolo.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.HouveErroDecodificar)
                        Desconectar()
                        Return RetornoProtocolo
                    End Try

                    If _op_cancelada Then Exit For
                Next

            Catch ex As Exception
                RetornoProtocolo.ErroComunicacao = True
                RetornoProtocolo.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.FalhaAoReceberDados) & " " & ex.Message
                Desconectar()
                Return RetornoProtocolo
            End Try
        End If

        ' Reached after a normal finish, a cancellation, a failed connection or a communication
        ' error that left the loop.
        Desconectar()

        Return RetornoProtocolo
    End Function

    ''' <summary>
    ''' Rotina que enviar digitas ao equipamento
    ''' </summary>
    ''' <param name="DadosEquip">Dados do equipamento</param>
    ''' <param name="Lista">Lista de digitais para envio ao agente de acesso</param>
    Public Function EnviaDigitais(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim RetornoProtocolo As stuRESPOSTA_OFFLINE = Nothing
        Dim RetornoCartoes As stuRESPOSTA_OFFLINE
        Dim Retorno As ResultadoConectar
        Dim ComandoEnv As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim MatriculaUltima As String = ""
        Dim ListaUsuarios As List(Of sDadosUsuario)
        Dim DadosLeitura As sDadosLeitura = Nothing
        Dim TabelaDigitais As DataTable
        Dim DigitalDp As DataView
        Dim ConsultasBanco As New Consultas(_sessao)
        Dim DadosTemplate As Byte()

        Retorno = Conectar(DadosEquip)

        If Retorno <> ResultadoConectar.OK Then
            RetornoProtocolo.ErroComunicacao = True
            RetornoProtocolo.MensagemErro = RetornaMensagemErro(Retorno)
        ElseIf Not IsConnected Then
            RetornoProtocolo.ErroComunicacao = True
            RetornoProtocolo.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.NaoConectado)
        Else
            Try
                ' Sorting by identifier puts all rows of one person next to each other. This lets
                ' MatriculaUltima send each person once, even when the list has one row per
                ' finger. The sort stays on Lista's own DefaultView after the method returns.
                DigitalDp = Lista.DefaultView
                DigitalDp.Sort = "n_identificador"
                Dim i As Integer
                Dim j As Integer

                For i = 0 To DigitalDp.Count - 1
                    If MatriculaUltima <> DigitalDp(i).Item("n_identificador") Then
                        ListaUsuarios = New List(Of sDadosUsuario)
                        ' Looks up this identifier on the device. If it is not there, Exit Try
                        ' leaves the outer Try, so no later person is sent and the error becomes
                        ' the result.
                        RetornoCartoes = RecebeCartoes(ListaUsuarios, 1, "-1", DigitalDp(i).Item("n_identificador").ToString)

                        If ListaUsuarios.Count < 1 Then
                            RetornoProtocolo.ErroComunicacao = True
                            RetornoProtocolo.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.UsuarioNaoEncontrandoNoEquipamento)
                            Exit Try
                        End If

                        ' The counter counts rows, not people, so the progress can jump. For
                        ' example, if the first person has two rows, the messages read "1 of 6"
                        ' and then "3 of 6".
                        RaiseEvent Mensagem(_sessao.TraduzPalavra("Enviando", False, False) & " " & (i + 1).ToString & " " & _sessao.TraduzPalavra("de", False, False) & " " & DigitalDp.Count.ToString)

                        ' Reads this person's stored templates of the PrimmeArgos type, ordered by
                        ' finger. Single quotes in the identifier are doubled before it goes into
                        ' the SQL text.
                        TabelaDigitais = ConsultasBanco.RetornaTabela("select template,dedo from pessoas_digitais where matricula_digital = '" & DigitalDp(i).Item("n_identificador").ToString.Replace("'", "''") & "' and tipo_biometria = " & ScannersDigitais.TiposBiometrias.PrimmeArgos & "order by dedo", 0, False)

                        ' Builds "D]" + identifier without leading zeros + "}" + template count +
                        ' "}", then, for each template, the finger code + "{" + template bytes.
                        ' For example, identifier "00123" with two templates gives
                        ' "D]123}2}1{…2{…". With no stored templates the command is "D]123}0}".
                        ComandoEnv.Length = 0
                        ComandoEnv.Append("D]")
                        ComandoEnv.Append(TiraZerosEsquerda(DigitalDp(i).Item("n_identificador").ToString))
                        ComandoEnv.Append("}")
                        ComandoEnv.Append(TabelaDigitais.Rows.Count)
                        ComandoEnv.Append("}")
                        For j = 0 To TabelaDigitais.Rows.Count - 1
                            ComandoEnv.Append(TabelaDigitais.Rows(j).Item("dedo"))
                            ComandoEnv.Append("{")
                            DadosTemplate = TabelaDigitais.Rows(j).Item("template")
                            ' Code page 1252 maps each byte to exactly one character, so the
                            ' template keeps its byte count in the command text.
                            ComandoEnv.Append(System.Text.Encoding.GetEncoding(1252).GetChars(DadosTemplate))
                        Next

                        Try
                            ' An earlier person's error is kept, so a later success does not hide it.
                            Dim RetornoEnvio As stuRESPOSTA_OFFLINE = EnviaComandoPadrao(DadosEquip, ComandoEnv.ToString, PC_CMD_ENVIAR_BIOMETRIA, DadosLeitura, False, PC_ERRO_VAZIO)
                            If Not RetornoProtocolo.ErroComunicacao Then RetornoProtocolo = RetornoEnvio
                            ' A communication error reported by the device stops the send for all
                            ' remaining people.
                            If RetornoEnvio.ErroComunicacao Then Exit For
                        Catch ex As Exception
                            ' An exception only leaves this inner Try, so the loop goes on with
                            ' the next person. Because ErroComunicacao is now True, the check
                            ' above keeps later successes from replacing this error.
                            GravaErro(_sessao, ex)
                            RetornoProtocolo.ErroComunicacao = True
                            RetornoProtocolo.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.FalhaAoReceberDados) & " " & ex.Message
                            Exit Try
                        End Try

                        TabelaDigitais.Dispose()
                        ' Set only after this person's send was attempted, so any further rows
                        ' with the same identifier are skipped.
                        MatriculaUltima = DigitalDp(i).Item("n_identificador")
                    End If

                    If _op_cancelada Then Exit For
                Next
                DigitalDp = Nothing
            Catch ex As Exception
                ' Catches any other failure in the loop, such as a missing column or a database
                ' error, and reports it with a translated generic message.
                GravaErro(_sessao, ex)
                RetornoProtocolo.ErroComunicacao = True
                RetornoProtocolo.MensagemErro = _sessao.TraduzPalavra("Houve um erro inesperado", False, False) & " " & _sessao.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
            End Try
        End If

        Desconectar()

        Return RetornoProtocolo
    End Function
#End Region

#Region "Overrides Métodos Mensagem Padrão"

    Public Function EnviaMensagensPadrao(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim ConfigHenry As sDadosConfigs
        Dim ComandoEnv As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim DadosLeitura As sDadosLeitura = Nothing

        ConfigHenry = Nothing
        ConfigHenry = RetornaConfig(DadosEquip.Config)

        ComandoEnv.Length = 0
        ComandoEnv.Append(CInt(ConfigHenry.MensagemEntradaLinha1))
        ComandoEnv.Append("[")
        ComandoEnv.Append(ConfigHenry.MensagemEntradaLinha1Personalizada)
        ComandoEnv.Append("[")
        ComandoEnv.Append(CInt(ConfigHenry.MensagemEntradaLinha2))
        ComandoEnv.Append("[")
        ComandoEnv.Append(ConfigHenry.MensagemEntradaLinha2Personalizada)
        ComandoEnv.Append("[")
        ComandoEnv.Append(CInt(ConfigHenry.MensagemSaidaLinha1))
        ComandoEnv.Append("[")
        ComandoEnv.Append(ConfigHenry.MensagemSaidaLinha1Personalizada)
        ComandoEnv.Append("[")
        ComandoEnv.Append(CInt(ConfigHenry.MensagemSaidaLinha2))
        ComandoEnv.Append("[")
        ComandoEnv.Append(ConfigHenry.MensagemSaidaLinha2Personalizada)
        ComandoEnv.Append("[")

        DadosLeitura = Nothing
        ' DadosLeitura is passed in, but no reply data is read from it here.
        Return EnviaComandoPadrao(DadosEquip, ComandoEnv.ToString, PC_CMD_ENVIAR_MENSAGEM, DadosLeitura, True, PC_ERRO_VAZIO)
    End Function

    ''' <summary>
    ''' Asks for the device's display messages with an empty command. It decodes the reply into the
    ''' settings parsed from DadosEquip.Config and writes them back to that ByRef parameter, so the
    ''' caller sees the update.
    ''' </summary>
    Public Function RecebeMensagensPadrao(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim ConfigHenry As sDadosConfigs
        Dim RetornoProtocolo As stuRESPOSTA_OFFLINE = Nothing
        Dim ComandoResp As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim DadosLeitura As sDadosLeitura = Nothing
        Dim i As Integer
        Dim Ret() As String

        ConfigHenry = Nothing
        ConfigHenry = RetornaConfig(DadosEquip.Config)

        RetornoProtocolo = EnviaComandoPadrao(DadosEquip, "", PC_CMD_RECEBER_MENSAGEM, DadosLeitura, True, PC_ERRO_VAZIO)
        ' On a communication error the configuration text is left untouched.
        If RetornoProtocolo.ErroComunicacao = True Then
            Return RetornoProtocolo
        End If

        Try
            ComandoResp.Length = 0
            ' Like the fingerprint reply, the last two bytes of BufferComu are left out before
            ' decoding.
            For i = 0 To DadosLeitura.BufferComu.Length - 3
                ComandoResp.Append(Chr(DadosLeitura.BufferComu(i)))
            Next

            If ComandoResp.Length <> 0 Then
                ' Split on "[" needs at least eight fields. The trailing separator adds an empty
                ' ninth element, which is ignored. Fewer fields or a code that is not numeric
                ' throws, and the catch below reports a decoding error.
                Ret = ComandoResp.ToString.Split("[")
                ConfigHenry.MensagemEntradaLinha1 = CInt(Ret(0))
                ConfigHenry.MensagemEntradaLinha1Personalizada = Ret(1)
                ConfigHenry.MensagemEntradaLinha2 = CInt(Ret(2))
                ConfigHenry.MensagemEntradaLinha2Personalizada = Ret(3)
                ConfigHenry.MensagemSaidaLinha1 = CInt(Ret(4))
                ConfigHenry.MensagemSaidaLinha1Personalizada = Ret(5)
                ConfigHenry.MensagemSaidaLinha2 = CInt(Ret(6))
                ConfigHenry.MensagemSaidaLinha2Personalizada = Ret(7)
            End If


        Catch ex As Exception
            ' Returning here skips the write-back, so DadosEquip.Config keeps its previous text.
            RetornoProtocolo.ErroComunicacao = True
            RetornoProtocolo.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.HouveErroDecodificar)
            Return RetornoProtocolo
        End Try

        ' Also runs when the reply was empty. In that case the parsed settings are written back
        ' unchanged.
        DadosEquip.Config = RetornaStringConfig(ConfigHenry)

        Return RetornoProtocolo

    End Function

#End Region

#Region "Overrides Método Data/Hora"

    ''' <summary>
    ''' Sends the local clock and the daylight-saving start and end dates as "dd/MM/yy HH:mm:ss" +
    ''' "]" + start + "]" + end, with both dates as "dd/MM/yy".
    ''' </summary>
    Public Function EnviaDataHora(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
        Dim DadosData As New sDadosDataHora
        Dim ComandoEnv As System.Text.StringBuilder
        Dim ConfigHenry As sDadosConfigs
        Dim DadosLeitura As sDadosLeitura = Nothing

        ConfigHenry = RetornaConfig(DadosEquip.Config)

        DadosData.VeraoInicio = ConfigHenry.HorariosVerao.VeraoInicio
        DadosData.VeraoFim = ConfigHenry.HorariosVerao.VeraoFim
        ' Now is local machine time, taken once, so all fields come from the same moment.
        DadosData.DataHora = Now

        ComandoEnv = New System.Text.StringBuilder
        ComandoEnv.Length = 0
        ' In a .NET custom format, "/" and ":" stand for the culture's separators, so the
        ' invariant culture keeps them as "/" and ":" whatever the machine's regional settings.
        ComandoEnv.Append(DadosData.DataHora.ToString("dd/MM/yy HH:mm:ss", Globalization.CultureInfo.InvariantCulture))
        ComandoEnv.Append("]")
        ' #12:00:00 AM# is the default Date value, so a daylight-saving bound that was never set
        ' is sent as the fixed text "00/01/01" rather than formatted.
        If DadosData.VeraoInicio = #12:00:00 AM# Then
            ComandoEnv.Append("00/01/01")
        Else
            ComandoEnv.Append(DadosData.VeraoInicio.ToString("dd/MM/yy", Globalization.CultureInfo.InvariantCulture))
        End If
        ComandoEnv.Append("]")
        If DadosData.VeraoFim = #12:00:00 AM# Then
            ComandoEnv.Append("00/01/01")
        Else
            ComandoEnv.Append(DadosData.VeraoFim.ToString("dd/MM/yy", Globalization.CultureInfo.InvariantCulture))
        End If

        DadosLeitura = Nothing
        Return EnviaComandoPadrao(DadosEquip, ComandoEnv.ToString, PC_CMD_ENVIAR_DATA_HORA, DadosLeitura, True, PC_ERRO_VAZIO)
    End Function
#End Region

    ''' <summary>
    ''' Sends every device setting in one command made of key "[" value "]" groups, keyed by the
    ''' PC_CONFIG_* constants. Flags go through BoolParaProtocolo, and enumerations become single
    ''' letters. AutoOn follows in a second command, which is sent only if the first one succeeded.
    ''' </summary>
    Public Function EnviaConfiguracoes(DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
        Dim ConfigHenry As sDadosConfigs
        Dim DadosLeitura As sDadosLeitura
        Dim RetornoProtocolo As stuRESPOSTA_OFFLINE = Nothing

        ConfigHenry = RetornaConfig(DadosEquip.Config)

        Dim ComandoEnv As System.Text.StringBuilder = New System.Text.StringBuilder
        With ComandoEnv
            .Length = 0
            ' Numeric and text settings are appended as they are. Their formatting comes from
            ' StringBuilder.Append with the current culture.
            .Append(PC_CONFIG_NR_EQUIP)
            .Append("[")
            .Append(ConfigHenry.NumeroEquipamento)
            .Append("]")

            .Append(PC_CONFIG_VOLUME)
            .Append("[")
            .Append(ConfigHenry.Volume)
            .Append("]")

            .Append(PC_CONFIG_MSG_DISPLAY)
            .Append("[")
            .Append(ConfigHenry.MensagemDisplay)
            .Append("]")

            .Append(PC_CONFIG_LEITOR_VER_DIG)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.LeitorVerificaBiometria))
            .Append("]")

            .Append(PC_CONFIG_BEEP_TECLADO)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.BeepTeclado))
            .Append("]")

            .Append(PC_CONFIG_GER_INTELIGENTE)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.GerenciamentoInteligente))
            .Append("]")

            .Append(PC_CONFIG_SENHA_MENU)
            .Append("[")
            .Append(ConfigHenry.SenhaMenu)
            .Append("]")

            .Append(PC_CONFIG_LAYOUT_TECLADO_USB)
            .Append("[")
            ' A value not listed in the Case branches appends nothing, leaving an empty group such
            ' as key "[]" in the command. This also holds for every other Select Case in this
            ' block.
            Select Case ConfigHenry.LayoutTeclado
                Case ConfiguracoesLayoutTeclado.ABNT2
                    .Append("A")
                Case ConfiguracoesLayoutTeclado.Usa
                    .Append("U")
            End Select
            .Append("]")

            .Append(PC_CONFIG_TIPO_VALIDA)
            .Append("[")
            Select Case ConfigHenry.TipoValida
                Case TiposValidacoes.Offline
                    .Append("F")
                Case TiposValidacoes.Online
                    .Append("O")
                Case TiposValidacoes.OnOff
                    .Append("A")
                Case TiposValidacoes.ModoAcessoProx
                    .Append("S")
            End Select
            .Append("]")

            .Append(PC_CONFIG_ARMAZENA_REGISTRO)
            .Append("[")
            Select Case ConfigHenry.RegistrosGravados
                Case TiposGravacaoRegistro.Todos
                    .Append("T")
                Case TiposGravacaoRegistro.Nenhum
                    .Append("N")
                Case TiposGravacaoRegistro.Liberados
                    .Append("L")
                Case TiposGravacaoRegistro.Negados
                    .Append("G")
            End Select
            .Append("]")

            .Append(PC_CONFIG_VALIDACAO_OFF)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.ValidacaoOff))
            .Append("]")

            .Append(PC_CONFIG_TIMEOUT_ON)
            .Append("[")
            .Append(ConfigHenry.TimeoutOn)
            .Append("]")

            .Append(PC_CONFIG_LATENCIA_OFF)
            .Append("[")
            .Append(ConfigHenry.LatenciaOff)
            .Append("]")

            .Append(PC_CONFIG_TEMPO_PASSBACK)
            .Append("[")
            .Append(ConfigHenry.TempoPassBack)
            .Append("]")

            .Append(PC_CONFIG_DIRECAO_PASSBACK)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.DirecaoPassBack))
            .Append("]")

            .Append(PC_CONFIG_ACESSO_USUARIO)
            .Append("[")
            Select Case ConfigHenry.AcessoUsuario
                Case TipoAcessoUsuario.BloquearNaoCadastrados
                    .Append("B")
                Case TipoAcessoUsuario.LivreNaoCadastrados
                    .Append("V")
                Case TipoAcessoUsuario.LivreTodos
                    .Append("L")
            End Select
            .Append("]")

            .Append(PC_CONFIG_ATIVA_MASTER)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.AtivaMaster))
            .Append("]")

            .Append(PC_CONFIG_VERIF_VALIDADE)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.VerificaValidade))
            .Append("]")

            .Append(PC_CONFIG_VERIF_HORARIO)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.VerificaHorarios))
            .Append("]")

            .Append(PC_CONFIG_GRAVACAO_CICLICA)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.GravacaoCiclica))
            .Append("]")

            .Append(PC_CONFIG_VEL_SERIAL)
            .Append("[")
            .Append(ConfigHenry.VelocidadeSerial)
            .Append("]")

            .Append(PC_CONFIG_TIPO_COM)
            .Append("[")
            Select Case ConfigHenry.TipoComunicacao
                Case TiposComunicacao.Serial
                    .Append("S")
                Case TiposComunicacao.Serial485
                    .Append("Q")
                Case TiposComunicacao.TCPIP
                    .Append("T")
                Case TiposComunicacao.Wifi
                    .Append("W")
                Case TiposComunicacao.GPRS
                    .Append("G")
            End Select
            .Append("]")

            .Append(PC_CONFIG_CON_SEGURA)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.ConexaoSegura))
            .Append("]")

            .Append(PC_CONFIG_IP_CON_SEGURA)
            .Append("[")
            .Append(ConfigHenry.IPConexaoSegura)
            .Append("]")

            .Append(PC_CONFIG_DSP_SENSIBILIDADE)
            .Append("[")
            .Append(ConfigHenry.DSPSensibilidade)
            .Append("]")

            .Append(PC_CONFIG_DSP_SEGURANCA)
            .Append("[")
            .Append(ConfigHenry.DSPSeguranca)
            .Append("]")

            .Append(PC_CONFIG_CRIPTO_EN)
            .Append("[")
            .Append(ConfigHenry.CriptografiaAtivida)
            .Append("]")

            .Append(PC_CONFIG_CRIPTO_KEY)
            .Append("[")
            .Append(ConfigHenry.CriptografiaChave)
            .Append("]")

            .Append(PC_CONFIG_DSP_QLDE_IMG)
            .Append("[")
            .Append(ConfigHenry.DSPQualidadeImagem)
            .Append("]")

            .Append(PC_CONFIG_MIN_BIO_QUALITY)
            .Append("[")
            .Append(ConfigHenry.QualidadeMinimaCadastro)
            .Append("]")

            .Append(PC_CONFIG_1N)
            .Append("[")
            .Append(BoolParaProtocolo(ConfigHenry.Bio1N))
            .Append("]")

            .Append(PC_CONFIG_LUMINOSIDADE)
            .Append("[")
            Select Case ConfigHenry.Luminosidade
                Case TiposLuminosidade.Interna
                    .Append("I")
                Case TiposLuminosidade.Externa
                    .Append("E")
            End Select
            .Append("]")

            .Append(PC_CONFIG_LEITOR_1)
            .Append("[")
            .Append(ConfigHenry.Leitor1)
            .Append("]")

            .Append(PC_CONFIG_LEITOR_2)
            .Append("[")
            .Append(ConfigHenry.Leitor2)
            .Append("]")

            .Append(PC_CONFIG_LEITOR_3)
            .Append("[")
            .Append(ConfigHenry.LeitorBiometria)
            .Append("]")

            .Append(PC_CONFIG_TECLADO)
            .Append("[")
            .Append(ConfigHenry.DirecaoTeclado)
            .Append("]")

            .Append(PC_CONFIG_ENTRADA_DIGITAL1)
            .Append("[")
            .Append(ConfigHenry.ConfigEntradaDigital1)
            .Append("]")

            .Append(PC_CONFIG_ENTRADA_DIGITAL2)
            .Append("[")
            .Append(ConfigHenry.ConfigEntradaDigital2)
            .Append("]")

            .Append(PC_CONFIG_RELE1)
            .Append("[")
            .Append(ConfigHenry.Rele1)
            .Append("]")

            .Append(PC_CONFIG_RELE2)
            .Append("[")
            .Append(ConfigHenry.Rele2)
            .Append("]")

            .Append(PC_CONFIG_RELE3)
            .Append("[")
            .Append(ConfigHenry.Rele3)
            .Append("]")

            .Append(PC_CONFIG_TAMPER_EXTERNO)
            .Append("[")
            Select Case ConfigHenry.TamperExterno
                Case ConfiguracoesTamper.Desabilitado
                    .Append("D")
                Case ConfiguracoesTamper.Alerta
                    .Append("A")
                Case ConfiguracoesTamper.Bloqueio
                    .Append("B")
                Case ConfiguracoesTamper.AlertaMaisBloqueio
                    .Append("S")
            End Select
            .Append("]")

            .Append(PC_CONFIG_MODO_CADASTRO)
            .Append("[")
            ' Automatic registration is sent as "A"; any other state is sent as "N".
            If ConfigHenry.CadastroAutomatico Then
                .Append("A")
            Else
                .Append("N")
            End If
            .Append("]")
        End With


        ' DadosLeitura is declared without a value, so it is set here before being passed.
        DadosLeitura = Nothing
        RetornoProtocolo = EnviaComandoPadrao(DadosEquip, ComandoEnv.ToString, PC_CMD_ENVIAR_CONFIG, DadosLeitura, True, PC_ERRO_VAZIO)

        'Esta sendo mandado GERAR AUTO ON separadamente pois o protocolo deve ler cada comando separadamente. Ou seja cada comando deve ter um identificador, nome do campo
        'Os dois comandos não podem estar juntos no mesmo comando.
        If Not RetornoProtocolo.ErroComunicacao Then
            ComandoEnv.Length = 0
            ComandoEnv.Append(PC_CONFIG_AUTO_ON)
            ComandoEnv.Append("[")
            ComandoEnv.Append(BoolParaProtocolo(ConfigHenry.AutoOn))
            ComandoEnv.Append("]")

            ' When this second command runs, its result replaces the first one as the value
            ' returned. If the first command failed, its error is returned and AutoOn is not sent.
            RetornoProtocolo = EnviaComandoPadrao(DadosEquip, ComandoEnv.ToString, PC_CMD_ENVIAR_CONFIG, DadosLeitura, True, PC_ERRO_VAZIO)
        End If

        Return RetornoProtocolo

    End Function

End Class
