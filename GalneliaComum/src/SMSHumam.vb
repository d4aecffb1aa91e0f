' Sends SMS messages through an HTTP gateway and lists the messages it has received, using the
' account and password stored in the session configuration. EnviaSMS fills in the sender, the
' schedule and an ID, then builds a form body with every value escaped by CodificaValor. It posts
' the body through GetPage and turns the first three characters of the reply into a readable
' status. RecebeListaSMS posts a listing request with the same credentials and returns the raw
' reply. GetPage is the shared transport, and it returns Nothing whenever the exchange throws.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class SMSHumam

#Region "Declarações"
    Public Structure stuSMSHUMAM
        Public Mensagem As String
        Public Remetente As String
        Public NCelular As String
        Public DataAgenda As String
        Public ID As String
    End Structure

#End Region

#Region "Métodos"
    ''' <summary>
    ''' The structure arrives ByVal, so the Remetente, DataAgenda and ID set here change only the
    ''' local copy and never reach the caller.
    ''' </summary>
    Shared Function EnviaSMS(ByRef SessaoAtual As Sessao, ByVal sms As stuSMSHUMAM) As String
        Dim resposta As String = ""
        Dim resultado As String = ""
        Dim code As String = ""

        'Define os dados do Humam
        sms.Remetente = "GalneliaAcesso.Net"
        ' The schedule is the current moment as day/month/year with 24-hour time, so the message
        ' is scheduled for immediate delivery.
        sms.DataAgenda = DateTime.Now().ToString("dd/MM/yyyy HH:mm:ss")
        ' The ID holds only minutes and seconds, so 14:07:09 gives "0709", and the same ID comes
        ' back every hour.
        sms.ID = DateTime.Now().ToString("mmss")
        Dim account As String = SessaoAtual.LerConfig("HumamSMSConta")
        Dim password As String = SessaoAtual.LerConfig("HumamSMSSenha")

        ' Each value is escaped first, so an "&" or "=" inside the message or the password cannot
        ' split the form into extra fields.
        resposta = GetPage("http://system.human.com.br/GatewayIntegration/msgSms.do", "dispatch=send" _
                                                & "&account=" & CodificaValor(account) _
                                                & "&code=" & CodificaValor(password) _
                                                & "&msg=" & CodificaValor(sms.Mensagem) _
                                                & "&from=" & CodificaValor(sms.Remetente) _
                                                & "&to=" & CodificaValor(sms.NCelular) _
                                                & "&id=" & CodificaValor(sms.ID) _
                                                & "&schedule=" & CodificaValor(sms.DataAgenda))

        ' If GetPage failed (Nothing) or the reply is shorter than three characters, the code is
        ' empty and falls through to Case Else.
        code = If(resposta IsNot Nothing AndAlso resposta.Length >= 3, resposta.Substring(0, 3), "")

        'Resultado
        Select Case code
            Case "000"
                resultado = "Mensagem Salva com Sucesso"
            Case "990"
                resultado = "Erro de Autenticação"
            Case Else
                ' If resposta is Nothing, the concatenation adds an empty string, so the caller
                ' sees only the prefix.
                resultado = "Mensagem não foi Salva: " & resposta
        End Select

        Return resultado
    End Function

    ''' <summary>
    ''' Returns the gateway's raw listing unparsed, or Nothing if the request threw.
    ''' </summary>
    Shared Function RecebeListaSMS(ByRef SessaoAtual As Sessao) As String
        'Define os dados para envio
        Dim account As String = SessaoAtual.LerConfig("HumamSMSConta")
        Dim password As String = SessaoAtual.LerConfig("HumamSMSSenha")

        Return GetPage("http://system.human.com.br/GatewayIntegration/msgSms.do", "dispatch=listReceived&account=" & CodificaValor(account) & "&code=" & CodificaValor(password))
    End Function

    Private Shared Function CodificaValor(ByVal valor As String) As String
        ' Nothing becomes an empty string, and reserved characters are percent-encoded, so "a&b"
        ' becomes "a%26b".
        Return Uri.EscapeDataString(If(valor, String.Empty))
    End Function

    ''' <summary>
    ''' Posts query as a form-encoded body to url and returns the reply text. On any exception it
    ''' shows a message box and returns Nothing.
    ''' </summary>
    Private Shared Function GetPage(ByVal url As String, ByVal query As String) As String
        Dim responseStream As Stream = Nothing
        Dim response As WebResponse = Nothing
        Dim reader As StreamReader = Nothing
        Dim result As String

        Try
            'Cria a requisição passando para o parâmetro a string U
            Dim request As WebRequest = WebRequest.Create(url)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"

            Dim sb As New StringBuilder()
            Dim separators As Char() = New Char() {"?"c, "="c, "&"c}
            Dim data As Byte() = Nothing
            ' In Visual Basic, comparing a string with Nothing through <> treats Nothing as "", so
            ' an empty query also takes the zero-length branch.
            If query <> Nothing Then
                Dim position As Integer = 0
                Dim position_sep As Integer = 0
                ' Cuts the query at each ?, = or & and appends every piece followed by its
                ' separator, so "a=1&b" is rebuilt as "a", "=", "1", "&", "b": the output text
                ' equals the input.
                Do While position < query.Length
                    position_sep = query.IndexOfAny(separators, position)
                    If position_sep = -1 Then
                        sb.Append(query.Substring(position, query.Length - position))
                        Exit Do
                    Else
                        sb.Append(query.Substring(position, position_sep - position))
                        sb.Append(query.Substring(position_sep, 1))
                        position = position_sep + 1
                    End If
                Loop
                data = Encoding.UTF8.GetBytes(sb.ToString())
                ' The length is the UTF-8 byte count, not the character count, because accented
                ' characters take more than one byte.
                request.ContentLength = data.Length

                ' // envia a requisição
                responseStream = request.GetRequestStream()
                responseStream.Write(data, 0, data.Length)
                ' The request stream must be closed before GetResponse, or the request body is not
                ' complete.
                responseStream.Close()
            Else
                request.ContentLength = 0
            End If

            'Recebe a resposta
            response = request.GetResponse()
            Dim receiveStream As Stream = response.GetResponseStream()
            ' The reply is decoded with the machine's default encoding, while the body was sent as
            ' UTF-8.
            Dim enc = System.Text.Encoding.Default
            reader = New StreamReader(receiveStream, enc)
            ' A Visual Basic array bound is the highest index, so this buffer holds 257
            ' characters.
            Dim read As Char() = New [Char](256) {}
            Dim count As Integer = reader.Read(read, 0, read.Length)

            'Lê dados do formulário 
            result = ""
            ' Read returns 0 only at the end of the stream, so the loop appends chunks until the
            ' whole reply is read.
            Do While count > 0
                'Dados lidos no buffer stream e escritos na string
                Dim str As New [String](read, 0, count)
                result += str
                count = reader.Read(read, 0, read.Length)

            Loop

            Return result
        Catch ex As Exception
            ' The exception is not rethrown. After Finally runs, control falls to Return Nothing.
            MsgBox("Erro: " & ex.Message)
        Finally
            'fecha os streams
            If Not Information.IsNothing(responseStream) Then
                responseStream.Close()
            End If
            If Not Information.IsNothing(response) Then
                response.Close()
            End If
            If Not Information.IsNothing(reader) Then
                reader.Close()
            End If
        End Try

        ' Reached only after an exception, because the successful path returns inside Try.
        Return Nothing
    End Function

#End Region
End Class
