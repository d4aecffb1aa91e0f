Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' Serial link to the terminal. Commands are padded to a fixed frame, and replies are assembled
''' byte by byte in Porta_DataReceived.
''' </summary>
Friend Class TecnibraIHMSerial

    ''' <summary>
    ''' An early date lets the first '$' reply pass the 3-second check.
    ''' </summary>
    Private ultima_vez_conectou As Date = "01/01/01"

    Private WithEvents Porta As New SerialPort()
    Dim minhaSessao As Sessao
    Dim sBuffer As String = ""
    Private _dado_enviado As String = ""

    ''' <summary>
    ''' Evento disparado quando acontece erro com a porta usb. Esse evento pode ocorrer quando é aberta a porta
    ''' ou quando é desconectado a porta usb.
    ''' </summary>
    ''' <param name="ex">Erro ocorrido.</param>
    ''' <remarks></remarks>
    Public Event ErroOcorrido(ByVal ex As Exception)

    ''' <summary>
    ''' Evento disparado quando são processado algum comando enviado para TCA/IHM.
    ''' </summary>
    ''' <param name="Result">Resultado do processamento do comando.</param>
    ''' <param name="Dados_Acesso">Dados gerados de um acesso. Preencher com valor "" caso não tenha nenhum resultado de acesso.</param>
    ''' <remarks></remarks>
    Public Event ComandoProcessado(ByVal Result As TecnibraTCAIHM.ResultadoComando, ByVal Dados_Acesso As String)

    ''' <summary>
    ''' Evento disparado quando o TCA/IHM envia alguma mensagem pela porta usb.
    ''' </summary>
    ''' <param name="s">Mensagem recebida.</param>
    ''' <remarks></remarks>
    Public Event DadosRecebidos(ByVal s As String)

    ''' <summary>
    ''' Evento disparado quando o TCA/IHM envia dados de batidas off salvas com $.
    ''' </summary>
    ''' <param name="Dados">Dados das batidas.</param>
    ''' <remarks></remarks>
    Public Event RecebeRegistrosOff(ByVal Dados As String)

    ''' <summary>
    ''' Define a sessão.
    ''' </summary>
    ''' <value>Sessão.</value>
    ''' <remarks></remarks>
    Public WriteOnly Property Sessao() As Sessao
        Set(ByVal value As Sessao)
            minhaSessao = value
        End Set
    End Property

    Private _numero_Porta As Integer = 1
    ''' <summary>
    ''' Número da porta de comunicação (COM). 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NumeroPorta() As Integer
        Get
            Return _numero_Porta
        End Get
        Set(ByVal value As Integer)
            ' A change made while the port is open is ignored. The number is only read in
            ' AbrePorta.
            If Porta.IsOpen = False Then  'não pode mudar com a porta aberta
                _numero_Porta = value
            End If
        End Set
    End Property

    Private _equipamento As String
    ''' <summary>
    ''' Número do equipamento.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NumeroEquipamento() As String
        Get
            Return _equipamento
        End Get
        Set(ByVal value As String)
            _equipamento = value
        End Set
    End Property

    ''' <summary>
    ''' Indica se a porta serial esta aberta.
    ''' </summary>
    ''' <value>Sim se a porta serial estiver aberta.</value>
    ''' <remarks></remarks>
    Public ReadOnly Property PortaAberta() As Boolean
        Get
            Return Porta.IsOpen
        End Get
    End Property

    ''' <summary>
    ''' Abre a porta serial.
    ''' </summary>
    ''' <returns>Retorna se a porta foi aberta ou não.</returns>
    ''' <remarks></remarks>
    Public Function AbrePorta() As Boolean
        Try
            If Porta.IsOpen Then
                Return True
            End If

            ' Assigning a new port to the WithEvents field moves the DataReceived handler to it.
            ' Settings are 9600 baud and no parity; other settings are SerialPort defaults.
            Me.Porta = New SerialPort("COM" & _numero_Porta.ToString(), 9600, Parity.None)
            Porta.Open()
        Catch ex As Exception
            RaiseEvent ErroOcorrido(ex)
        End Try

        Return Porta.IsOpen
    End Function

    ''' <summary>
    ''' Fecha a porta serial.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Close()
        Porta.Close()
    End Sub


    ''' <summary>
    ''' Envia um comando para a porta serial. Casos para quando não tem retorno, não é avisado pelo evento
    ''' o processamento do comando, nesse caso é sempre enviado os dados de "Result Ok". 
    ''' </summary>
    ''' <param name="Dados">Dados a serem enviados.</param>
    ''' <remarks></remarks>
    Public Sub Envia_Comando(ByVal Dados As String)
        Try
            _dado_enviado = Dados

            'a mensagem deve ter 45bytes, temos que completar com 0 de preenchimento, deve terminar com enter
            If Dados.Length > 4 And Dados.Length < 45 Then
                ' Example: "12345" (5 characters) becomes 45 characters padded with '0' plus CR,
                ' 46 in all. Text of 4 or fewer characters, or 45 or more, is sent unchanged
                ' without CR.
                Dados = (Dados.PadRight(45, "0"c) & vbCr)
            End If

            Porta.Write(Dados)

            ' Ok is raised as soon as Write returns, without waiting for any reply from the
            ' terminal.
            RaiseEvent ComandoProcessado(TecnibraTCAIHM.ResultadoComando.Ok, "")

        Catch ex As Exception
            RaiseEvent ErroOcorrido(ex)
        End Try
    End Sub

    'tratamento dos dados recebidos pelo leitor
    Private Sub Porta_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles Porta.DataReceived
        ' Runs on the SerialPort worker thread, so every event raised from here arrives off the UI
        ' thread.
        Dim bByte As Integer = Nothing
        Dim comando_enviado As Boolean = False

        While True
            'botao quando o comando é batida off
            bByte = Porta.ReadByte()
            sBuffer += Convert.ToChar(bByte)

            ' CR (13) or 170 ends a reply. After a command whose characters 4-5 are "13", once
            ' ";13;" is seen a CR does not end the reply. Reading continues until 170, and the
            ' buffer is then raised as off records.
            If (bByte = 13 Or bByte = 170) Then 'botao ou carriage return
                comando_enviado = True
                If _dado_enviado.Length > 4 AndAlso _dado_enviado.ToString().Substring(3, 2) = "13" And sBuffer.Contains(";13;") Then 'enviado batidas off
                    If (bByte = 170) Then 'carriage return
                        RaiseEvent RecebeRegistrosOff(sBuffer)
                        Exit While
                    End If
                Else
                    Exit While
                End If
            ElseIf (bByte = 36 And Porta.BytesToRead = 0) Then '$
                comando_enviado = False
                Exit While
            End If

            'espera para receber dados
            Dim cont_estouro As Byte = 0
            Do While Porta.BytesToRead <= 0
                ' After a terminator, waiting is skipped and ReadByte blocks until the next byte
                ' arrives.
                If (comando_enviado = True) Then
                    Exit Do
                End If

                'espere 30ms
                Thread.Sleep(30)
                If (cont_estouro = 10) Then 'tempo máximo de resposta = 10X 30 ms = 300ms
                    Return
                End If

                cont_estouro += 1
            Loop

        End While

        Dim conecta As Integer
        If (sBuffer.Contains("$")) Then
            'verificar se leu dados no BUFFER de eventos
            If Now.Subtract(ultima_vez_conectou).TotalSeconds > 3 Then
                conecta = 1
            Else
                'ultima conexão foi a menos de 3 segundos,não deixa passar batidas off
                conecta = 0
            End If
        Else
            conecta = 0
        End If

        If conecta = 1 Then
            ultima_vez_conectou = Now()
            RaiseEvent DadosRecebidos(sBuffer)
        Else 'informar que foi desconectado!
            If Not (sBuffer.Contains("$")) Then
                ' Replies without '$' are always forwarded.
                RaiseEvent DadosRecebidos(sBuffer) 'envia q está dessconectado!!
            End If
        End If

        ' Cleared only after a complete reply has been handled.
        sBuffer = ""

    End Sub


End Class
