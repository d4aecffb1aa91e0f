' Defines the enumerations, delegates and configuration structures used by this partial class,
' plus private helpers for schedules and device commands. Each sConfig structure turns its fields
' into a short text token of the form "letter}suffix" through ToString, and Parse reads the same
' token back, so the letter tables in each pair must stay in step. RetornaListaHorariosPeriodos
' reads schedules and their time items from the database and numbers identical periods once across
' all schedules. EnviaComandoPadrao frames a command, sends it, checks the reply and hands its
' payload to LimpaBufferResposta, while FazPing tests whether an IP address answers.
Imports Galnelia.Comum.Equipamentos
Imports System.Linq
Imports System.Text
Imports System.EventArgs
Imports System.Data
Imports System.Runtime.InteropServices
Imports LCG = System.Collections.Generic

Partial Public Class HenryPrimmeAcesso
    Implements IEquipamentoOffline


#Region "Enum"

    ''' <summary>
    ''' The explicit values have gaps (2 is unused, Negado is 30), so new members need explicit
    ''' numbers to avoid colliding with or shifting these.
    ''' </summary>
    Public Enum CodigoEventoOnline
        PerguntaOnline = 0
        LiberadoSimples = 1
        LiberadoPorMaster = 3
        LiberadoOnline = 4
        LiberaEntrada = 5
        LiberaSaida = 6
        Negado = 30
    End Enum
    ''' <summary>
    ''' Each member has its own letter in sConfigLeitor.ToString and Parse; a member added here
    ''' without a case in both writes nothing before the '}' and never reads back.
    ''' </summary>
    Public Enum ConfiguracoesLeitores As Byte
        Nenhum = 0
        CodigoDeBarras = 1
        Wiegand = 2
        AbatrackII = 3
        ProximidadeEBarras = 4
        Mifare = 5
        BarrasWiegandEMifare = 6
        BarrasMifare = 7
        WigandMifare = 8
    End Enum

    Public Enum ConfiguracoesLayoutTeclado As Byte
        ABNT2 = 0
        USA = 1
    End Enum

    Public Enum ConfiguracoesTamper As Byte
        Desabilitado = 0
        Alerta = 1
        Bloqueio = 2
        AlertaMaisBloqueio = 3
    End Enum

    ''' <summary>
    ''' Desativado has no letter of its own: sConfigRele.ToString writes it as the fixed token
    ''' "D}1".
    ''' </summary>
    Public Enum ConfiguracoesRele As Byte
        Desativado = 0
        SomenteEntrada = 1
        SomenteSaida = 2
        AmbosOsLados = 3
        ConformeLista = 4
        ConformeEntradaDigital = 5
    End Enum

    Public Enum ConfiguracoesEntradasDig As Byte
        Desabilitado = 0
        Botao = 1
        Porta = 2
        Alarme = 3
    End Enum
#End Region

#Region "Delegates"

    ''' <summary>
    ''' Handler signatures for the class's events; every one except the exception handler carries
    ''' the equipment id as an Integer.
    ''' </summary>
    Public Delegate Sub MudouEstadoOnlineEventHandler(ByVal conectado As Boolean, ByVal equipamentoID As Integer)
    Public Delegate Sub EventoOnlineEventHandler(ByVal equipamentoID As Integer, ByVal dados As String)
    Public Delegate Sub GerouExceptionEventHandler(ByVal ex As Exception)
    Public Delegate Sub ExistemRegistrosOfflineEventHandler(ByVal equipamentoID As Integer, ByVal quantidade As Integer)

#End Region

#Region "Structs"

    ''' <summary>
    ''' Sequential layout keeps the eight flags in declared order. RetornaListaHorariosPeriodos
    ''' compares two values with Object.Equals, which for a structure compares every field, so
    ''' periods match only when all eight flags agree.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure Dias
        Dim Domingo As Boolean
        Dim Segunda As Boolean
        Dim Terca As Boolean
        Dim Quarta As Boolean
        Dim Quinta As Boolean
        Dim Sexta As Boolean
        Dim Sabado As Boolean
        Dim Feriado As Boolean
    End Structure

    ''' <summary>
    ''' Token form is "&lt;kind letter&gt;}&lt;relay digits&gt;", for example Porta with Rele1 and
    ''' Rele3 gives "P}13".
    ''' </summary>
    Public Structure sConfigEntradaDig
        Public Configuracao As ConfiguracoesEntradasDig
        Public Rele1 As Boolean
        Public Rele2 As Boolean
        Public Rele3 As Boolean

        Public Overrides Function ToString() As String

            Dim strConfig As String = String.Empty

            ' A kind with no relay selected collapses to "D}", so Botao with all relays off reads
            ' back as Desabilitado and loses its kind.
            If Me.Configuracao = ConfiguracoesEntradasDig.Desabilitado OrElse (Me.Rele1 = False And Me.Rele2 = False And Me.Rele3 = False) Then
                Return "D}"
            End If

            Select Case Me.Configuracao
                Case ConfiguracoesEntradasDig.Alarme
                    strConfig &= "A}"
                Case ConfiguracoesEntradasDig.Botao
                    strConfig &= "B}"
                Case ConfiguracoesEntradasDig.Porta
                    strConfig &= "P}"
            End Select

            If Me.Rele1 Then strConfig &= "1"
            If Me.Rele2 Then strConfig &= "2"
            If Me.Rele3 Then strConfig &= "3"
            Return strConfig

        End Function

        ''' <summary>
        ''' Splits on '}' and expects the kind letter in the first part and relay digits in the
        ''' second. Any first part other than "D" reads str(1), so an input such as "A" with no '}'
        ''' raises IndexOutOfRangeException.
        ''' </summary>
        Public Shared Function Parse(ByVal s As String) As sConfigEntradaDig

            Dim c As New sConfigEntradaDig

            Dim str() As String = s.Split(New Char() {"}"c})

            c.Configuracao = ConfiguracoesEntradasDig.Desabilitado
            ' "D" alone or "D}" returns Desabilitado with every relay False.
            If str(0) <> "D" Then
                ' An unknown letter leaves the kind Desabilitado, but the relay digits that follow
                ' are still applied.
                Select Case str(0)
                    Case "A"
                        c.Configuracao = ConfiguracoesEntradasDig.Alarme
                    Case "B"
                        c.Configuracao = ConfiguracoesEntradasDig.Botao
                    Case "P"
                        c.Configuracao = ConfiguracoesEntradasDig.Porta
                End Select

                ' Digit order and repeats do not matter and other characters are ignored, so "31"
                ' and "133" both set Rele1 and Rele3.
                For Each chave As Char In str(1).ToCharArray
                    If chave = "1"c Then c.Rele1 = True
                    If chave = "2"c Then c.Rele2 = True
                    If chave = "3"c Then c.Rele3 = True
                Next

            End If

            Return c

        End Function
    End Structure

    ''' <summary>
    ''' Token form is "&lt;reader letter&gt;}&lt;direction letter&gt;", for example Mifare with
    ''' Saida gives "M}S". The same letter means different things by position: "B" is barcode before
    ''' the '}' and Bloqueado after it.
    ''' </summary>
    Public Structure sConfigLeitor
        Public Configuracao As ConfiguracoesLeitores
        Public Direcao As TiposDirecoes

        Public Overrides Function ToString() As String

            Dim strConfig As String = String.Empty
            Select Case Me.Configuracao
                Case ConfiguracoesLeitores.Nenhum
                    strConfig &= "N}"
                Case ConfiguracoesLeitores.CodigoDeBarras
                    strConfig &= "B}"
                Case ConfiguracoesLeitores.Wiegand
                    strConfig &= "W}"
                Case ConfiguracoesLeitores.AbatrackII
                    strConfig &= "A}"
                Case ConfiguracoesLeitores.ProximidadeEBarras
                    strConfig &= "H}"
                Case ConfiguracoesLeitores.Mifare
                    strConfig &= "M}"
                Case ConfiguracoesLeitores.BarrasWiegandEMifare
                    strConfig &= "P}"
                Case ConfiguracoesLeitores.BarrasMifare
                    strConfig &= "R}"
                Case ConfiguracoesLeitores.WigandMifare
                    strConfig &= "I}"
            End Select

            ' A direction outside these four cases writes nothing after the '}', and Parse then
            ' leaves Direcao at its default.
            Select Case Me.Direcao
                Case TiposDirecoes.Entrada
                    strConfig &= "E"
                Case TiposDirecoes.Saida
                    strConfig &= "S"
                Case TiposDirecoes.Ambos
                    strConfig &= "A"
                Case TiposDirecoes.Bloqueado
                    strConfig &= "B"
            End Select

            Return strConfig

        End Function

        Public Shared Function Parse(ByVal s As String) As sConfigLeitor

            Dim str() As String = s.Split(New Char() {"}"c})
            Dim c As New sConfigLeitor

            ' Input without a '}' yields the default structure instead of an error, and unknown
            ' letters leave their field at its default value.
            If str.Length > 1 Then
                Select Case str(0)
                    Case "N"
                        c.Configuracao = ConfiguracoesLeitores.Nenhum
                    Case "B"
                        c.Configuracao = ConfiguracoesLeitores.CodigoDeBarras
                    Case "W"
                        c.Configuracao = ConfiguracoesLeitores.Wiegand
                    Case "A"
                        c.Configuracao = ConfiguracoesLeitores.AbatrackII
                    Case "H"
                        c.Configuracao = ConfiguracoesLeitores.ProximidadeEBarras
                    Case "M"
                        c.Configuracao = ConfiguracoesLeitores.Mifare
                    Case "P"
                        c.Configuracao = ConfiguracoesLeitores.BarrasWiegandEMifare
                    Case "R"
                        c.Configuracao = ConfiguracoesLeitores.BarrasMifare
                    Case "I"
                        c.Configuracao = ConfiguracoesLeitores.WigandMifare
                End Select

                Select Case str(1)
                    Case "E"
                        c.Direcao = TiposDirecoes.Entrada
                    Case "S"
                        c.Direcao = TiposDirecoes.Saida
                    Case "A"
                        c.Direcao = TiposDirecoes.Ambos
                    Case "B"
                        c.Direcao = TiposDirecoes.Bloqueado
                End Select
            End If

            Return c

        End Function
    End Structure

    ''' <summary>
    ''' Enabled writes "K}" plus the direction letter; disabled writes "D}" with no direction, so
    ''' the stored direction is lost when disabled.
    ''' </summary>
    Public Structure sConfigDirecaoTeclado
        Public Habilitado As Boolean
        Public Direcao As TiposDirecoes

        Public Overrides Function ToString() As String

            Dim strConfig As String = String.Empty
            If Me.Habilitado Then
                strConfig &= "K}"

                Select Case Me.Direcao
                    Case TiposDirecoes.Entrada
                        strConfig &= "E"
                    Case TiposDirecoes.Saida
                        strConfig &= "S"
                    Case TiposDirecoes.Ambos
                        strConfig &= "A"
                    Case TiposDirecoes.Bloqueado
                        strConfig &= "B"
                End Select

                Return strConfig
            Else
                Return "D}"
            End If

        End Function

        Public Shared Function Parse(ByVal s As String) As sConfigDirecaoTeclado

            Dim str() As String = s.Split(New Char() {"}"c})
            Dim c As New sConfigDirecaoTeclado

            ' Empty input and "D" give the defaults. Any other first part enters the block and
            ' reads str(1), so it needs a '}'; Habilitado becomes True only for exactly "K", yet
            ' the direction is still read for other letters.
            If str(0) <> "D" And str(0).Length > 0 Then
                c.Habilitado = str(0) = "K"
                Select Case str(1)
                    Case "E"
                        c.Direcao = TiposDirecoes.Entrada
                    Case "S"
                        c.Direcao = TiposDirecoes.Saida
                    Case "A"
                        c.Direcao = TiposDirecoes.Ambos
                    Case "B"
                        c.Direcao = TiposDirecoes.Bloqueado
                End Select
            End If

            Return c

        End Function
    End Structure

    ''' <summary>
    ''' Same scheme as sConfigDirecaoTeclado, with "M" marking the biometric module as present and
    ''' "D}" as absent.
    ''' </summary>
    Public Structure sConfigLeitorBio
        Public ModuloBiometrico As Boolean
        Public Direcao As TiposDirecoes

        Public Overrides Function ToString() As String

            If Me.ModuloBiometrico = True Then
                Dim strConfig As String = String.Empty
                strConfig &= "M}"
                Select Case Me.Direcao
                    Case TiposDirecoes.Entrada
                        strConfig &= "E"
                    Case TiposDirecoes.Saida
                        strConfig &= "S"
                    Case TiposDirecoes.Ambos
                        strConfig &= "A"
                    Case TiposDirecoes.Bloqueado
                        strConfig &= "B"
                End Select

                Return strConfig
            Else
                Return "D}"
            End If

        End Function

        Public Shared Function Parse(ByVal s As String) As sConfigLeitorBio

            Dim str() As String = s.Split(New Char() {"}"c})
            Dim c As New sConfigLeitorBio

            ' Habilitado-style rule: only "M" sets ModuloBiometrico, while any other non-empty,
            ' non-"D" first part still needs a '}' because str(1) is read.
            If str(0) <> "D" And str(0).Length > 0 Then
                c.ModuloBiometrico = str(0) = "M"
                Select Case str(1)
                    Case "E"
                        c.Direcao = TiposDirecoes.Entrada
                    Case "S"
                        c.Direcao = TiposDirecoes.Saida
                    Case "A"
                        c.Direcao = TiposDirecoes.Ambos
                    Case "B"
                        c.Direcao = TiposDirecoes.Bloqueado
                End Select
            End If

            Return c

        End Function
    End Structure

    ''' <summary>
    ''' Token form is "&lt;mode letter&gt;}&lt;time&gt;", for example SomenteSaida with Tempo 5
    ''' gives "S}5".
    ''' </summary>
    Public Structure sConfigRele
        Public Configuracao As ConfiguracoesRele
        Public Tempo As Byte

        Public Overrides Function ToString() As String
            Dim strConfig As String = String.Empty

            ' A zero time counts as disabled, so a mode with Tempo 0 is written as "D}1" and reads
            ' back as Desativado.
            If Me.Configuracao = ConfiguracoesRele.Desativado OrElse Me.Tempo = 0 Then
                Return "D}1"
            End If

            Select Case Me.Configuracao
                Case ConfiguracoesRele.SomenteEntrada
                    strConfig &= "E}"
                Case ConfiguracoesRele.SomenteSaida
                    strConfig &= "S}"
                Case ConfiguracoesRele.ConformeLista
                    strConfig &= "L}"
                Case ConfiguracoesRele.ConformeEntradaDigital
                    strConfig &= "R}"
                Case ConfiguracoesRele.AmbosOsLados
                    strConfig &= "A}"
            End Select

            strConfig &= CStr(Me.Tempo)
            Return strConfig

        End Function

        Public Shared Function Parse(ByVal s As String) As sConfigRele
            Dim str() As String = s.Split(New Char() {"}"c})
            Dim c As New sConfigRele
            ' Defaults match the "D}1" token that ToString writes for a disabled relay, so
            ' disabled values round-trip unchanged.
            c.Configuracao = ConfiguracoesRele.Desativado
            c.Tempo = 1

            ' An empty string keeps the defaults; the split has already run before this test.
            If String.IsNullOrEmpty(s) = False AndAlso str(0) <> "D" Then
                Select Case str(0)
                    Case "E"
                        c.Configuracao = ConfiguracoesRele.SomenteEntrada
                    Case "S"
                        c.Configuracao = ConfiguracoesRele.SomenteSaida
                    Case "L"
                        c.Configuracao = ConfiguracoesRele.ConformeLista
                    Case "R"
                        c.Configuracao = ConfiguracoesRele.ConformeEntradaDigital
                    Case "A"
                        c.Configuracao = ConfiguracoesRele.AmbosOsLados
                End Select
                ' The time must be a whole number from 0 to 255, otherwise Byte.Parse throws. It
                ' is parsed even when the mode letter is unknown, which leaves Desativado with the
                ' given time.
                c.Tempo = Byte.Parse(str(1))
            End If

            Return c

        End Function
    End Structure

#End Region

#Region "Variaveis privadas"

#End Region

#Region "Eventos"

#End Region

#Region "Funções privadas"

    ''' <summary>
    ''' Builds one entry per schedule, numbered 1..n in id order, each holding its time periods.
    ''' Identical periods (same start, end and day flags) in any schedule share one index, numbered
    ''' from 1 in order of first appearance. Example: schedule A has P and Q and schedule B has a
    ''' copy of Q, so B's period gets index 2.
    ''' </summary>
    Private Function RetornaListaHorariosPeriodos() As LCG.List(Of sDadosHorario)

        Dim contadorHorarios As Integer = 0
        Dim horas As New LCG.List(Of sDadosHorario)
        Dim consultas As New Consultas(_sessao)
        Dim BufferDias As New StringBuilder

        Dim tbl_horarios As DataTable
        ' These four system types leave out ids 1 and 2; the others leave out only id 1.
        If (_sessao.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineClubeNet) Or
            (_sessao.TipoSistema = TiposSistema.ClubeNet) Or
            (_sessao.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineAcademiaNet) Or
            (_sessao.TipoSistema = TiposSistema.AcademiaNet) Then
            tbl_horarios = consultas.RetornaTabela("select id, nome from horarios where id > 2 order by id")
        Else
            tbl_horarios = consultas.RetornaTabela("select id, nome from horarios where id <> 1 order by id")
        End If

        Dim lstPeriodos As New LCG.List(Of sDadosPeriodo)
        Dim BufferHorarios As New StringBuilder
        ' All items are loaded once, ordered by schedule and start time, then narrowed per
        ' schedule through the view filter, so each schedule's periods come out in start order.
        Dim tbl_horarioitens = consultas.RetornaTabela("select horario_id, inicio, fim, seg, ter, qua, qui, sex, sab,  dom, fer from horarios_itens order by horario_id, inicio")
        For Each drHorario As DataRow In tbl_horarios.Rows

            Dim dadosHorario As New sDadosHorario
            dadosHorario.Titulo = drHorario("nome").ToString
            ' Titles longer than eight characters are cut to their first eight.
            If drHorario("nome").ToString.Length > 8 Then
                dadosHorario.Titulo = dadosHorario.Titulo.Substring(0, 8)
            End If

            Dim tbl As DataTable = tbl_horarioitens
            Dim lstPeriodosDoHorario As New LCG.List(Of sDadosPeriodo)
            tbl.DefaultView.RowFilter = "horario_id = " & CStr(drHorario("id"))
            For ix = 0 To tbl.DefaultView.Count - 1
                Dim h As New sDadosPeriodo
                h.Acao = TipoAcao.Inclusao
                ' Database values are converted implicitly to Boolean and Date; a DBNull in any of
                ' these columns makes the conversion throw.
                h.Dias.Segunda = tbl.DefaultView.Item(ix)("seg")
                h.Dias.Terca = tbl.DefaultView.Item(ix)("ter")
                h.Dias.Quarta = tbl.DefaultView.Item(ix)("qua")
                h.Dias.Quinta = tbl.DefaultView.Item(ix)("qui")
                h.Dias.Sexta = tbl.DefaultView.Item(ix)("sex")
                h.Dias.Sabado = tbl.DefaultView.Item(ix)("sab")
                h.Dias.Domingo = tbl.DefaultView.Item(ix)("dom")
                h.Dias.Feriado = tbl.DefaultView.Item(ix)("fer")
                h.HoraInicial = tbl.DefaultView.Item(ix)("inicio")
                h.HoraFinal = CDate(tbl.DefaultView.Item(ix)("fim"))

                ' Zero means "not found", which works because period indices start at 1.
                Dim periodo_existente As UInteger = 0
                For iy As Integer = 0 To lstPeriodos.Count - 1
                    ' Matches against every distinct period gathered so far, across all schedules,
                    ' not just the current one.
                    If lstPeriodos(iy).HoraInicial = h.HoraInicial And lstPeriodos(iy).HoraFinal = h.HoraFinal And Object.Equals(lstPeriodos(iy).Dias, h.Dias) Then
                        periodo_existente = lstPeriodos(iy).Indice
                        Exit For
                    End If
                Next

                ' A new period takes Count + 1 before being added, so the distinct indices stay
                ' contiguous from 1.
                If periodo_existente = 0 Then
                    periodo_existente = lstPeriodos.Count + 1
                    h.Indice = periodo_existente
                    lstPeriodos.Add(h)
                End If

                ' Set again so a reused period also carries the shared index; for a new one the
                ' value is unchanged.
                h.Indice = periodo_existente
                lstPeriodosDoHorario.Add(h)

            Next

            dadosHorario.Periodos = lstPeriodosDoHorario
            dadosHorario.QtdePeriodos = lstPeriodosDoHorario.Count
            ' Only the local reference is cleared; the row filter stays on the shared table's view
            ' until the next schedule resets it.
            tbl = Nothing

            ' The database id is kept apart from the sequential index, so ids 3, 5 and 8 get
            ' indices 1, 2 and 3.
            dadosHorario.ID_Interno = drHorario("id")
            contadorHorarios += 1
            dadosHorario.Indice = contadorHorarios

            horas.Add(dadosHorario)

        Next
        tbl_horarioitens.Dispose()

        Return horas

    End Function

    ''' <summary>
    ''' Returns the outcome in the result structure and the reply through dResposta. With
    ''' forcarConexao the method opens the connection itself and closes it on the send, receive and
    ''' validation failure paths and at the end; without it, the caller's connection is left open.
    ''' </summary>
    Private Function EnviaComandoPadrao(ByRef DadosEquip As stuEQUIPAMENTO, _
                                        ByVal buffer As String, _
                                        ByVal comando As String, _
                                        ByRef dResposta As sDadosLeitura, _
                                        ByVal forcarConexao As Boolean, _
                                        Optional ByVal VersaoComando As String = "00") As stuRESPOSTA_OFFLINE

        Dim r As New stuRESPOSTA_OFFLINE

        Dim buffer_byte As New List(Of Byte)
        Dim intx As Integer

        If forcarConexao Then
            Dim resConet As ResultadoConectar = Conectar(DadosEquip)
            If resConet <> ResultadoConectar.OK Then
                r.ErroComunicacao = True
                r.MensagemErro = Me.RetornaMensagemErro(resConet)
                Return r
            End If
        End If

        If IsConnected = False Then
            r.ErroComunicacao = True
            r.MensagemErro = Me.RetornaMensagemErro(ResultadosComunicacao.NaoConectado)
            Return r
        End If

        ' The frame is the header built for the command and version, then '+' and the payload when
        ' one is given, then the closing part.
        Me.MontaInicioBuffer(buffer_byte, comando, "", VersaoComando)

        If buffer.Length <> 0 Then
            buffer_byte.Add(CByte(Asc("+")))
            ' Each payload character is written as the single byte Asc returns for it.
            For intx = 0 To buffer.Length - 1
                buffer_byte.Add(CByte(Asc(buffer.Chars(intx))))
            Next
        End If

        Me.MontaFimBuffer(buffer_byte)

        If SendData(buffer_byte.ToArray()) = False Then
            r.ErroComunicacao = True
            r.MensagemErro = Me.RetornaMensagemErro(ResultadosComunicacao.FalhaAoEnviarDados)
            If forcarConexao Then Me.Desconectar()
            Return r
        End If

        dResposta = ReadData()
        If dResposta.Erro Then
            r.ErroComunicacao = True
            r.MensagemErro = Me.RetornaMensagemErro(ResultadosComunicacao.FalhaAoReceberDados)
            If forcarConexao Then Me.Desconectar()
            Return r
        End If

        ' Framing and status of the raw reply are checked before the command echo, and a failure
        ' here returns without the echo check.
        Dim _resultado_ As ResultadosComunicacao = Me.ConfereRetornoComunicacao(dResposta.BufferComu)
        If _resultado_ <> ResultadosComunicacao.OK Then
            r.ErroComunicacao = True
            r.MensagemErro = Me.RetornaMensagemErro(_resultado_)
            If forcarConexao Then Me.Desconectar()
            Return r
        End If

        If r.ErroComunicacao = False Then
            ' The reply must echo the command starting at byte 3; for command "RQ", bytes 3 and 4
            ' must equal 'R' and 'Q'. Every mismatch sets the error flag and the loop does not
            ' stop early.
            For intx = 0 To comando.Length - 1
                If dResposta.BufferComu(3 + intx) <> Asc(comando.Chars(intx)) Then
                    r.ErroComunicacao = True
                    r.MensagemErro = Me.RetornaMensagemErro(ResultadosComunicacao.RespostaNaComunicacaoInvalida)
                End If
            Next
        End If

        If Not r.ErroComunicacao Then
            ' Only a valid reply is trimmed to its payload; after a mismatch dResposta keeps the
            ' raw bytes.
            dResposta.BufferComu = Me.LimpaBufferResposta(dResposta.BufferComu)
        End If

        If forcarConexao Then
            Me.Desconectar()
        End If

        Return r

    End Function

    ''' <summary>
    ''' Returns the bytes after the third '+', or an empty array when fewer than three are found.
    ''' The scan stops two bytes short of the end, so a '+' in the last two positions is not
    ''' counted. Example: length 12 with the third '+' at index 7 returns bytes 8 to 11, trailing
    ''' frame bytes included.
    ''' </summary>
    Private Function LimpaBufferResposta(ByVal bufferComu As Byte()) As Byte()
        Dim retorno(0) As Byte
        Dim contadorSeparador As Integer = 0
        Dim i As Integer
        For i = 0 To bufferComu.Length - 3
            If bufferComu(i) = CByte(Asc("+")) Then
                contadorSeparador += 1
                If contadorSeparador = 3 Then
                    Exit For
                End If
            End If
        Next

        If contadorSeparador <> 3 Then
            Array.Resize(retorno, 0)
        Else
            ' After Exit For, i still holds the third separator's index, and the increment skips
            ' that separator.
            i += 1
            Array.Resize(retorno, bufferComu.Length - i)
            Array.Copy(bufferComu, i, retorno, 0, bufferComu.Length - i)
        End If

        Return retorno
    End Function

    ''' <summary>
    ''' Tries up to nVezes pings with the given timeout and returns True at the first reply. It
    ''' returns False when every attempt fails, when nVezes is zero or less, or when the text is not
    ''' an IP literal, so host names are never pinged.
    ''' </summary>
    Private Function FazPing(ByVal IP As String, ByVal nVezes As Integer, ByVal pingTimeout As Integer) As Boolean
        Dim p As Boolean = False
        Dim dadoIP As New System.Net.IPAddress(0)

        If System.Net.IPAddress.TryParse(IP, dadoIP) Then
            For i As Integer = 1 To nVezes
                If My.Computer.Network.Ping(dadoIP.ToString, pingTimeout) = True Then
                    Return True
                End If
            Next
        End If

        Return p
    End Function

#End Region
End Class
