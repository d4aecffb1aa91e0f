''' <summary>
''' Keeps a TCP connection to a device at the given IP on port 2051, using a state machine that runs
''' on one background thread, ExecutaMaquina. AbrirComunicacao starts that thread only from Parado,
''' and it loops until FechaComunicacao sets Desconectar. Callers and the loop talk through the
''' shared field myESTADO_MAQUINA: the loop connects via TentaConexao, polls the stream for frames,
''' and writes any command that Envia_Comando has placed in _dados_enviar. Envia_Comando then waits
''' for _envio_confirmado, which the loop sets when an incoming frame starts with the first six
''' characters that were sent. DadosRecebidos, MudouEstadoComunicacao and HouveReconexao are raised
''' on new threads, while ComandoProcessado is raised on the caller's thread.
''' </summary>
Friend Class TecnibraIHMSocket
  ''' <summary>
  ''' Seconds; used both as the connect wait limit and, times 1000, as the stream read and write
  ''' timeout in milliseconds, so 10 gives 10000 ms.
  ''' </summary>
  Private myTIMEOUT As Double = 10
  Private myCLIENT As System.Net.Sockets.TcpClient
  Private mySTREAM As System.Net.Sockets.NetworkStream
  Private IsConnected As Boolean
  Private myESTADO_MAQUINA As IHMSockTipoEstadoMaquina
  ''' <summary>
  ''' Seconds slept at the end of each loop pass; 0.2 gives CInt(200) ms.
  ''' </summary>
  Private myPOOL_TIME As Double = 0.2
  Private _dados_enviar As String
  Private _envio_confirmado As Boolean
  Private thrEXEC_MAQUINA As System.Threading.Thread
  ''' <summary>
  ''' Holds the last confirmed reply to a command ending in ";13;" and stays Nothing until such a
  ''' reply arrives.
  ''' </summary>
  Private _buffer_registros_off As String
  ''' <summary>
  ''' First six characters of the last written command; empty means no reply is being matched.
  ''' </summary>
  Private _strComando_enviado As String = ""

  Private _porta_com As Integer = 2051
  Private _ip As String
  Private _equipamento As String
  Private _comando_executar As String = ""

  Public Event ComandoProcessado(ByVal Result As TecnibraTCAIHM.ResultadoComando, ByVal Dados_Acesso As String)
  Public Event Erro_Ocorrido(ByVal ex As Exception)
  Public Event DadosRecebidos(ByVal Dados As String)
  Public Event MudouEstadoComunicacao(ByVal Conectado As Boolean)
  Public Event HouveReconexao()

  Public ReadOnly Property IP() As String
    Get
      Return _ip
    End Get
  End Property

  Public ReadOnly Property Numero_porta() As Integer
    Get
      Return _porta_com
    End Get
  End Property

  Public ReadOnly Property Numero_Equipamento() As String
    Get
      Return _equipamento
    End Get
  End Property


  Public Sub New(ByVal Ip As String, ByVal Equipamento As String)
    _ip = Ip
    _equipamento = Equipamento
  End Sub

  Public Sub AbrirComunicacao()
    ' Parado is the enum's first member and so the field's initial value, which means a second
    ' call while the loop is running does nothing.
    If myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Parado Then
      myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Conectar
      thrEXEC_MAQUINA = New System.Threading.Thread(AddressOf ExecutaMaquina)
      thrEXEC_MAQUINA.Start()
    Else
      Exit Sub
    End If
  End Sub

  Public Sub FechaComunicacao()
    myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Desconectar
  End Sub

  Public Function Envia_Comando(ByVal Dados As String, Optional ByVal NaoAguardarRetorno As Boolean = False) As Boolean
    ' While still connecting, polls every 500 ms up to 24 times (12 s) and returns False if the
    ' state never leaves Conectar; from any other state except Pooling it returns False at once.
    If myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Conectar Then
      Dim tentativas As Integer = 1
      While tentativas <= 24
        System.Threading.Thread.Sleep(500)
        If myESTADO_MAQUINA <> IHMSockTipoEstadoMaquina.Conectar Then
          Exit While
        End If
        tentativas += 1
      End While
      If tentativas = 25 Then
        Return False
      End If
    ElseIf myESTADO_MAQUINA <> IHMSockTipoEstadoMaquina.Pooling Then
      Return False
    End If

    ' Strings of 5 to 44 characters are padded with '0' to 45; for example "01;05;" (6 chars)
    ' gains 39 zeros, while strings of 4 or fewer, or 45 or more, are left unchanged.
    If Dados.Length > 4 And Dados.Length < 45 Then
      Dados = Dados.PadRight(45, "0"c)
    End If

    ' The CR terminator is what the loop's frame reader stops on.
    If Not (Right(Dados, 1) = vbCr) Then
      Dados = Dados & vbCr
    End If

    Me._dados_enviar = Dados
    _envio_confirmado = False
    ' Hands the write to the loop thread, which sends _dados_enviar on its next pass.
    myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.EnviarComando

    If NaoAguardarRetorno Then
      _strComando_enviado = ""
      _envio_confirmado = True
    Else
      ' Waits up to 10 × 500 ms = 5 s for a matching reply; on timeout it returns False without
      ' raising ComandoProcessado.
      Dim tentativas As Integer = 1
      While tentativas <= 10
        System.Threading.Thread.Sleep(500)
        If _envio_confirmado Then
          Exit While
        End If
        tentativas += 1
      End While
      If tentativas = 11 Then
        Return False
      End If
    End If

    RaiseEvent ComandoProcessado(TecnibraTCAIHM.ResultadoComando.Ok, "")

    Return True
  End Function

  Public Function RetornaBufferRegistros() As String
    Return _buffer_registros_off
  End Function

  Private Sub ExecutaMaquina()
    Dim myReadByte As Integer
    Dim myWrittenByte As Byte()
    Dim myTestes As Integer
    Dim mySegundos As Integer
    Dim ultimo_comando = ""
    Dim myBuffer As New System.Text.StringBuilder

    Dim while_contador As Integer
    Dim tentativa As Integer
    While True
      ' Counts distinct seconds spent in Pooling by watching Now.Second change; other states reset
      ' the count, and so does incoming data below, so a ping happens only after 10 such seconds
      ' without data.
      If myESTADO_MAQUINA <> IHMSockTipoEstadoMaquina.Pooling Then
        myTestes = 0
      Else
        If Now.Second <> mySegundos Then
          myTestes += 1
          mySegundos = Now.Second
        End If

        If myTestes >= 10 Then
          Dim ConectoNetwork As Boolean = My.Computer.Network.Ping(_ip)

          ' A failed ping sends the machine back to Conectar unless a close was requested.
          If Not ConectoNetwork AndAlso Me.myESTADO_MAQUINA <> IHMSockTipoEstadoMaquina.Desconectar Then
            Me.myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Conectar
            GeraEventoMudouEstadoComunicacao(False)
          End If

          myTestes = 0
        End If
      End If

      Select Case Me.myESTADO_MAQUINA
        Case IHMSockTipoEstadoMaquina.Conectar
          If TentaConexao() Then
            ' Re-checks the state because FechaComunicacao may have changed it while connecting.
            If myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Conectar Then
              myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Pooling
              GeraEventoMudouEstadoComunicacao(True)
            End If
          End If
        ' The only exit from the loop; the thread ends in Parado, so AbrirComunicacao can start it
        ' again.
        Case IHMSockTipoEstadoMaquina.Desconectar
          FazDesconexao()
          myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Parado
          GeraEventoMudouEstadoComunicacao(False)
          Exit While
        Case IHMSockTipoEstadoMaquina.Pooling
          If Me.mySTREAM.DataAvailable Then
            myTestes = 0
            myBuffer.Length = 0
            While True
              Try
                myReadByte = Me.mySTREAM.ReadByte()
              Catch ex As Exception
                myReadByte = -1
              End Try

              ' Byte 36 is echoed back, not stored, and reported as HouveReconexao.
              If myReadByte = 36 Then
                Me.mySTREAM.WriteByte(36)

                ' Provável reconexão IHM
                Dim thr_reconexao As New Threading.Thread(AddressOf CriaEventoReconexao)
                thr_reconexao.Start()
              ElseIf (myReadByte <> -1) Then
                myBuffer.Append(Chr(myReadByte))

                ' The CR byte is kept in the buffer and ends the frame.
                If myReadByte = 13 Then
                  Exit While
                End If
              End If

              ' Waits up to 3 × 30 ms for more bytes; if none come, the For ends with tentativa =
              ' 4 and the frame closes without a CR.
              For tentativa = 1 To 3
                If Me.mySTREAM.DataAvailable Then
                  Exit For
                Else
                  System.Threading.Thread.Sleep(30)
                End If
              Next

              If tentativa = 4 Then
                Exit While
              End If
            End While

            If (myBuffer.Length <> 0) Then
              If Not String.IsNullOrEmpty(Me._strComando_enviado) Then
                ' A frame beginning with the sent six-character prefix confirms the command, and
                ' the buffer is cleared so the reply is not also passed on as DadosRecebidos.
                If myBuffer.ToString.StartsWith(Me._strComando_enviado) Then
                  Me._envio_confirmado = True
                  If Me._strComando_enviado.EndsWith(";13;") Then
                    ' comando de obter o buffer de registros
                    _buffer_registros_off = myBuffer.ToString
                  End If
                  Me._strComando_enviado = ""
                  myBuffer.Length = 0
                End If
              End If

              ' A frame identical to the previous one is dropped; ultimo_comando persists across
              ' passes.
              If myBuffer.ToString.Equals(ultimo_comando) Then
                myBuffer.Length = 0
              Else
                ultimo_comando = myBuffer.ToString
              End If

              ' A frame with ";15;" at positions 2 to 5 is acknowledged with its first six
              ' characters plus CR, unless the pending command has ";16;" there. Reading then
              ' continues until 415 characters or five consecutive failed reads 300 ms apart. Each
              ' failed read may itself block up to ReadTimeout.
              If myBuffer.Length > 6 AndAlso myBuffer.ToString.Substring(2, 4) = ";15;" Then

                If _strComando_enviado.Length <> 6 OrElse _strComando_enviado.ToString().Substring(2, 4) <> ";16;" Then
                  myWrittenByte = System.Text.Encoding.ASCII.GetBytes(myBuffer.ToString().Substring(0, 6) & vbCr)
                  Me.mySTREAM.Write(myWrittenByte, 0, myWrittenByte.Length)
                  System.Threading.Thread.Sleep(500)
                End If

                while_contador = 0

                While myBuffer.Length < 415
                  myReadByte = -1
                  Try
                    myReadByte = Me.mySTREAM.ReadByte()
                  Catch ex As Exception
                  End Try

                  If myReadByte <> -1 Then
                    myBuffer.Append(Chr(myReadByte))
                    while_contador = 0
                  Else
                    while_contador += 1
                    If while_contador = 5 Then
                      Exit While
                    End If
                    System.Threading.Thread.Sleep(300)
                  End If
                End While

              End If

              If myBuffer.Length <> 0 Then
                ' The buffer's current text is passed as a string, so the handler's data is not
                ' changed when the loop reuses myBuffer.
                Dim thr_eventodados As New Threading.Thread(AddressOf CriaEventoDadosRecebidos)
                thr_eventodados.Start(myBuffer.ToString())
              End If
            End If
          End If
        Case IHMSockTipoEstadoMaquina.EnviarComando
          Try
            myWrittenByte = System.Text.Encoding.ASCII.GetBytes(Me._dados_enviar)
            Me.mySTREAM.Write(myWrittenByte, 0, myWrittenByte.Length)
            If _dados_enviar.Length > 6 Then
              ' This prefix is what incoming frames are matched against for confirmation.
              Me._strComando_enviado = Me._dados_enviar.Substring(0, 6)
            End If
            Me._dados_enviar = ""
            ' Moves to Pooling only if nothing else changed the state during the write; a write
            ' failure drops back to Conectar and reports disconnection.
            If Me.myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.EnviarComando Then
              Me.myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Pooling
            End If
          Catch ex As Exception
            If Me.myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.EnviarComando Then
              Me.myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Conectar
              GeraEventoMudouEstadoComunicacao(False)
            End If
          End Try
      End Select

      System.Threading.Thread.Sleep(CInt(1000 * myPOOL_TIME))
    End While
  End Sub

  Private Sub CriaEventoReconexao()
    RaiseEvent HouveReconexao()
  End Sub

  Private Sub CriaEventoDadosRecebidos(ByVal sBuffer As Object)
    RaiseEvent DadosRecebidos(sBuffer.ToString)
  End Sub

  ''' <summary>
  ''' Checks both fields for Nothing before closing and then clears them, so calling it when already
  ''' disconnected does nothing.
  ''' </summary>
  Private Sub FazDesconexao()
    If Not (mySTREAM Is Nothing) Then
      mySTREAM.Close()
      mySTREAM.Dispose()
    End If

    If Not (myCLIENT Is Nothing) Then
      myCLIENT.Close()
    End If

    mySTREAM = Nothing
    myCLIENT = Nothing
  End Sub

  ''' <summary>
  ''' Drops any old client, starts an asynchronous connect, and polls IsConnected every 50 ms for up
  ''' to myTIMEOUT seconds. On success it opens the stream with both timeouts set. On timeout it
  ''' returns False with the state still Conectar, so the next loop pass retries.
  ''' </summary>
  Private Function TentaConexao() As Boolean
    Dim FLConectou As Boolean = False
    If Not (myCLIENT Is Nothing) Then
      FazDesconexao()
    End If

    myCLIENT = New System.Net.Sockets.TcpClient()

    IsConnected = False

    Try
      myCLIENT.BeginConnect(Me._ip, Me._porta_com, New AsyncCallback(AddressOf SocketAccepted), Nothing)

      Dim myStartTime As DateTime = Now
      While Not IsConnected
        System.Threading.Thread.Sleep(50)
        If Now.Subtract(myStartTime).TotalSeconds >= myTIMEOUT Then
          Exit While
        End If
      End While

      If IsConnected Then
        FLConectou = True

        Me.mySTREAM = Me.myCLIENT.GetStream()
        Me.mySTREAM.ReadTimeout = CInt(myTIMEOUT * 1000)
        Me.mySTREAM.WriteTimeout = CInt(myTIMEOUT * 1000)
      End If
    Catch ex As Exception
      FLConectou = False
      Me.myESTADO_MAQUINA = IHMSockTipoEstadoMaquina.Conectar
    End Try

    Return FLConectou
  End Function

  ''' <summary>
  ''' Sets IsConnected only when EndConnect succeeds; a refused connect leaves it False and
  ''' TentaConexao waits out its timeout.
  ''' </summary>
  Private Sub SocketAccepted(ByVal ar As System.IAsyncResult)
    If myCLIENT Is Nothing Then
      Exit Sub
    End If

    If ar.IsCompleted Then
      Try
        myCLIENT.EndConnect(ar)
        IsConnected = True
      Catch ex As Exception
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Each notification gets its own thread, so a slow handler never delays the loop.
  ''' </summary>
  Private Sub GeraEventoMudouEstadoComunicacao(ByVal Conectado As Boolean)
    Dim thr_eventoMudouEstadoComunicacao As New Threading.Thread(AddressOf ThreadMudouEstadoComunicacao)
    thr_eventoMudouEstadoComunicacao.Start(Conectado)
  End Sub

  Private Sub ThreadMudouEstadoComunicacao(ByVal Conectado As Object)
    RaiseEvent MudouEstadoComunicacao(CBool(Conectado))
  End Sub

  Private Enum IHMSockTipoEstadoMaquina
    Parado
    Conectar
    EnviarComando
    Pooling
    Desconectar
  End Enum

End Class
