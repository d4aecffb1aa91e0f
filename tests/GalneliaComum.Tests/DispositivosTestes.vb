Imports System.Net
Imports System.Net.Sockets
Imports Galnelia.Comum
Imports Xunit

''' <summary>Device drivers against a device simulated on this machine.</summary>
Public Class DispositivosTestes

    ''' <summary>
    ''' A Tecnibra IHM sends a record (command 15) and closes its side of the link before the rest
    ''' of the record arrives: the driver stops waiting for it, and Desconectar still closes the link.
    ''' </summary>
    <Fact>
    Public Sub TecnibraIHMFechaLigacaoDepoisDeRegistroInterrompido()
        Dim Sessao As New Sessao
        Sessao.CaminhoApp = IO.Path.GetTempPath()

        ' The driver always uses port 2051 of the equipment's IP.
        Dim Servidor As New TcpListener(IPAddress.Loopback, 2051)
        Servidor.Start()
        Try
            Dim Equip As New Equipamentos.stuEQUIPAMENTO
            Equip.ID = 1
            Equip.Codigo = "01"
            Equip.IP = "127.0.0.1"
            Equip.TipoComunicacao = Galnelia.Comum.TipoComunicacao.TcpIP

            Dim Ihm As New TecnibraTCAIHM(Sessao)
            Ihm.InformaEquipamento(Equip)
            Ihm.Conectar()

            Dim Espera As Integer = 0
            While Not Servidor.Pending() AndAlso Espera < 200
                Threading.Thread.Sleep(50)
                Espera += 1
            End While
            Assert.True(Servidor.Pending())

            Using Cliente As Socket = Servidor.AcceptSocket()
                Cliente.ReceiveTimeout = 10000
                Cliente.Send(Text.Encoding.ASCII.GetBytes("01;15;X" & vbCr))
                Cliente.Shutdown(SocketShutdown.Send)

                ' The driver answers the record's header, then reads the rest of the record.
                Dim Eco(6) As Byte
                Dim Lidos As Integer = 0
                While Lidos < Eco.Length
                    Dim n As Integer = Cliente.Receive(Eco, Lidos, Eco.Length - Lidos, SocketFlags.None)
                    If n = 0 Then Exit While
                    Lidos += n
                End While
                Assert.Equal("01;15;" & vbCr, Text.Encoding.ASCII.GetString(Eco, 0, Lidos))

                Ihm.Desconectar()

                ' The link is closed: Receive returns 0 (a timeout would throw).
                Dim Resto(0) As Byte
                Assert.Equal(0, Cliente.Receive(Resto))
            End Using
        Finally
            Servidor.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' A Primme device on 127.0.0.1 that answers each framed command with Status, "00" unless given (a card
    ''' query with one person), and keeps each command's text, until the driver closes the link.
    ''' </summary>
    Private Shared Function PrimmeSimulado(ByVal Servidor As TcpListener, ByVal Comandos As List(Of String), Optional ByVal Status As String = "00") As Threading.Thread
        Dim t As New Threading.Thread(
            Sub()
                Using Cliente As Socket = Servidor.AcceptSocket(), s As New NetworkStream(Cliente)
                    Cliente.ReceiveTimeout = 30000
                    Dim Cab(2) As Byte
                    While s.Read(Cab, 0, 3) = 3
                        Dim Corpo(Cab(1) + Cab(2) * 256 + 1) As Byte
                        modPUBLICO.LeBytes(s, Corpo, Corpo.Length)
                        Dim Partes As String() = Text.Encoding.GetEncoding(1252).GetString(Corpo, 0, Corpo.Length - 2).Split("+"c)
                        Comandos.Add(String.Join("+", Partes, 1, Partes.Length - 1))
                        Dim Resposta As String = "66+" & Partes(1) & "+" & Status & If(Partes(1) = "RCAR", "+1+X[1", "")
                        Dim Quadro As New List(Of Byte)({2, CByte(Resposta.Length), 0})
                        Quadro.AddRange(Text.Encoding.ASCII.GetBytes(Resposta))
                        Quadro.AddRange({0, 3})
                        s.Write(Quadro.ToArray(), 0, Quadro.Count)
                    End While
                End Using
            End Sub)
        t.Start()
        Return t
    End Function

    Private Shared Function EquipamentoPrimme(ByVal Primme As HenryPrimmeAcesso, ByVal Servidor As TcpListener) As Equipamentos.stuEQUIPAMENTO
        Dim Config As HenryPrimmeAcesso.sDadosConfigs = Primme.RetornaConfig("")
        Config.PortaTCP = CType(Servidor.LocalEndpoint, IPEndPoint).Port
        Config.DesativarICMP = True
        Return New Equipamentos.stuEQUIPAMENTO With {.ID = 1, .Codigo = "01", .IP = "127.0.0.1", .Config = Primme.RetornaStringConfig(Config)}
    End Function

    ''' <summary>
    ''' On a PC whose date separator is a dot, the clock is still sent to the Primme as "dd/MM/yy HH:mm:ss".
    ''' </summary>
    <Fact>
    Public Sub PrimmeRecebeDataHoraComBarrasEmQualquerCultura()
        Dim Sessao As New Sessao With {.CaminhoApp = IO.Path.GetTempPath()}
        Dim Servidor As New TcpListener(IPAddress.Loopback, 0)
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Servidor.Start()
        Try
            Dim Primme As New HenryPrimmeAcesso(Sessao)
            Dim Equip As Equipamentos.stuEQUIPAMENTO = EquipamentoPrimme(Primme, Servidor)
            Dim Comandos As New List(Of String)
            Dim Dispositivo As Threading.Thread = PrimmeSimulado(Servidor, Comandos)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Assert.False(Primme.EnviaDataHora(Equip).ErroComunicacao)
            Assert.True(Dispositivo.Join(10000))
            Assert.Matches("^EH\+00\+\d\d/\d\d/\d\d \d\d:\d\d:\d\d\]00/01/01\]00/01/01$", Comandos.Single())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
            Servidor.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Sending fingerprints to a Primme on a PC set to Japanese: the first person's template (a "§" byte)
    ''' makes the send throw, the second person's goes through; the failure is still returned.
    ''' </summary>
    <Fact>
    Public Sub PrimmeEnviaDigitaisMantemErroDeUmaPessoa()
        Dim Conexao As String = BancoTeste.CriaBanco("primme_digitais")
        Dim Sessao As New Sessao With {.CaminhoApp = IO.Path.GetTempPath(), .TipoBancoDeDados = TiposBancoDeDados.FirebirdServer, .ConexaoBancoDeDados = Conexao}
        Dim Servidor As New TcpListener(IPAddress.Loopback, 0)
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Servidor.Start()
        Try
            BancoTeste.Insere(Conexao, "insert into pessoas_digitais (matricula_digital, dedo, tipo_biometria, template) values ('1', 0, 6, x'A741') returning id")
            BancoTeste.Insere(Conexao, "insert into pessoas_digitais (matricula_digital, dedo, tipo_biometria, template) values ('2', 0, 6, x'4142') returning id")
            Dim Lista As New DataTableListaDigitais
            Lista.Rows.Add("1")
            Lista.Rows.Add("2")
            Dim Primme As New HenryPrimmeAcesso(Sessao)
            Dim Equip As Equipamentos.stuEQUIPAMENTO = EquipamentoPrimme(Primme, Servidor)
            Dim Comandos As New List(Of String)
            Dim Dispositivo As Threading.Thread = PrimmeSimulado(Servidor, Comandos)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
            Dim Resposta As stuRESPOSTA_OFFLINE = Primme.EnviaDigitais(Equip, Lista)
            Assert.True(Dispositivo.Join(10000))
            Assert.Equal("ED+00+D]2}1}0{AB", Comandos.Last())
            Assert.True(Resposta.ErroComunicacao)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
            Servidor.Stop()
            BancoTeste.ApagaBanco(Conexao)
        End Try
    End Sub

    ''' <summary>
    ''' Configuração do Primme > Status on a terminal that answers with an error code: the connection the read opened is closed.
    ''' </summary>
    <Fact>
    Public Sub PrimmeComErroFechaAConexao()
        Dim Servidor As New TcpListener(IPAddress.Loopback, 0)
        Servidor.Start()
        Try
            Dim Primme As New HenryPrimmeAcesso(New Sessao With {.CaminhoApp = IO.Path.GetTempPath()})
            Dim Equip As Equipamentos.stuEQUIPAMENTO = EquipamentoPrimme(Primme, Servidor)
            Dim Dispositivo As Threading.Thread = PrimmeSimulado(Servidor, New List(Of String), "005")
            Assert.True(Primme.RecebeStatus(Equip, HenryPrimmeAcesso.TiposStatus.QtdeDigitais, "").ErroComunicacao)
            Assert.True(Dispositivo.Join(10000))
        Finally
            Servidor.Stop()
        End Try
    End Sub

End Class
