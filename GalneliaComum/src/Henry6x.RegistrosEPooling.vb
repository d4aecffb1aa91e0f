Imports System.Threading
Imports Galnelia.Comum.Equipamentos

Partial Public Class Henry6x

    ''' <summary>
    ''' Size of one punch record in the replies to CMD_RECEBER_BATIDAS and CMD_POOLING_ONLINE:
    ''' year (two digits), month, day, hour and minute, a flag byte (&amp;H1 exit, &amp;H2 master,
    ''' &amp;H4 turnstile turned), the function key and 20 ASCII characters of registration
    ''' number, zero-padded on the left.
    ''' </summary>
    Private Const TAMANHO_REGISTRO As Byte = 27

    ' Converts the string stored in the database into the Settings object
    Public Function StringParaConfiguracoes(ByVal Config As String) As stuConfig
        ' Reads the fields in the order ConfiguracoesParaString writes them. An empty or short
        ' string leaves the missing fields at their defaults, so a device never configured gets
        ' an all-default structure.
        ' The three messages are two 16-character lines (the configuration screen reads both).
        Dim configs As New stuConfig With {.DigitosSelecionados = "", .MsgPadrao = Space(32), .MsgEntrada = Space(32), .MsgSaida = Space(32)}
        If String.IsNullOrEmpty(Config) Then Return configs

        Dim campos As String() = Config.Split("|"c)
        Dim valor As Func(Of Integer, String) = Function(i) If(i < campos.Length, campos(i), "")
        Dim logico As Func(Of Integer, Boolean) = Function(i) valor(i).Equals("True", StringComparison.OrdinalIgnoreCase)
        Dim numero As Func(Of Integer, Integer) = Function(i)
                                                      Dim n As Integer
                                                      Integer.TryParse(valor(i), n)
                                                      Return n
                                                  End Function
        Dim data As Func(Of Integer, Date) = Function(i)
                                                 Dim d As Date
                                                 Date.TryParseExact(valor(i), "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d)
                                                 Return d
                                             End Function

        configs.TrabalharOffline = logico(0)
        configs.ControlarAcessoOff = logico(1)
        configs.Teclado = CType(numero(2), EstadoTeclado)
        configs.Leitor1 = CType(numero(3), EstadoLeitor)
        configs.Leitor2 = CType(numero(4), EstadoLeitor)
        configs.Rele1 = CType(numero(5), EstadoRele)
        configs.Rele2 = CType(numero(6), EstadoRele)
        configs.TempoRele1 = CByte(numero(7))
        configs.TempoRele2 = CByte(numero(8))
        configs.CatracaInvertida = logico(9)
        configs.ControleAcesso = CType(numero(10), TipoControle)
        configs.GravacaoRegistros = CType(numero(11), ControleRegistros)
        configs.PadraoCodigoBarras = CType(numero(12), TipoCodigoBarras)
        configs.QuantidadeDigitos = CByte(numero(13))
        configs.DigitosSelecionados = valor(14)
        configs.HabilitarMaster = logico(15)
        configs.SinalizarMemoria = logico(16)
        configs.SenhaAcesso = logico(17)
        configs.Revista = CType(numero(18), TipoRevista)
        configs.PercentualRevista = CByte(numero(19))
        configs.SenhaEquipamento = CUShort(numero(20))
        configs.TipoMsgPadrao = CType(numero(21), TipoMensagemPadrao)
        configs.MsgPadrao = valor(22).PadRight(32)
        configs.TipoMsgEntrada = CType(numero(23), TipoMensagemPadrao)
        configs.MsgEntrada = valor(24).PadRight(32)
        configs.TempoMsgEntrada = CByte(numero(25))
        configs.TipoMsgSaida = CType(numero(26), TipoMensagemPadrao)
        configs.MsgSaida = valor(27).PadRight(32)
        configs.TempoMsgSaida = CByte(numero(28))
        configs.VeraoInicio = data(29)
        configs.VeraoFim = data(30)
        configs.LiberacaoCatraca = CType(numero(31), TipoCatraca)
        configs.Online = logico(32)
        configs.PortaTCP = numero(33)

        Return configs
    End Function

    ' Receives the date and time, the daylight saving time and the number of records of the device
    Private Function RecebeDataHora(ByRef DataHora As Date, ByRef VeraoIni As Date, ByRef VeraoFim As Date, ByRef Quantidade As UShort) As stuRESPOSTA_OFFLINE
        ' The reply carries the 14-byte block EnviaDataHora writes: year (two digits), month,
        ' day, hour, minute, DST start and end as year, month and day, and in bytes 11 and 12
        ' the number of records kept in the device, low byte first. DST dates sent as zeros come
        ' back as Nothing.
        Dim Resp As New stuRESPOSTA_OFFLINE

        Try
            Dim Comando As Byte()
            Dim retorno As String

            Comando = RetornaComandoHenry6x(CMD_RECEBER_DATA_HORA, Nothing, 14, 0)
            Resp = Envia(Comando)
            If Resp.ErroComunicacao Then Return Resp
            Resp = Recebe(Comando)
            If Resp.ErroComunicacao Then Return Resp

            retorno = TestaRetorno(CMD_RECEBER_DATA_HORA, Comando)
            If Not String.IsNullOrEmpty(retorno) Then
                Resp.ErroComunicacao = True
                Resp.MensagemErro = retorno
                Return Resp
            End If

            DataHora = New Date(RetornaAno4Digitos(Comando(8)), Comando(9), Comando(10), Comando(11), Comando(12), 0)
            VeraoIni = If(Comando(14) = 0, Nothing, New Date(RetornaAno4Digitos(Comando(13)), Comando(14), Comando(15)))
            VeraoFim = If(Comando(17) = 0, Nothing, New Date(RetornaAno4Digitos(Comando(16)), Comando(17), Comando(18)))
            Quantidade = CUShort(Comando(19) + Comando(20) * 256)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível receber data e hora do equipamento", False, False)
        End Try

        Return Resp
    End Function

    ' Receives the offline records that are in the device
    Public Function RecebeRegistrosOffline(ByVal DadosEquip As stuEQUIPAMENTO, Optional ByVal NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
        ' Asks for the record count first and then for the records, which the device sends in
        ' one reply. Records go both to the punch file and to lstDADOS_OFF. With NaoConectar the
        ' line opened by the caller is used and left open.
        Dim Resp As New stuRESPOSTA_OFFLINE
        Dim Quantidade As UShort

        If Not NaoConectar Then
            Resp = AbrirComunicacao(DadosEquip)
            If Resp.ErroComunicacao Then GoTo Fim
        End If

        Try
            RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Recebendo registros", False, False) & "...")

            Resp = RecebeDataHora(Nothing, Nothing, Nothing, Quantidade)
            If Resp.ErroComunicacao OrElse Quantidade = 0 Then GoTo Fim

            Dim Comando As Byte()
            Dim retorno As String

            Thread.Sleep(500)
            Comando = RetornaComandoHenry6x(CMD_RECEBER_BATIDAS, Nothing, TAMANHO_REGISTRO, 0)
            Resp = Envia(Comando)
            If Resp.ErroComunicacao Then GoTo Fim
            Resp = Recebe(Comando)
            If Resp.ErroComunicacao Then GoTo Fim

            retorno = TestaRetorno(CMD_RECEBER_BATIDAS, Comando)
            If Not String.IsNullOrEmpty(retorno) Then
                Resp.ErroComunicacao = True
                Resp.MensagemErro = retorno
                GoTo Fim
            End If

            Dim ArquivoAFD As New ArquivoDeBatidas(minhaSESSAO)
            Dim total As Integer = Comando(5) + Comando(6) * 256

            For i As Integer = 0 To total - 1
                Dim dadosOff As stuDADOSOFFLINE = RetornaRegistro(Comando, 8 + i * Comando(4), DadosEquip)
                lstDADOS_OFF.Add(dadosOff)
                ArquivoAFD.InsereRegistro(dadosOff.Matricula, dadosOff.Data, dadosOff.Hora, dadosOff.TipoRegistro = TiposRegistroAcesso.Saida, CInt(dadosOff.EquipamentoCodigo), CByte(dadosOff.Funcao), False, dadosOff.Negado, dadosOff.Confirmado, dadosOff.TipoPeriferico)
                Resp.RegistrosProcessados += 1
            Next

            ArquivoAFD.SalvarArquivo()
            RaiseEvent Mensagem(Resp.RegistrosProcessados.ToString & " " & minhaSESSAO.TraduzPalavra("registros recebidos", False, False).ToLower)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível receber registros do equipamento", False, False)
        End Try

Fim:
        If Not NaoConectar Then FecharComunicacao()

        Return Resp
    End Function

    ''' <summary>
    ''' Reads one punch record laid out as TAMANHO_REGISTRO describes, starting at Inicio.
    ''' </summary>
    Private Function RetornaRegistro(ByVal buffer As Byte(), ByVal Inicio As Integer, ByVal DadosEquip As stuEQUIPAMENTO) As stuDADOSOFFLINE
        Dim dadosOff As New stuDADOSOFFLINE
        Dim dataHora As New Date(RetornaAno4Digitos(buffer(Inicio)), buffer(Inicio + 1), buffer(Inicio + 2), buffer(Inicio + 3), buffer(Inicio + 4), 0)
        Dim flags As Byte = buffer(Inicio + 5)

        dadosOff.Data = dataHora.Date
        dadosOff.Hora = dataHora.ToString("HH:mm")
        dadosOff.Funcao = buffer(Inicio + 6)
        dadosOff.Matricula = Text.Encoding.ASCII.GetString(buffer, Inicio + 7, 20).Trim().TrimStart("0"c)
        dadosOff.EquipamentoID = DadosEquip.ID
        dadosOff.EquipamentoCodigo = DadosEquip.Codigo
        dadosOff.TipoRegistro = If((flags And &H1) <> 0, TiposRegistroAcesso.Saida, TiposRegistroAcesso.Entrada)
        dadosOff.Negado = False
        ' Only a turnstile records whether the arm turned; any other device confirms every punch.
        dadosOff.Confirmado = Not DadosEquip.Catraca OrElse (flags And &H4) <> 0
        dadosOff.TipoPeriferico = TiposPerifericos.NaoInformado
        dadosOff.TipoEvento = TiposEventoRegsOffline.RegistroOffline

        Return dadosOff
    End Function

    ''' <summary>
    ''' Runs on thrONLINE until PararPoolingOnline. On every (re)connection the record count is
    ''' read, and records waiting in the device raise ExistemRegistrosOff on a new thread. Then the
    ''' device is polled with CMD_POOLING_ONLINE: a reply with one record is an access request
    ''' (RegistroOnline, answered through ResponderOnline) or, with the turned flag, a turn of the
    ''' arm (GirouBraço).
    ''' </summary>
    Private Sub Pooling()
        Dim conectado As Boolean = False

        Do While Not parar_online
            Try
                If Not conectado Then
                    conectado = Not AbrirComunicacao(DadosEquipamento).ErroComunicacao
                    TestaMudouEstado(conectado)
                    If Not conectado Then
                        Thread.Sleep(1000)
                        Continue Do
                    End If

                    Dim Quantidade As UShort
                    If Not RecebeDataHora(Nothing, Nothing, Nothing, Quantidade).ErroComunicacao AndAlso Quantidade > 0 Then
                        Dim thr As New Thread(AddressOf DisparaEventoRegistrosOff)
                        thr.Start(DadosEquipamento)
                    End If
                End If

                Dim Comando As Byte() = RetornaComandoHenry6x(CMD_POOLING_ONLINE, Nothing, TAMANHO_REGISTRO, 0)
                Dim Resp As stuRESPOSTA_OFFLINE = Envia(Comando)
                If Not Resp.ErroComunicacao Then Resp = Recebe(Comando)

                If Resp.ErroComunicacao OrElse Not String.IsNullOrEmpty(TestaRetorno(CMD_POOLING_ONLINE, Comando)) Then
                    TestaMudouEstado(False)
                    If Not parar_online Then conectado = TestaConexaoTcp()
                Else
                    TestaMudouEstado(True)
                    If Comando(5) + Comando(6) * 256 > 0 Then
                        Dim registro As stuDADOSOFFLINE = RetornaRegistro(Comando, 8, DadosEquipamento)
                        Dim saida As Boolean = registro.TipoRegistro = TiposRegistroAcesso.Saida
                        If (Comando(13) And &H4) <> 0 Then
                            RaiseEvent GirouBraço(DadosEquipamento, saida)
                        Else
                            RaiseEvent RegistroOnline(DadosEquipamento, registro.Matricula, saida, (Comando(13) And &H2) <> 0, CByte(registro.Funcao))
                        End If
                    End If
                End If
            Catch ex As Exception
                GravaErro(minhaSESSAO, ex)
                conectado = False
            End Try

            Thread.Sleep(100)
        Loop
    End Sub

End Class
