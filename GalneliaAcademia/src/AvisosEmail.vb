' Holds the settings for two e-mail reminders, one fed by the overdue-accounts report and one by
' the last-access report. The settings are stored as a single "|"-separated string and used to
' send the mails. ConfigsToString and StringToConfigs must keep the same field order. ChecaDados
' rejects a "|" inside any text, since it would shift every later field when the string is split.
' EnviaAvisosEmail queues one send per recipient on the thread pool and returns without waiting
' for them.
Imports System.Threading
Imports Galnelia.Comum

Public Class AvisosEmail

  Private _sessao As Sessao

  Public Sub New(ByVal DLLSessao As Sessao)
    _sessao = DLLSessao
  End Sub

  Public Enum ResultadoGravacaoConfigs
    OK
    AtrasoPagtoAssuntoVazio
    AtrasoPagtoAssuntoCaracsInvalidos
    AtrasoPagtoTextoVazio
    AtrasoPagtoTextoCaracsInvalidos
    AtrasoPagtoNumDiasInvalido
    SemAcessoAssuntoVazio
    SemAcessoAssuntoCaracsInvalidos
    SemAcessoTextoVazio
    SemAcessoTextoCaracsInvalidos
    SemAcessoNumDiasInvalido
  End Enum

  Public Structure stConfigAvisosEmail
    Public EnviarAtrasoPagto As Boolean
    Public AtrasoPagtoNumDias As Integer
    Public AtrasoPagtoAssunto As String
    Public AtrasoPagtoTexto As String
    Public EnviarSemAcesso As Boolean
    Public SemAcessoNumDias As Integer
    Public SemAcessoAssunto As String
    Public SemAcessoTexto As String
  End Structure

  ''' <summary>
  ''' Gives, for example, True|5|Assunto|Texto|False|0|| for a disabled second reminder with empty
  ''' texts. A Nothing text joins as an empty field.
  ''' </summary>
  Public Function ConfigsToString(ByVal configs As stConfigAvisosEmail) As String
    Return String.Join("|", configs.EnviarAtrasoPagto.ToString, configs.AtrasoPagtoNumDias.ToString, configs.AtrasoPagtoAssunto, configs.AtrasoPagtoTexto,
                            configs.EnviarSemAcesso.ToString, configs.SemAcessoNumDias.ToString, configs.SemAcessoAssunto, configs.SemAcessoTexto)
  End Function

  ''' <summary>
  ''' An empty or Nothing string gives a fully disabled config. Otherwise the positions written by
  ''' ConfigsToString are read. A string with fewer than eight parts, or a value that isn't boolean
  ''' or numeric where one is expected, throws.
  ''' </summary>
  Public Function StringToConfigs(ByVal str As String) As stConfigAvisosEmail
    Dim configs As stConfigAvisosEmail
    configs.EnviarAtrasoPagto = False
    configs.AtrasoPagtoNumDias = 0
    configs.AtrasoPagtoAssunto = ""
    configs.AtrasoPagtoTexto = ""
    configs.EnviarSemAcesso = False
    configs.SemAcessoNumDias = 0
    configs.SemAcessoAssunto = ""
    configs.SemAcessoTexto = ""
    If Not String.IsNullOrEmpty(str) Then
      Dim listaValores As String() = str.Split("|"c)
      configs.EnviarAtrasoPagto = CBool(listaValores(0))
      configs.AtrasoPagtoNumDias = CInt(listaValores(1))
      configs.AtrasoPagtoAssunto = listaValores(2)
      configs.AtrasoPagtoTexto = listaValores(3)
      configs.EnviarSemAcesso = CBool(listaValores(4))
      configs.SemAcessoNumDias = CInt(listaValores(5))
      configs.SemAcessoAssunto = listaValores(6)
      configs.SemAcessoTexto = listaValores(7)
    End If
    Return configs
  End Function

  ''' <summary>
  ''' Trims the texts in place through ByRef, so the caller gets trimmed values even when an error
  ''' is returned. A text of only spaces counts as empty. Any text holding the "|" separator is
  ''' rejected. The other checks of a reminder run only when it is turned on, and the first failing
  ''' check is returned.
  ''' </summary>
  Public Function ChecaDados(ByRef cfg As stConfigAvisosEmail) As ResultadoGravacaoConfigs
    ' Used only for the AntiSQLIn checks of enabled reminders.
    Dim db As DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(_sessao)
    If Not String.IsNullOrEmpty(cfg.AtrasoPagtoAssunto) Then cfg.AtrasoPagtoAssunto = cfg.AtrasoPagtoAssunto.Trim()
    If Not String.IsNullOrEmpty(cfg.AtrasoPagtoTexto) Then cfg.AtrasoPagtoTexto = cfg.AtrasoPagtoTexto.Trim()
    If Not String.IsNullOrEmpty(cfg.SemAcessoAssunto) Then cfg.SemAcessoAssunto = cfg.SemAcessoAssunto.Trim()
    If Not String.IsNullOrEmpty(cfg.SemAcessoTexto) Then cfg.SemAcessoTexto = cfg.SemAcessoTexto.Trim()
    ' These "|" checks also run for a disabled reminder, because its texts are still stored in the
    ' joined string.
    If cfg.AtrasoPagtoAssunto IsNot Nothing AndAlso cfg.AtrasoPagtoAssunto.Contains("|") Then Return ResultadoGravacaoConfigs.AtrasoPagtoAssuntoCaracsInvalidos
    If cfg.AtrasoPagtoTexto IsNot Nothing AndAlso cfg.AtrasoPagtoTexto.Contains("|") Then Return ResultadoGravacaoConfigs.AtrasoPagtoTextoCaracsInvalidos
    If cfg.SemAcessoAssunto IsNot Nothing AndAlso cfg.SemAcessoAssunto.Contains("|") Then Return ResultadoGravacaoConfigs.SemAcessoAssuntoCaracsInvalidos
    If cfg.SemAcessoTexto IsNot Nothing AndAlso cfg.SemAcessoTexto.Contains("|") Then Return ResultadoGravacaoConfigs.SemAcessoTextoCaracsInvalidos
    If cfg.EnviarAtrasoPagto Then
      If String.IsNullOrEmpty(cfg.AtrasoPagtoAssunto) Then Return ResultadoGravacaoConfigs.AtrasoPagtoAssuntoVazio
      If db.AntiSQLIn(cfg.AtrasoPagtoAssunto) Then Return ResultadoGravacaoConfigs.AtrasoPagtoAssuntoCaracsInvalidos
      If String.IsNullOrEmpty(cfg.AtrasoPagtoTexto) Then Return ResultadoGravacaoConfigs.AtrasoPagtoTextoVazio
      If db.AntiSQLIn(cfg.AtrasoPagtoTexto) Then Return ResultadoGravacaoConfigs.AtrasoPagtoTextoCaracsInvalidos
      If cfg.AtrasoPagtoNumDias < 1 Then Return ResultadoGravacaoConfigs.AtrasoPagtoNumDiasInvalido
    End If
    If cfg.EnviarSemAcesso Then
      If String.IsNullOrEmpty(cfg.SemAcessoAssunto) Then Return ResultadoGravacaoConfigs.SemAcessoAssuntoVazio
      If db.AntiSQLIn(cfg.SemAcessoAssunto) Then Return ResultadoGravacaoConfigs.SemAcessoAssuntoCaracsInvalidos
      If String.IsNullOrEmpty(cfg.SemAcessoTexto) Then Return ResultadoGravacaoConfigs.SemAcessoTextoVazio
      If db.AntiSQLIn(cfg.SemAcessoTexto) Then Return ResultadoGravacaoConfigs.SemAcessoTextoCaracsInvalidos
      If cfg.SemAcessoNumDias < 1 Then Return ResultadoGravacaoConfigs.SemAcessoNumDiasInvalido
    End If
    Return ResultadoGravacaoConfigs.OK
  End Function

  ''' <summary>
  ''' quantidade counts recipients with a non-null e-mail whose send was queued, not mails
  ''' delivered. A failed send is only logged by its worker. Returns False when building either list
  ''' throws. A failure in the first reminder skips the second, and quantidade keeps the count
  ''' queued so far.
  ''' </summary>
  Public Function EnviaAvisosEmail(ByVal configs As stConfigAvisosEmail, ByRef quantidade As Integer) As Boolean
    Dim relatorios As New Relatorios(_sessao)
    Dim emails As New Emails(_sessao)
    quantidade = 0
    Try
      If configs.EnviarAtrasoPagto Then
        Dim argFiltros As New Relatorios.stuFILTRO_CONTA_RECEBER_ATRASO
        argFiltros.DiasAtraso = configs.AtrasoPagtoNumDias
        For Each r As DataRow In relatorios.DtContasReceberEmAtraso(argFiltros).Rows
          If Not IsDBNull(r("email")) Then
            ' Declared inside the loop, so each queued lambda captures its own address.
            Dim destinatario As String = r("email").ToString
            ThreadPool.QueueUserWorkItem(
            Sub()
              Try
                ' configs is a ByVal copy, so the lambda keeps the texts this call received.
                emails.Enviar(destinatario, configs.AtrasoPagtoAssunto, configs.AtrasoPagtoTexto, Nothing)
              Catch ex As Exception
                Comum.modPUBLICO.GravaErro(_sessao, ex)
              End Try
            End Sub
            )
            quantidade += 1
          End If
        Next
        ' Logged only after every row has been queued. An exception before this point skips the
        ' log entry.
        Comum.modPUBLICO.GeraLog(_sessao, 182, "")
      End If
    Catch ex As Exception
      Comum.modPUBLICO.GravaErro(_sessao, ex)
      Return False
    End Try
    Try
      If configs.EnviarSemAcesso Then
        ' SemAcessoNumDias is passed as one of the report's filters. Each row used here must carry
        ' an email column.
        For Each r As DataRow In relatorios.RelatorioUltimoAcesso(0, 0, 0, 0, 0, 0, 0, True, 0, configs.SemAcessoNumDias, 0).DT.Rows
          If Not IsDBNull(r("email")) Then
            Dim destinatario As String = r("email").ToString
            ThreadPool.QueueUserWorkItem(
            Sub()
              Try
                emails.Enviar(destinatario, configs.SemAcessoAssunto, configs.SemAcessoTexto, Nothing)
              Catch ex As Exception
                Comum.modPUBLICO.GravaErro(_sessao, ex)
              End Try
            End Sub
            )
            quantidade += 1
          End If
        Next
        Comum.modPUBLICO.GeraLog(_sessao, 183, "")
      End If
    Catch ex As Exception
      Comum.modPUBLICO.GravaErro(_sessao, ex)
      Return False
    End Try
    Return True
  End Function

End Class
