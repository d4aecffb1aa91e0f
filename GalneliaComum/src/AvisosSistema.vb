' Saves and reads the user's warning settings for upcoming birthdays, overdue receivables and
' upcoming agenda entries, and runs the counting queries behind each warning. Each setting is
' stored as a day count through the session's config store, and an empty value means the warning
' is off. Every Verifica method calls LerAvisos first and stops early when its warning is off. It
' then builds SQL that applies the current user's company and classification restrictions and
' reports a count plus the configured day window through ByRef parameters.
Imports System.Text

Public Class AvisosSistema
  Private minhaSESSAO As Sessao
  ''' <summary>
  ''' Config keys under which each warning's day count is stored.
  ''' </summary>
  Private Const Config_Aviso_Aniversario As String = "Aviso_Aniversario"
  Private Const Config_Aviso_Contas_Atraso As String = "Aviso_Contas_Atraso"
  Private Const Config_Aviso_Agenda_Atraso As String = "Aviso_Agenda_Atraso"

  ''' <summary>
  ''' Result of SalvarAvisos; values other than OK name the first check that failed.
  ''' </summary>
  Public Enum ResultadoGravacaoAvisos
    OK = 0
    DiasAnivesarioInvalido = 1
    DiasContasAtrasoInvalido = 2
    DiasAgendaInvalido = 3
    UsuarioNaoEncontrado = 4
  End Enum

  ''' <summary>
  ''' Each flag is paired with a day count that only matters when the flag is on and must then be
  ''' positive.
  ''' </summary>
  Public Structure stConfigAvisos
    Public AvisarAniversarios As Boolean
    Public AvisarAniversariosDiasAntecedencia As Integer
    Public AvisarContasAtraso As Boolean
    Public AvisarContasAtrasoSuperiorDias As Integer
    Public AvisarAgendaAtraso As Boolean
    Public AvisarAgendaAtrasoSuperiorDias As Integer
  End Structure

  Public Sub New(ByVal DLLSessao As Sessao)
    minhaSESSAO = DLLSessao
  End Sub

  ''' <summary>
  ''' Performs every validation before any write, so a rejected call leaves all three settings
  ''' untouched. Checks run in order: user, birthdays, receivables, agenda.
  ''' </summary>
  Public Function SalvarAvisos(ByVal dados As stConfigAvisos) As ResultadoGravacaoAvisos
    With minhaSESSAO.DadosUsuario
      If .ID = 0 Then
        'Usuário não encontrado
        Return ResultadoGravacaoAvisos.UsuarioNaoEncontrado
      End If
    End With

    If dados.AvisarAniversarios Then
      If dados.AvisarAniversariosDiasAntecedencia <= 0 Then
        Return ResultadoGravacaoAvisos.DiasAnivesarioInvalido
      End If
    End If

    If dados.AvisarContasAtraso Then
      If dados.AvisarContasAtrasoSuperiorDias <= 0 Then
        Return ResultadoGravacaoAvisos.DiasContasAtrasoInvalido
      End If
    End If

    If dados.AvisarAgendaAtraso Then
      If dados.AvisarAgendaAtrasoSuperiorDias <= 0 Then
        Return ResultadoGravacaoAvisos.DiasAgendaInvalido
      End If
    End If

    ' A disabled warning is stored as an empty string, which LerAvisos reads back as disabled
    ' because it does not parse as an integer.
    If dados.AvisarAniversarios Then
      minhaSESSAO.SalvarConfig(Config_Aviso_Aniversario, dados.AvisarAniversariosDiasAntecedencia.ToString())
    Else
      minhaSESSAO.SalvarConfig(Config_Aviso_Aniversario, String.Empty)
    End If

    If dados.AvisarContasAtraso Then
      minhaSESSAO.SalvarConfig(Config_Aviso_Contas_Atraso, dados.AvisarContasAtrasoSuperiorDias.ToString())
    Else
      minhaSESSAO.SalvarConfig(Config_Aviso_Contas_Atraso, String.Empty)
    End If

    If dados.AvisarAgendaAtraso Then
      minhaSESSAO.SalvarConfig(Config_Aviso_Agenda_Atraso, dados.AvisarAgendaAtrasoSuperiorDias.ToString())
    Else
      minhaSESSAO.SalvarConfig(Config_Aviso_Agenda_Atraso, String.Empty)
    End If

    Return ResultadoGravacaoAvisos.OK
  End Function

  ''' <summary>
  ''' A warning counts as enabled exactly when its stored text parses as an integer. On failure,
  ''' TryParse also leaves the day field at 0.
  ''' </summary>
  Public Function LerAvisos() As stConfigAvisos
    Dim Resultado As stConfigAvisos = New stConfigAvisos
    Dim Dado As String = minhaSESSAO.LerConfig(Config_Aviso_Aniversario)
    If Integer.TryParse(Dado, Resultado.AvisarAniversariosDiasAntecedencia) Then
      Resultado.AvisarAniversarios = True
    Else
      Resultado.AvisarAniversarios = False
    End If

    Dado = minhaSESSAO.LerConfig(Config_Aviso_Contas_Atraso)
    If Integer.TryParse(Dado, Resultado.AvisarContasAtrasoSuperiorDias) Then
      Resultado.AvisarContasAtraso = True
    Else
      Resultado.AvisarContasAtraso = False
    End If

    Dado = minhaSESSAO.LerConfig(Config_Aviso_Agenda_Atraso)
    If Integer.TryParse(Dado, Resultado.AvisarAgendaAtrasoSuperiorDias) Then
      Resultado.AvisarAgendaAtraso = True
    Else
      Resultado.AvisarAgendaAtraso = False
    End If

    Return Resultado
  End Function

  ''' <summary>
  ''' Counts people with a recorded birth date whose birthday falls between today and today plus the
  ''' configured days, inclusive. The ByRef outputs are reset to 0 and are filled only when the
  ''' count is positive.
  ''' </summary>
  Public Function VerificaAniversariantes(ByRef QuantidadeAniversariantes As Integer, ByRef QuantidadeDias As Integer) As Boolean
    Dim Avisos As stConfigAvisos = LerAvisos()
    QuantidadeAniversariantes = 0
    QuantidadeDias = 0

    If Not Avisos.AvisarAniversarios Then
      Return False
    End If

    Dim dt As Consultas = New Consultas(minhaSESSAO)
    Dim SQL As StringBuilder = New StringBuilder
    Dim Usuarios As Usuarios = New Usuarios(minhaSESSAO)
    Dim filtroCla As String
    Dim ConsultaHoje As DateTime = Now().Date
    ' Birthdays are compared as month*100+day keys, which ignores the birth year.
    Dim ConsultaMaxDia As DateTime = ConsultaHoje.AddDays(Avisos.AvisarAniversariosDiasAntecedencia)

    SQL.Append("select count(p.id) as c from pessoas p ")
    SQL.Append("where p.nascimento is not null and p.estado <> ")
    SQL.Append("3")

    filtroCla = Usuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
    If Not String.IsNullOrEmpty(filtroCla) Then
      SQL.Append(" and p.empresa_id in ")
      SQL.Append(filtroCla)
    End If

    filtroCla = Usuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
    If Not String.IsNullOrEmpty(filtroCla) Then
      SQL.Append(" and p.classificacao_id in ")
      SQL.Append(filtroCla)
    End If

    ' When the window crosses New Year the range wraps, so it becomes an OR. For example, 20 Dec
    ' plus 15 days gives key 1220 and 4 Jan gives 104, matching keys >= 1220 or <= 104. Inside one
    ' year, 10 Mar plus 10 days gives the range 310 to 320.
    If ConsultaMaxDia.Year > ConsultaHoje.Year Then
      SQL.Append(" AND (DAY(p.nascimento) + (100 * MONTH(p.nascimento)) >= ")
      SQL.Append(ConsultaHoje.Day + (100 * ConsultaHoje.Month))
      SQL.Append(" OR DAY(p.nascimento) + (100 * MONTH(p.nascimento)) <= ")
      SQL.Append(ConsultaMaxDia.Day + (100 * ConsultaMaxDia.Month))
      SQL.Append(")")
    Else
      SQL.Append(" AND DAY(p.nascimento) + (100 * MONTH(p.nascimento)) >= ")
      SQL.Append(ConsultaHoje.Day + (100 * ConsultaHoje.Month))
      SQL.Append(" AND DAY(p.nascimento) + (100 * MONTH(p.nascimento)) <= ")
      SQL.Append(ConsultaMaxDia.Day + (100 * ConsultaMaxDia.Month))
    End If

    Using DT_ANIVERSARIANTES As Data.DataTable = dt.RetornaTabela(SQL.ToString(), 0, True)
      ' Returns True only for a non-null count above zero.
      If DT_ANIVERSARIANTES.Rows.Count > 0 AndAlso DT_ANIVERSARIANTES.Rows(0)("c") IsNot DBNull.Value AndAlso CInt(DT_ANIVERSARIANTES.Rows(0)("c")) > 0 Then
        QuantidadeAniversariantes = CInt(DT_ANIVERSARIANTES.Rows(0)("c"))
        QuantidadeDias = Avisos.AvisarAniversariosDiasAntecedencia
        Return True
      Else
        Return False
      End If
    End Using
  End Function

  ''' <summary>
  ''' Counts unpaid receivables, excluding people whose state is 3, with a due date strictly before
  ''' today minus the configured days. For example, today 10 Mar with 5 days counts items due before
  ''' 5 Mar. The outputs are set only when the count is positive.
  ''' </summary>
  Public Function VerificaContasEmAtraso(ByRef QuantidadeContas As Integer, ByRef QuantidadeDias As Integer) As Boolean
    Dim Avisos As stConfigAvisos = LerAvisos()
    QuantidadeContas = 0
    QuantidadeDias = 0

    If Not Avisos.AvisarContasAtraso Then
      Return False
    End If

    Dim dt As Consultas = New Consultas(minhaSESSAO)
    Dim SQL As StringBuilder = New StringBuilder
    Dim Usuarios As Usuarios = New Usuarios(minhaSESSAO)
    Dim filtroCla As String
    Dim ConsultaMaxDia As DateTime = Now().Date.AddDays(Avisos.AvisarContasAtrasoSuperiorDias * -1)

    SQL.Append("select count(c.id) as c ")
    SQL.Append("from contas_receber c ")
    SQL.Append("inner join pessoas p on c.pessoa_id = p.id ")
    SQL.Append("where c.quitado = ")
    SQL.Append(dt.BooleanSQL(False))
    SQL.Append(" and p.estado <> ")
    SQL.Append("3")
    SQL.Append(" and c.vencimento < ")
    SQL.Append(dt.DataSQL(ConsultaMaxDia))

    filtroCla = Usuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
    If Not String.IsNullOrEmpty(filtroCla) Then
      SQL.Append(" and p.empresa_id in ")
      SQL.Append(filtroCla)
    End If

    filtroCla = Usuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
    If Not String.IsNullOrEmpty(filtroCla) Then
      SQL.Append(" and p.classificacao_id in ")
      SQL.Append(filtroCla)
    End If

    Using DT_CONTAS As Data.DataTable = dt.RetornaTabela(SQL.ToString(), 0, False)
      If DT_CONTAS.Rows.Count > 0 AndAlso DT_CONTAS.Rows(0)("c") IsNot DBNull.Value AndAlso CInt(DT_CONTAS.Rows(0)("c")) > 0 Then
        QuantidadeContas = CInt(DT_CONTAS.Rows(0)("c"))
        QuantidadeDias = Avisos.AvisarContasAtrasoSuperiorDias
        Return True
      Else
        Return False
      End If
    End Using
  End Function

  ''' <summary>
  ''' Despite reusing the agenda-delay setting, this counts the entries returned by
  ''' RetornaDTAgendasProximas, so it reports upcoming open entries in the window.
  ''' </summary>
  Public Function VerificaAgendas(ByRef QuantidadeAgendas As Integer, ByRef QuantidadeDias As Integer) As Boolean
    Dim Avisos As stConfigAvisos = LerAvisos()
    QuantidadeAgendas = 0
    QuantidadeDias = 0

    If Not Avisos.AvisarAgendaAtraso Then
      Return False
    End If

    Dim DtAgendas As Data.DataTable = RetornaDTAgendasProximas()
    If DtAgendas.Rows.Count > 0 Then
      QuantidadeAgendas = DtAgendas.Rows.Count
      QuantidadeDias = Avisos.AvisarAgendaAtrasoSuperiorDias
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Returns open agenda entries (concluido null) dated from today through today plus the
  ''' configured days, ordered by date and time. It reads the settings itself, so with the warning
  ''' off the day count is 0 and only today's entries are returned.
  ''' </summary>
  Public Function RetornaDTAgendasProximas() As Data.DataTable
    Dim Avisos As stConfigAvisos = LerAvisos()
    Dim dt As Consultas = New Consultas(minhaSESSAO)
    Dim SQL As StringBuilder = New StringBuilder
    Dim Usuarios As Usuarios = New Usuarios(minhaSESSAO)
    Dim filtroCla As String
    Dim ConsultaMaxDia As DateTime = Now().Date.AddDays(Avisos.AvisarAgendaAtrasoSuperiorDias)

    ' The left joins can repeat an agenda row once per linked person, and DISTINCT collapses those
    ' repeats.
    SQL.Append("select distinct agenda.* from agenda ")
    SQL.Append("left join agendas_pessoas ")
    SQL.Append("on agenda.id = agendas_pessoas.agenda_id ")
    SQL.Append("left join pessoas ")
    SQL.Append("on pessoas.id = agendas_pessoas.pessoa_id ")
    SQL.Append("where ")
    SQL.Append(" concluido is null ")

    SQL.Append(" and data >= ")
    SQL.Append(dt.DataSQL(Now().Date))
    SQL.Append(" and data <= ")
    SQL.Append(dt.DataSQL(ConsultaMaxDia))

    ' These restrictions test joined person columns in the WHERE clause, so when one applies,
    ' agenda entries without a linked person in the allowed set drop out.
    filtroCla = Usuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
    If Not String.IsNullOrEmpty(filtroCla) Then
      SQL.Append(" and pessoas.classificacao_id in ")
      SQL.Append(filtroCla)
    End If

    filtroCla = Usuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
    If Not String.IsNullOrEmpty(filtroCla) Then
      SQL.Append(" and pessoas.empresa_id in ")
      SQL.Append(filtroCla)
    End If

    SQL.Append(" order by data, hora ")

    Return dt.RetornaTabela(SQL.ToString(), 0, False)
  End Function

End Class
