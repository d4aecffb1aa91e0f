' Runs an HTTP download or an FTP upload in the background through one shared WebClient, and lists
' an FTP folder synchronously, reporting every outcome through events rather than return values.
' Each Inicia method runs its checks in order and raises its completion event at once with a
' failure code when a check fails; otherwise the WebClient handlers pass the result to
' TerminouDownload or TerminouUpload, which raise the final event. FtpGetFileInfo parses directory
' listings for the public listing, the quota check in TestaLimiteFTP and the rename search in
' TestaArquivoExiste. Credentials set through InformaCredenciais are used by the WebClient and
' copied onto every FtpWebRequest. CaminhoArquivoLocal and upload_caminho remember the running
' transfer's target so the completion handlers can delete it afterwards.
Imports System.Net
Imports System.IO
Imports System.Threading

Public Class Download

  ''' <summary>
  ''' Raised for both download and upload progress, and once with zeros when a listing starts.
  ''' </summary>
  Public Delegate Sub ProgressoEventHandler(ByVal TotalBytes As Long, ByVal BytesBaixados As Long, ByVal Porcentagem As Integer)
  Public Event Progresso As ProgressoEventHandler

  Public Enum RespostaDownloadArquivo
    OK
    CanceladoPeloUsuario
    ArquivoJaExiste
    FalhaConectarServidor
    CaminhoLocalInvalido
    Erro
  End Enum
  ''' <summary>
  ''' Raised either directly from IniciaDownload when a check fails, or later from TerminouDownload
  ''' when the transfer ends.
  ''' </summary>
  Public Delegate Sub TerminouTodoDownloadEventHandler(ByVal e As Download.RespostaDownloadArquivo)
  Public Event TerminouTodoDownload As TerminouTodoDownloadEventHandler

  Public Enum RespostaUploadArquivo
    OK
    CanceladoPeloUsuario
    ArquivoLocalInvalido
    LimiteEsgotado
    FalhaApagarArquivosAntigos
    FalhaConectarServidor
    Erro
  End Enum
  Public Delegate Sub TerminouTodoUploadEventHandler(ByVal e As Download.RespostaUploadArquivo)
  Public Event TerminouTodoUpload As TerminouTodoUploadEventHandler

  Public Enum RespostaListaArquivos
    OK
    CanceladoPeloUsuario
    FalhaConectarServidor
    Erro
  End Enum
  ''' <summary>
  ''' Arquivos is Nothing unless the result is OK; Erro carries the exception only for
  ''' RespostaListaArquivos.Erro.
  ''' </summary>
  Public Delegate Sub TerminouTodaListagemEventHandler(ByVal e As Download.RespostaListaArquivos, ByVal Arquivos As Download.stuINFO_ARQUIVO(), ByVal Erro As Exception)
  Public Event TerminouTodaListagem As TerminouTodaListagemEventHandler

  ''' <summary>
  ''' Target of the current download, read by TerminouDownload to remove the partial file after a
  ''' cancel or error.
  ''' </summary>
  Private CaminhoArquivoLocal As String
  ''' <summary>
  ''' Holds the exception from the last failed upload or download; success does not clear it, so it
  ''' may describe an earlier call.
  ''' </summary>
  Private _ultimo_erro As Exception
  ''' <summary>
  ''' Remote URL the current upload writes to, after any rename, so TerminouUpload can delete it on
  ''' cancel.
  ''' </summary>
  Private upload_caminho As String
  ''' <summary>
  ''' Recomputed by every FtpGetFileInfo call: True when the first listing line starts with a digit,
  ''' i.e. the date-first layout instead of the Unix "-rw-r--r--" layout.
  ''' </summary>
  Private eh_servidor_win As Boolean



  ''' <summary>
  ''' WithEvents routes the client's completion and progress events to the handlers below; its
  ''' Credentials are also reused by each FtpWebRequest.
  ''' </summary>
  Private WithEvents wc As New WebClient
  Private Sub wc_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles wc.DownloadFileCompleted
    Call TerminouDownload(e)
  End Sub
  Private Sub wc_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles wc.DownloadProgressChanged
    RaiseEvent Progresso(e.TotalBytesToReceive, e.BytesReceived, e.ProgressPercentage)
  End Sub
  Private Sub wc_UploadFileCompleted(ByVal sender As Object, ByVal e As System.Net.UploadFileCompletedEventArgs) Handles wc.UploadFileCompleted
    Call TerminouUpload(e)
  End Sub
  Private Sub wc_UploadProgressChanged(ByVal sender As Object, ByVal e As System.Net.UploadProgressChangedEventArgs) Handles wc.UploadProgressChanged
    RaiseEvent Progresso(e.TotalBytesToSend, e.BytesSent, e.ProgressPercentage)
  End Sub

  ''' <summary>
  ''' QtdMbytes holds bytes as parsed by FtpGetFileInfo and the quota code; only IniciaListaFTP
  ''' converts it to megabytes. Folders and unparsed lines leave Nome as Nothing.
  ''' </summary>
  Public Structure stuINFO_ARQUIVO
    Public Nome As String
    Public QtdMbytes As Double
    Public DataAlteracao As Date
  End Structure

  Public ReadOnly Property UltimoErro() As Exception
    Get
      Return _ultimo_erro
    End Get
  End Property

  Public Property InformaCredenciais() As ICredentials
    Get
      Return wc.Credentials
    End Get
    Set(ByVal value As ICredentials)
      wc.Credentials = value
    End Set
  End Property

  ''' <summary>
  ''' Checks run in order: local file must not exist, URL gets an http prefix, the target folder
  ''' must exist, the server must answer a ping within 30 seconds; the first failure raises
  ''' TerminouTodoDownload and returns.
  ''' </summary>
  Public Sub IniciaDownload(ByVal CaminhoArquivoRemoto As String, ByVal ArquivoLocal As String)
    If File.Exists(ArquivoLocal) Then
      RaiseEvent TerminouTodoDownload(RespostaDownloadArquivo.ArquivoJaExiste)
      Exit Sub
    End If

    CaminhoArquivoRemoto = CorrigeUrlHttp(CaminhoArquivoRemoto)

    ' Only backslashes are recognised: "C:\tmp\a.zip" gives "C:\tmp\". A bare name gives -1 + 1 =
    ' 0, an empty folder string, which Directory.Exists rejects, so it is reported as
    ' CaminhoLocalInvalido.
    Dim dir_destino As String = ArquivoLocal.Substring(0, ArquivoLocal.LastIndexOf("\"c) + 1)
    If Not Directory.Exists(dir_destino) Then
      RaiseEvent TerminouTodoDownload(RespostaDownloadArquivo.CaminhoLocalInvalido)
      Exit Sub
    End If

    Dim uri_remoto As Uri = New Uri(CaminhoArquivoRemoto)
    Try
      ' The Throw sends a False ping into the same Catch as a ping exception, so both become
      ' FalhaConectarServidor.
      If Not My.Computer.Network.Ping(uri_remoto, 30000) Then Throw New Exception
    Catch ex As Exception
      RaiseEvent TerminouTodoDownload(RespostaDownloadArquivo.FalhaConectarServidor)
      Exit Sub
    End Try

    ' Stored only after every check has passed, right before the transfer starts.
    CaminhoArquivoLocal = ArquivoLocal

    ' Returns at once; the result arrives through wc_DownloadFileCompleted.
    wc.DownloadFileAsync(uri_remoto, ArquivoLocal)
  End Sub

  ''' <summary>
  ''' Order: local file must exist, URL gets an ftp prefix, the quota check may delete old remote
  ''' files, the name may be changed to a free one, the server is pinged, then STOR runs in the
  ''' background. Exceptions from the quota or rename phase are kept in UltimoErro and reported as
  ''' Erro.
  ''' </summary>
  Public Sub IniciaUpload(ByVal EnderecoFTP As String, ByVal ArquivoLocal As String, ByVal LimiteMB As Integer, ByVal AcaoLimiteEsgotado As Download.TipoAcaoLmiteEsgotado, ByVal AcaoArquivoExiste As Download.TipoAcaoArquivoExiste)
    If Not File.Exists(ArquivoLocal) Then
      RaiseEvent TerminouTodoUpload(RespostaUploadArquivo.ArquivoLocalInvalido)
      Exit Sub
    End If

    Try
      EnderecoFTP = CorrigeUrlFtp(EnderecoFTP, False)
      upload_caminho = EnderecoFTP

      ' FileLen gives the local size in bytes, which TestaLimiteFTP adds to the bytes already in
      ' the remote folder.
      Select Case TestaLimiteFTP(EnderecoFTP, LimiteMB, FileLen(ArquivoLocal), AcaoLimiteEsgotado, AcaoArquivoExiste)
        Case RetornoTesteLimiteFTP.SemEspaco
          RaiseEvent TerminouTodoUpload(RespostaUploadArquivo.LimiteEsgotado)
          Exit Sub

        Case RetornoTesteLimiteFTP.FalhaReciclagem
          RaiseEvent TerminouTodoUpload(RespostaUploadArquivo.FalhaApagarArquivosAntigos)
          Exit Sub

        Case Else
          ' EnderecoFTP is passed ByRef; with Renomear it comes back pointing at an unused name,
          ' with Sobrescrever it is unchanged and STOR replaces the existing file.
          TestaArquivoExiste(AcaoArquivoExiste, EnderecoFTP)
          ' Stored again after the possible rename so a cancel deletes the file actually being
          ' written.
          upload_caminho = EnderecoFTP

      End Select
    Catch ex As Exception
      _ultimo_erro = ex
      RaiseEvent TerminouTodoUpload(RespostaUploadArquivo.Erro)
      Exit Sub
    End Try

    Dim uri_remoto As Uri = New Uri(EnderecoFTP)
    Try
      ' Uses the default ping timeout, unlike the 30 seconds used for downloads.
      If Not My.Computer.Network.Ping(uri_remoto) Then Throw New Exception
    Catch ex As Exception
      RaiseEvent TerminouTodoUpload(RespostaUploadArquivo.FalhaConectarServidor)
      Exit Sub
    End Try

    Try
      ' "STOR" is the FTP store command; completion goes to wc_UploadFileCompleted.
      wc.UploadFileAsync(uri_remoto, "STOR", ArquivoLocal)
    Catch ex As Exception
      _ultimo_erro = ex
      RaiseEvent TerminouTodoUpload(RespostaUploadArquivo.Erro)
    End Try
  End Sub

  ''' <summary>
  ''' Runs synchronously on the caller's thread; the trailing slash added by CorrigeUrlFtp makes the
  ''' URL name a folder for the LIST request.
  ''' </summary>
  Public Sub IniciaListaFTP(ByVal EnderecoFTP As String)
    EnderecoFTP = CorrigeUrlFtp(EnderecoFTP, True)

    RaiseEvent Progresso(0, 0, 0)

    Try
      If Not My.Computer.Network.Ping(New Uri(EnderecoFTP)) Then Throw New Exception
    Catch ex As ThreadAbortException
      Throw ex
    Catch ex As Exception
      RaiseEvent TerminouTodaListagem(RespostaListaArquivos.FalhaConectarServidor, Nothing, Nothing)
      Exit Sub
    End Try

    Try
      Dim lista_arqs_ftp As stuINFO_ARQUIVO() = FtpGetFileInfo(EnderecoFTP)

      Dim lista_arqs_ord As New List(Of stuINFO_ARQUIVO)

      ' Insertion sort, newest first: i_ord counts the leading entries dated at or after arq, so
      ' ties keep listing order. Dates 3, 1, 2 give [3], [3,1], then 2 passes 3 and stops at 1,
      ' giving [3,2,1].
      For Each arq As stuINFO_ARQUIVO In lista_arqs_ftp
        Dim i_ord As Integer = 0
        For i As Integer = 0 To lista_arqs_ord.Count - 1
          If arq.DataAlteracao <= lista_arqs_ord(i).DataAlteracao Then
            i_ord += 1
          Else
            Exit For
          End If
        Next

        ' Bytes to megabytes: 2426720 bytes become about 2.31.
        arq.QtdMbytes = arq.QtdMbytes / 1024.0# / 1024.0#

        lista_arqs_ord.Insert(i_ord, arq)
      Next

      ' Nameless entries (folders, unparsed lines) are included in the array as well.
      RaiseEvent TerminouTodaListagem(RespostaListaArquivos.OK, lista_arqs_ord.ToArray, Nothing)
    Catch ex As ThreadAbortException
      Throw ex
    Catch ex As Exception
      RaiseEvent TerminouTodaListagem(RespostaListaArquivos.Erro, Nothing, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Affects only the background download or upload; the completion handler then sees e.Cancelled.
  ''' A listing runs synchronously and is not stopped by this.
  ''' </summary>
  Public Sub Cancelar()
    wc.CancelAsync()
  End Sub

  ''' <summary>
  ''' The event is raised before the partial file is deleted, so handlers still find the file on
  ''' disk.
  ''' </summary>
  Private Sub TerminouDownload(ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Dim deletaArquivo As Boolean = False

    If e.Cancelled Then
      RaiseEvent TerminouTodoDownload(RespostaDownloadArquivo.CanceladoPeloUsuario)
      deletaArquivo = True

    ElseIf e.Error IsNot Nothing Then
      _ultimo_erro = e.Error
      RaiseEvent TerminouTodoDownload(RespostaDownloadArquivo.Erro)
      deletaArquivo = True

    Else
      RaiseEvent TerminouTodoDownload(RespostaDownloadArquivo.OK)

    End If

    If deletaArquivo Then
      Try
        ' Delete errors are ignored so cleanup cannot change the result already reported.
        If File.Exists(CaminhoArquivoLocal) Then File.Delete(CaminhoArquivoLocal)
      Catch ex As Exception
      End Try
    End If

  End Sub

  ''' <summary>
  ''' On cancel the partly written remote file is deleted before the event; on error the remote file
  ''' is left as it is.
  ''' </summary>
  Private Sub TerminouUpload(ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    If e.Cancelled Then
      ' DeletaArquivoFTP reports failure as False instead of throwing, so a failed delete still
      ' ends as CanceladoPeloUsuario.
      DeletaArquivoFTP(upload_caminho)
      RaiseEvent TerminouTodoUpload(RespostaUploadArquivo.CanceladoPeloUsuario)

    ElseIf e.Error IsNot Nothing Then
      _ultimo_erro = e.Error
      RaiseEvent TerminouTodoUpload(RespostaUploadArquivo.Erro)

    Else
      RaiseEvent TerminouTodoUpload(RespostaUploadArquivo.OK)

    End If

  End Sub

  Private Function CorrigeUrlHttp(ByVal Url As String) As String
    If Not Url.StartsWith("http://") Then
      Url = "http://" & Url
    End If
    Return Url
  End Function

  Private Function CorrigeUrlFtp(ByVal Url As String, ByVal Diretorio As Boolean) As String
    If Not Url.StartsWith("ftp://") Then
      Url = "ftp://" & Url
    End If
    If Diretorio Then
      If Not Url.EndsWith("/") And Not Url.EndsWith("\") Then
        Url &= "/"
      End If
    End If
    Return Url
  End Function

  ''' <summary>
  ''' Sends a LIST request, reads the whole reply into memory, and turns each non-blank line into
  ''' one entry with its size in bytes. The date-first layout is read by fixed columns; the Unix
  ''' layout by counting runs of spaces.
  ''' </summary>
  Private Function FtpGetFileInfo(ByVal EnderecoFTP As String) As stuINFO_ARQUIVO()
    Dim requerimento As FtpWebRequest = WebRequest.Create(EnderecoFTP)
    requerimento.KeepAlive = False
    requerimento.Credentials = wc.Credentials
    requerimento.Method = WebRequestMethods.Ftp.ListDirectoryDetails

    Dim resposta As FtpWebResponse = requerimento.GetResponse
    Dim streamResposta As Stream = Nothing
    ' VB array bounds are upper indexes, so this buffer holds 1025 bytes.
    Dim buffer As Byte() = New Byte(1024) {}
    Dim listas As New List(Of Byte)
    Try
      streamResposta = resposta.GetResponseStream
      While True
        Dim read As Integer = streamResposta.Read(buffer, 0, buffer.Length)

        If read > 0 Then
          For i As Integer = 0 To read - 1
            listas.Add(buffer(i))
          Next
        Else
          Exit While
        End If
      End While
    Finally
      ' Close the FTPResponse and FTPStreamResponse objects.
      If streamResposta IsNot Nothing Then
        streamResposta.Close()
        streamResposta.Dispose()
      End If
      resposta.Close()
    End Try

    ' Decoding after all bytes are collected keeps multibyte UTF-8 characters intact across reads;
    ' dropping LF turns each CRLF into a single CR separator.
    Dim resultadoString As String = Text.Encoding.UTF8.GetString(listas.ToArray).Replace(vbLf, "")

    Dim linhas() As String = resultadoString.Split(New Char() {vbCr})

    Dim lista_arqs As New List(Of stuINFO_ARQUIVO)

    eh_servidor_win = False
    ' Integer lengths act as Booleans here (nonzero is True), guarding an empty listing or a blank
    ' first line before its first character is read.
    If linhas.Length AndAlso linhas(0).Trim.Length Then
      If Char.IsNumber(linhas(0)(0)) Then
        eh_servidor_win = True
      End If
    End If

    Dim info_arquivo As New stuINFO_ARQUIVO

    ' count_espacos counts finished runs of spaces; tem_eh_espaco is True while inside a non-space
    ' run, so several spaces in a row count once.
    Dim count_espacos As Integer
    Dim tem_eh_espaco As Boolean
    Dim tem_qtd As Boolean
    Dim tem_data As Boolean
    Dim tem_nome As Boolean
    Dim i_linha As Integer
    Dim dia_texto, mes_texto, ano_texto, horario_texto, tamanho_texto As String
    For Each linha As String In linhas
      If Not String.IsNullOrEmpty(linha.Trim) Then
        info_arquivo = New stuINFO_ARQUIVO
        count_espacos = 0
        tem_eh_espaco = False
        tem_qtd = False
        tem_data = False
        tem_nome = False
        tamanho_texto = ""

        If eh_servidor_win Then
          ' Columns 0-1, 3-4 and 6-7 hold the two-digit date parts and 10-16 the time; they are
          ' rejoined as mes/dia/ano and parsed by CDate under the current culture.
          dia_texto = linha.Substring(0, 2)
          mes_texto = linha.Substring(3, 2)
          ano_texto = linha.Substring(6, 2)
          horario_texto = linha.Substring(10, 7)

          info_arquivo.DataAlteracao = CDate(mes_texto + "/" + dia_texto + "/" + ano_texto + " " + horario_texto)

          ' Pega tamanho
          tamanho_texto = linha.Substring(20, 18).Trim
          ' A directory ("<DIR>") keeps no name, as in the "-" layout below, so it is never
          ' counted or deleted as a file.
          If IsNumeric(tamanho_texto) Then
            ' Size column is 20 to 37; the name starts at column 39.
            info_arquivo.QtdMbytes = CType(tamanho_texto, Long)
            info_arquivo.Nome = linha.Substring(39)
          End If

        ElseIf (linha.Substring(0, 1) = "-") Then
          ' For "-rw-r--r--   1 root     root      2426720 jul  1  1999 adagio.doc" the size
          ' follows the fourth space run, the date the fifth and the name the eighth; the name is
          ' the rest of the line, so spaces in it survive.
          For i_linha = 0 To linha.Length - 1
            If linha(i_linha) = " "c Then
              If tem_eh_espaco Then
                count_espacos += 1
                tem_eh_espaco = False
              End If
            Else
              tem_eh_espaco = True
              If (count_espacos = 4) Then
                If Not tem_qtd Then
                  ' Reads the size up to the next space.
                  info_arquivo.QtdMbytes = CType(linha.Substring(i_linha, linha.Substring(i_linha).IndexOf(" "c)), Long)
                  tem_qtd = True
                End If
              ElseIf (count_espacos = 5) Then
                If Not tem_data Then
                  ' The 12-character block "jul  1  1999" gives dia_texto "jul", mes_texto "1" and
                  ' ano_texto "1999", joined as "1/jul/1999 00:00"; CDate's reading of the month
                  ' name depends on the current culture.
                  tamanho_texto = linha.Substring(i_linha, 12)
                  dia_texto = tamanho_texto.Substring(0, 3)
                  mes_texto = tamanho_texto.Substring(4, 2).Trim
                  ano_texto = tamanho_texto.Substring(7, 5).Trim
                  ' Recent entries show a time such as "14:05" instead of a year; the time is kept
                  ' and the current year assumed.
                  If Not IsNumeric(ano_texto) Then
                    horario_texto = ano_texto
                    ano_texto = Now.Year.ToString
                  Else
                    horario_texto = "00:00"
                  End If
                  info_arquivo.DataAlteracao = CDate(mes_texto + "/" + dia_texto + "/" + ano_texto + " " + horario_texto)
                  tem_data = True
                End If
              ElseIf (count_espacos = 8) Then
                If Not tem_nome Then
                  info_arquivo.Nome = linha.Substring(i_linha)
                  tem_nome = True
                End If
              End If
            End If
          Next
        End If

        ' Added even when nothing was parsed, which is why callers skip entries whose Nome is
        ' Nothing.
        lista_arqs.Add(info_arquivo)
      End If
    Next

    Return lista_arqs.ToArray
  End Function

  ''' <summary>
  ''' Sends an MDTM request for one file; FileName is appended directly, so EnderecoFTP must already
  ''' end with a separator.
  ''' </summary>
  Private Function FtpGetModifyDateTime(ByVal EnderecoFTP As String, ByVal FileName As String) As Date
    Dim dt As Date = Nothing

    Dim requerimento As FtpWebRequest = DirectCast(WebRequest.Create(EnderecoFTP & FileName), FtpWebRequest)
    requerimento.KeepAlive = False
    requerimento.Credentials = wc.Credentials
    requerimento.Method = WebRequestMethods.Ftp.GetDateTimestamp

    Dim resposta As FtpWebResponse = DirectCast(requerimento.GetResponse(), FtpWebResponse)
    dt = resposta.LastModified
    resposta.Close()

    Return dt
  End Function

  Private Enum RetornoTesteLimiteFTP
    OK
    SemEspaco
    FalhaReciclagem
  End Enum
  ''' <summary>
  ''' Splits the URL at its last "/" or "\" into folder and file name, lists the folder, and
  ''' compares the stored bytes plus the new file against LimiteMB, deleting the oldest files when
  ''' allowed.
  ''' </summary>
  Private Function TestaLimiteFTP(ByVal EnderecoFTP As String, ByVal LimiteMB As Integer, ByVal ArquivoBytes As Long, ByVal Acao As TipoAcaoLmiteEsgotado, ByVal AcaoArquivoExiste As TipoAcaoArquivoExiste) As RetornoTesteLimiteFTP
    Dim diretorio As String = ""
    Dim nome As String = ""

    Dim posicao_sep As Integer = EnderecoFTP.LastIndexOf("\"c)
    Dim posicao_sep2 As Integer = EnderecoFTP.LastIndexOf("/"c)

    If posicao_sep2 > posicao_sep Then
      posicao_sep = posicao_sep2
    End If

    If posicao_sep > -1 Then
      diretorio = EnderecoFTP.Substring(0, posicao_sep + 1)
      nome = EnderecoFTP.Substring(posicao_sep + 1)
    End If

    Dim DTListaArquivos As New DataTable
    DTListaArquivos.Columns.Add("nome", GetType(String))
    DTListaArquivos.Columns.Add("data", GetType(Date))
    DTListaArquivos.Columns.Add("tamanho", GetType(Long))

    '-rw-r--r--   1 root     root      2426720 jul  1  1999 adagio.doc
    Dim lista_arquivos_ftp() As stuINFO_ARQUIVO = FtpGetFileInfo(diretorio)
    For Each arq_ftp As stuINFO_ARQUIVO In lista_arquivos_ftp
      ' Nameless entries are kept out of both the total and the deletion list.
      If Not String.IsNullOrEmpty(arq_ftp.Nome) Then
        DTListaArquivos.Rows.Add(arq_ftp.Nome, arq_ftp.DataAlteracao, arq_ftp.QtdMbytes)
      End If
    Next

    ' Sorting the view by date and copying it with ToTable puts the oldest file in row 0, which
    ' the deletion loop removes first.
    DTListaArquivos.DefaultView.Sort = "data"
    DTListaArquivos = DTListaArquivos.DefaultView.ToTable

    Dim total_bytes As Long = 0
    For Each reg As DataRow In DTListaArquivos.Rows
      ' With Sobrescrever the file of the same name (case-insensitive) is not counted because the
      ' upload replaces it; with Renomear it stays in the total.
      If AcaoArquivoExiste = TipoAcaoArquivoExiste.Renomear OrElse Not reg.Item("nome").ToString.ToLower = nome.ToLower Then
        total_bytes += CType(reg.Item("tamanho"), Long)
      End If
    Next

    ' Example: 9 MB stored plus a 3 MB file gives 12, which exceeds a LimiteMB of 10.
    Dim novo_total As Double = CDbl(total_bytes + ArquivoBytes) / 1024.0# / 1024.0#

    If LimiteMB < novo_total Then
      If Acao = Download.TipoAcaoLmiteEsgotado.ApagarArquivosAntigos Then
        Dim bytes_apagar As Long = 0
        Dim i As Integer
        ' Adds sizes from the oldest until the rest fits: with a 4 MB oldest file, 12 - 4 = 8
        ' fits, so the loop exits at i = 0. If nothing exits, i ends at Rows.Count and even
        ' deleting everything would not fit.
        For i = 0 To DTListaArquivos.Rows.Count - 1
          bytes_apagar += CType(DTListaArquivos.Rows(i).Item("tamanho"), Long)
          If LimiteMB >= novo_total - (bytes_apagar / 1024.0# / 1024.0#) Then Exit For
        Next

        If i < DTListaArquivos.Rows.Count Then
          Dim atual As Integer
          ' Deletes rows 0 to i inclusive and stops at the first failed delete; files already
          ' deleted stay deleted.
          For atual = 0 To i

            If Not DeletaArquivoFTP(diretorio & DTListaArquivos.Rows(atual).Item("nome").ToString) Then
              Return RetornoTesteLimiteFTP.FalhaReciclagem
            End If

          Next
        Else
          Return RetornoTesteLimiteFTP.SemEspaco
        End If
      ElseIf Acao = Download.TipoAcaoLmiteEsgotado.AvisarErro Then
        Return RetornoTesteLimiteFTP.SemEspaco
      End If
    End If

    Return RetornoTesteLimiteFTP.OK
  End Function

  ''' <summary>
  ''' Returns True only when the server answers FileActionOK (250); any exception, including the
  ''' WebException GetResponse throws on a refusal, gives False.
  ''' </summary>
  Private Function DeletaArquivoFTP(ByVal ArquivoFtp As String) As Boolean
    Dim resultado As Boolean = False

    Try
      Dim requerimento As FtpWebRequest = DirectCast(WebRequest.Create(ArquivoFtp), FtpWebRequest)
      requerimento.KeepAlive = False
      requerimento.Credentials = wc.Credentials
      requerimento.Method = WebRequestMethods.Ftp.DeleteFile

      Dim resposta As FtpWebResponse = DirectCast(requerimento.GetResponse(), FtpWebResponse)

      If resposta.StatusCode = FtpStatusCode.FileActionOK Then
        resultado = True
      End If

      resposta.Close()
    Catch ex As Exception
    End Try

    Return resultado
  End Function

  ''' <summary>
  ''' With Renomear, lists the target folder and rewrites ArquivoRemoto to the first free numbered
  ''' name; Sobrescrever leaves it unchanged.
  ''' </summary>
  Private Sub TestaArquivoExiste(ByVal Acao As Download.TipoAcaoArquivoExiste, ByRef ArquivoRemoto As String)
    If Acao = Download.TipoAcaoArquivoExiste.Renomear Then

      Dim diretorio As String = ""
      Dim nome As String = ""

      Dim posicao_sep As Integer = ArquivoRemoto.LastIndexOf("\"c)
      Dim posicao_sep2 As Integer = ArquivoRemoto.LastIndexOf("/"c)

      If posicao_sep2 > posicao_sep Then
        posicao_sep = posicao_sep2
      End If

      If posicao_sep > -1 Then
        diretorio = ArquivoRemoto.Substring(0, posicao_sep + 1)
        nome = ArquivoRemoto.Substring(posicao_sep + 1)
      End If

      Dim lista_arqs As stuINFO_ARQUIVO() = FtpGetFileInfo(diretorio)

      Dim i_copia As Integer = 0
      Dim novo_nome_sem_num As String = nome
      ' The number goes before the first dot and is rebuilt from the original name each time:
      ' "rel.tar.gz" tries "rel(1).tar.gz", then "rel(2).tar.gz"; a name without a dot becomes
      ' "rel(1)".
      Do While TemNaLista(lista_arqs, novo_nome_sem_num)
        i_copia += 1
        posicao_sep = nome.IndexOf("."c)
        If posicao_sep = -1 Then
          novo_nome_sem_num = nome & "(" & i_copia.ToString & ")"
        Else
          novo_nome_sem_num = nome.Substring(0, posicao_sep) & "(" & i_copia.ToString & ")" & nome.Substring(posicao_sep)
        End If
      Loop

      nome = novo_nome_sem_num
      ArquivoRemoto = diretorio & nome

    End If
  End Sub

  Private Function TemNaLista(ByVal lista_arqs As stuINFO_ARQUIVO(), ByVal arquivo_proc As String) As Boolean
    Dim resp As Boolean = False

    For Each arq As stuINFO_ARQUIVO In lista_arqs
      ' Comparison ignores case through ToUpper; nameless entries are skipped.
      If arq.Nome IsNot Nothing AndAlso arq.Nome.ToUpper = arquivo_proc.ToUpper Then
        resp = True
        Exit For
      End If
    Next

    Return resp
  End Function

  ''' <summary>
  ''' Besides naming, Renomear also makes TestaLimiteFTP count an existing file of the same name
  ''' toward the quota.
  ''' </summary>
  Public Enum TipoAcaoArquivoExiste
    Sobrescrever
    Renomear
  End Enum

  Public Enum TipoAcaoLmiteEsgotado
    ApagarArquivosAntigos
    AvisarErro
  End Enum

End Class
