' Sends one email over SMTP, reading the sender, server, credentials, SSL flag and port from the
' session's configuration by key. Attachments arrive as an object array that may mix file paths
' and memory streams. The message and the client are disposed after the send, whether or not it
' succeeds.
Imports System.Net.Mail
Imports System.IO

Public Class Emails

    Dim minhaSESSAO As Sessao

    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Sub Enviar(Endereco As String, Assunto As String, Texto As String, ArquivosAnexos As Object())
        Dim EnderecoOrigem As String, ServidorSMTP As String, UsuarioSMTP As String, SenhaSMTP As String
        Dim PortaSMTP As String, Correio As MailMessage

        EnderecoOrigem = minhaSESSAO.LerConfig("Email_Endereco_Origem")
        ServidorSMTP = minhaSESSAO.LerConfig("Email_Servidor_SMTP")
        UsuarioSMTP = minhaSESSAO.LerConfig("Email_Credencial_Usuario")
        SenhaSMTP = minhaSESSAO.LerConfig("Email_Credencial_Senha")

        Correio = New MailMessage(EnderecoOrigem, Endereco)
        Dim SMTP As New SmtpClient(ServidorSMTP)

        If ArquivosAnexos IsNot Nothing Then
            For I As Integer = 0 To ArquivosAnexos.Length - 1
                If TypeOf ArquivosAnexos(I) Is String Then
                    Dim Arquivo As String = ArquivosAnexos(I)
                    ' Paths to files that do not exist are skipped without any error.
                    If System.IO.File.Exists(Arquivo) Then
                        Correio.Attachments().Add(New Attachment(Arquivo))
                    End If
                Else
                    ' Any element that is not a string is converted to MemoryStream, so other
                    ' types throw here; the attachment is given an empty name.
                    Dim Arquivo As MemoryStream = ArquivosAnexos(I)
                    Correio.Attachments.Add(New Attachment(Arquivo, String.Empty))
                End If
            Next
            If ArquivosAnexos.Length > 0 AndAlso TypeOf ArquivosAnexos(0) Is String Then
                Dim LISTA As String() = TryCast(ArquivosAnexos, String())
            End If
        End If

        Correio.Subject = Assunto
        Correio.Body = Texto

        ' The comparison is case-sensitive, so only the exact text "True" turns SSL on.
        SMTP.EnableSsl = minhaSESSAO.LerConfig("Email_Usar_SSL").Equals("True")

        PortaSMTP = minhaSESSAO.LerConfig("Email_Porta_SMTP")
        Dim PORTA As Integer = 0
        ' An empty or non-numeric value, such as "abc", leaves the client's default port, while
        ' "587" sets port 587.
        If PortaSMTP <> "" Then
            If Integer.TryParse(PortaSMTP, PORTA) Then
                SMTP.Port = PORTA
            End If
        End If

        SMTP.Credentials = New System.Net.NetworkCredential(UsuarioSMTP, SenhaSMTP)
        ' A failed send still reaches the Finally block, and the exception then propagates to the
        ' caller.
        Try
            SMTP.Send(Correio)
        Finally
            Correio.Dispose()
            SMTP.Dispose()
        End Try
    End Sub
End Class
