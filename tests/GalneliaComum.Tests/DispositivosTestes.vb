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

End Class
