' Manages meal-reservation integration. It stores and reads a one-row configuration in
' importar_reservas and the time bands in reservas_faixas, both in the session database from
' Cria_Database. It uses that configuration to open a second database, SQL Server or Access-style
' depending on BancoTipo, and decides whether an employee may have a meal. TestaConexao and
' TestaTemReserva read only the session's DadosReservaRefeicoes, so that field must be filled
' first, as AlterarConfigReservaRefeicao does. Enum values are saved as integers, so member order
' is part of the stored data.
Imports System.Text
Imports Galnelia.DBA

Public Class ReservasRefeicoes

  ''' <summary>
  ''' Shared session. Its DadosReservaRefeicoes field is the live configuration that every
  ''' connection builder here reads.
  ''' </summary>
  Private minhaSESSAO As Sessao

  Public Sub New(ByRef SessaoAtual As Sessao)
    minhaSESSAO = SessaoAtual
  End Sub

  ''' <summary>
  ''' Mirrors one row of importar_reservas column by column. CampoIntegracao is stored as
  ''' campo_ligacao, and the enum fields are stored as their integer values.
  ''' </summary>
  Public Structure stuRESERVA_REF
    Dim Ativar As Boolean
    Dim Sistema As TiposSistemaReserva
    Dim BancoTipo As TiposBancoDeDados
    Dim BancoServidor As String
    Dim BancoNome As String
    Dim BancoUsuario As String
    Dim BancoSenha As String
    Dim AtualizarPessoas As Boolean
    Dim TipoTeste As TiposTestesReserva
    Dim Config As String
    Dim CampoIntegracao As TipoCampoIntegracao
    Dim UsaFaixas As Boolean
  End Structure

  ''' <summary>
  ''' Checks the four connection texts, writes the configuration row, logs, copies Dados into the
  ''' session and then mirrors Ativar into the external configs table. Returns UsuarioNaoEncontrado
  ''' when the session user ID is 0, the CaracsInvalidos code of the first rejected field, or
  ''' otherwise OK.
  ''' </summary>
  Public Function AlterarConfigReservaRefeicao(ByVal Dados As stuRESERVA_REF) As ResultadoGravacaoReserva
    Dim dba = Cria_Database(minhaSESSAO)
    Dim dbaMabore As IDBConnection

    Dim usuario = minhaSESSAO.DadosUsuario

    If usuario.ID = 0 Then Return ResultadoGravacaoReserva.UsuarioNaoEncontrado

    ' The checks run in the order server, name, user, password. The first field that dba.AntiSQLIn
    ' flags decides the result, and nothing is written.
    If dba.AntiSQLIn(Dados.BancoServidor) Then Return ResultadoGravacaoReserva.BancoServidorCaracsInvalidos
    If dba.AntiSQLIn(Dados.BancoNome) Then Return ResultadoGravacaoReserva.BancoNomeCaracsInvalidos
    If dba.AntiSQLIn(Dados.BancoUsuario) Then Return ResultadoGravacaoReserva.BancoUsuarioCaracsInvalidos
    If dba.AntiSQLIn(Dados.BancoSenha) Then Return ResultadoGravacaoReserva.BancoSenhaCaracsInvalidos

    ' An empty table gets a new row with id 1. Otherwise the update has no Insere_Where, so it
    ' applies to every row.
    If Not dba.TemRegistros("select sistema from importar_reservas", 0) Then
      dba.Inicia_Insert("importar_reservas")
      dba.Insere_Campo("id", 1, TiposCampos.Inteiro)
    Else
      dba.Inicia_Update("importar_reservas")
    End If

    dba.Insere_Campo("ativar", Dados.Ativar, TiposCampos.Logico)
    dba.Insere_Campo("sistema", CInt(Dados.Sistema), TiposCampos.Inteiro)
    dba.Insere_Campo("banco_tipo", CInt(Dados.BancoTipo), TiposCampos.Inteiro)
    dba.Insere_Campo("banco_servidor", Dados.BancoServidor, TiposCampos.Texto)
    dba.Insere_Campo("banco_nome", Dados.BancoNome, TiposCampos.Texto)
    dba.Insere_Campo("banco_usuario", Dados.BancoUsuario, TiposCampos.Texto)
    dba.Insere_Campo("banco_senha", Dados.BancoSenha, TiposCampos.Texto)
    dba.Insere_Campo("atualizar_pessoas", Dados.AtualizarPessoas, TiposCampos.Logico)
    dba.Insere_Campo("tipo_teste", CInt(Dados.TipoTeste), TiposCampos.Inteiro)
    dba.Insere_Campo("config", Dados.Config, TiposCampos.Texto)
    dba.Insere_Campo("campo_ligacao", CInt(Dados.CampoIntegracao), TiposCampos.Inteiro)
    dba.Insere_Campo("usa_faixas", Dados.UsaFaixas, TiposCampos.Logico)
    dba.Atualiza()

    GeraLog(minhaSESSAO, 119, "")
    ' This must come before the Try. RetornaConectionString builds the external connection from
    ' minhaSESSAO.DadosReservaRefeicoes, not from Dados.
    minhaSESSAO.DadosReservaRefeicoes = Dados

    ' Any failure reaching or writing the external database is swallowed, so the local save stands
    ' and OK is still returned.
    Try
      Select Case Dados.BancoTipo
        Case Galnelia.Comum.TiposBancoDeDados.SQLServer
          dbaMabore = New Galnelia.DBA.clsSQLSERVER(RetornaConectionString)
        Case Else
          dbaMabore = New Galnelia.DBA.clsACCESS(RetornaConectionString)
      End Select

      ' The configs entry is keyed by nome, and valor holds Ativar as text: True is written as
      ' "True".
      If dbaMabore.TemRegistros("select * from configs where nome = 'Integracao_Reserva_Refeicao'", 0) Then
        dbaMabore.Inicia_Update("configs")
        dbaMabore.Insere_Where("nome", "Integracao_Reserva_Refeicao", TiposCampos.Texto, "=")
      Else
        dbaMabore.Inicia_Insert("configs")
        dbaMabore.Insere_Campo("nome", "Integracao_Reserva_Refeicao", TiposCampos.Texto)
      End If

      dbaMabore.Insere_Campo("valor", Dados.Ativar.ToString, TiposCampos.Texto)
      dbaMabore.Atualiza()
    Catch ex As Exception
    End Try

    Return ResultadoGravacaoReserva.OK
  End Function

  ''' <summary>
  ''' Reads the first row of importar_reservas into a new structure. With no rows the structure
  ''' keeps its defaults: Ativar False, strings Nothing, enums at their first member. Only the text
  ''' columns are guarded against DBNull; the boolean and integer columns are converted directly.
  ''' </summary>
  Public Function RecebeConfigReserva() As stuRESERVA_REF
    Dim retorno = New stuRESERVA_REF
    Dim dba = Cria_Database(minhaSESSAO)

    Dim tab = dba.RetornaTabela("select * from importar_reservas", 0)
    With tab

      If .Rows.Count <> 0 Then
        retorno.Ativar = CBool(.Rows(0)("ativar"))
        retorno.Sistema = CType(.Rows(0)("sistema"), TiposSistemaReserva)
        retorno.BancoTipo = CType(.Rows(0)("banco_tipo"), TiposBancoDeDados)
        If Not IsDBNull(.Rows(0)("banco_servidor")) Then retorno.BancoServidor = CStr(.Rows(0)("banco_servidor"))
        If Not IsDBNull(.Rows(0)("banco_nome")) Then retorno.BancoNome = CStr(.Rows(0)("banco_nome"))
        If Not IsDBNull(.Rows(0)("banco_usuario")) Then retorno.BancoUsuario = CStr(.Rows(0)("banco_usuario"))
        If Not IsDBNull(.Rows(0)("banco_senha")) Then retorno.BancoSenha = CStr(.Rows(0)("banco_senha"))
        retorno.AtualizarPessoas = CBool(.Rows(0)("atualizar_pessoas"))
        retorno.TipoTeste = CType(.Rows(0)("tipo_teste"), TiposTestesReserva)
        If Not IsDBNull(.Rows(0)("config")) Then retorno.Config = CStr(.Rows(0)("config"))
        retorno.CampoIntegracao = CType(.Rows(0)("campo_ligacao"), TipoCampoIntegracao)
        retorno.UsaFaixas = CBool(.Rows(0)("usa_faixas"))
      End If
      .Dispose()
    End With

    Return retorno
  End Function

  ''' <summary>
  ''' Opens the external database from the session configuration and queries ultimo_acesso. Any
  ''' exception gives False; a completed query gives True even when it returns no rows.
  ''' </summary>
  Public Function TestaConexao() As Boolean
    Dim configReservas = minhaSESSAO.DadosReservaRefeicoes

    Dim db As IDBConnection
    Select Case configReservas.BancoTipo
      Case TiposBancoDeDados.SQLServer
        db = New Galnelia.DBA.clsSQLSERVER(RetornaConectionString)
      Case Else
        db = New Galnelia.DBA.clsACCESS(RetornaConectionString)
    End Select

    Dim tab As DataTable
    Try
      tab = db.RetornaTabela("select id from ultimo_acesso", 0)
    Catch ex As Exception
      Return False
    End Try
    tab.Dispose()

    Return True
  End Function

  ''' <summary>
  ''' Decides whether an employee may have a meal now. Returns False when integration is off, when
  ''' no rule matches, or when any step throws, because the Catch leaves autorizado as it was.
  ''' </summary>
  Public Function TestaTemReserva(ByVal NFolha As Object, ByVal IDExterno As Object) As Boolean
    Dim nfol As String = ""
    Dim idex As Integer = 0
    Dim sSQL As New StringBuilder
    Dim db As IDBConnection
    Dim tab, tabConfig As DataTable
    Dim tabFaixas As New DataTable
    Dim idf, ind As Integer
    Dim proximo_util As Integer
    Dim autorizado As Boolean
    Dim tabelaEstaNoHorario As Boolean

    ' DBNull inputs fall back to an empty n_folha and an external ID of 0.
    If Not IsDBNull(NFolha) Then nfol = CStr(NFolha)
    If Not IsDBNull(IDExterno) Then idex = CInt(IDExterno)

    Dim dba = Cria_Database(minhaSESSAO)

    Try
      Dim configReservas = minhaSESSAO.DadosReservaRefeicoes
      If configReservas.Ativar Then
        Select Case configReservas.BancoTipo
          Case Galnelia.Comum.TiposBancoDeDados.SQLServer
            db = New Galnelia.DBA.clsSQLSERVER(RetornaConectionString)
          Case Else
            db = New Galnelia.DBA.clsACCESS(RetornaConectionString)
        End Select

        'encontra ID do funcionário
        idf = 0
        ' With IDInterno the caller's ID is used as is. Otherwise it is looked up by n_folha, and
        ' an unknown n_folha leaves idf at 0.
        If configReservas.CampoIntegracao = TipoCampoIntegracao.IDInterno Then
          idf = idex
        Else
          sSQL.Length = 0
          sSQL.Append("select id from funcionarios where n_folha = '")
          sSQL.Append(nfol.Replace("'", "''"))
          sSQL.Append("'")
          tab = db.RetornaTabela(sSQL.ToString(), 0)
          If tab.Rows.Count <> 0 Then idf = CInt(tab.Rows(0)(0))
          tab.Dispose()
        End If

        'encontra ID do equipamento se necessário
        If Not String.IsNullOrEmpty(configReservas.Config) Then
          sSQL.Length = 0
          sSQL.Append("select id from equipamentos where codigo = '")
          sSQL.Append(configReservas.Config.Replace("'", "''"))
          sSQL.Append("'")
          tabConfig = db.RetornaTabela(sSQL.ToString, 0)
          If tabConfig.Rows.Count <> 0 Then ind = CInt(tabConfig.Rows(0)(0))
          tabConfig.Dispose()
        End If

        'testa conforme o tipo definido
        If configReservas.UsaFaixas And configReservas.TipoTeste = TiposTestesReserva.HaMarcacaoNoDia Then
          ' Bands come from the session database, while punches come from the external db.
          tabFaixas = dba.RetornaTabela("select * from reservas_faixas", 0)
          For y = 0 To tabFaixas.Rows.Count - 1
            tabelaEstaNoHorario = False
            ' A band counts only while the current HH:mm lies inside its liberacao window, with
            ' both ends inclusive. For liberacao 11:00 to 14:00, 13:30 qualifies and 14:01 does
            ' not.
            If Minutos(CStr(tabFaixas.Rows(y)("liberacao_inicio"))) <= Minutos(Now.ToString("HH:mm")) Then
              If Minutos(CStr(tabFaixas.Rows(y)("liberacao_fim"))) >= Minutos(Now.ToString("HH:mm")) Then
                tabelaEstaNoHorario = True
              End If
            End If
            If tabelaEstaNoHorario Then
              'busca as marcações da data, ou do dia útil anterior se necessário
              sSQL.Length = 0
              sSQL.Append("select * from batidas where funcionario_id = ")
              sSQL.Append(idf)
              sSQL.Append(" AND data = ")
              ' When proximo_util is set, the query uses the employee's previous working day
              ' instead of today.
              If CBool(tabFaixas.Rows(y)("proximo_util")) Then
                tab = db.RetornaTabela("SELECT horario_num from funcionarios WHERE id = " & CStr(idf), 0)
                If tab.Rows.Count <> 0 Then proximo_util = CInt(tab.Rows(0)(0))
                tab.Dispose()

                ' Sunday's DayOfWeek of 0 becomes 7, so days run from 1 (Monday) to 7 (Sunday).
                ' Row dia_hoje - 1 of horarios ordered by dia_semana is then read for each day.
                Dim dia_hoje = CInt(Now.DayOfWeek)
                If dia_hoje = 0 Then dia_hoje = 7
                Dim data_passada = Now.Date

                tab = db.RetornaTabela("SELECT * from horarios WHERE numero = " & CStr(proximo_util) & " order by dia_semana", 0)
                If tab.Rows.Count <> 0 Then
                  ' Walks back up to six days, skipping days marked extra or folga or with no
                  ' entrada1. Example: on Monday, with Sunday as folga and Saturday having an
                  ' entrada1, step one reaches Sunday (7) and step two stops on Saturday (6), two
                  ' days back. If no day qualifies, the date ends six days back; with no horarios
                  ' rows it stays today.
                  For w = 1 To 6
                    dia_hoje -= 1
                    If dia_hoje = 0 Then dia_hoje = 7
                    data_passada = data_passada.AddDays(-1)
                    If Not (CBool(tab.Rows(dia_hoje - 1)("extra")) Or CBool(tab.Rows(dia_hoje - 1)("folga"))) Then
                      If Not IsDBNull(tab.Rows(dia_hoje - 1)("entrada1")) Then Exit For
                    End If
                  Next
                End If
                tab.Dispose()
                sSQL.Append(db.DataSQL(data_passada))
              Else
                sSQL.Append(db.DataSQL(Now.Date))
              End If
              tab = db.RetornaTabela(sSQL.ToString, 0)
              If tab.Rows.Count <> 0 Then
                ' Only the first punch row is examined. For w from 1 to 10, column 57 + w is
                ' compared with ind and column 2 + w is tested with EhBatidaValida; w = 1 reads
                ' columns 58 and 3.
                For w = 1 To 10
                  autorizado = False
                  tabelaEstaNoHorario = False
                  If String.IsNullOrEmpty(configReservas.Config) Then
                    tabelaEstaNoHorario = True
                  ElseIf Not IsDBNull(tab.Rows(0)(57 + w)) Then
                    If CInt(tab.Rows(0)(57 + w)) = ind Then tabelaEstaNoHorario = True
                  End If

                  If tabelaEstaNoHorario Then
                    If EhBatidaValida(tab.Rows(0)(2 + w)) Then
                      ' The value must also fall inside the band's reserva window, inclusive.
                      ' autorizado is reset on each pass, so it ends True only through the Exit
                      ' For.
                      If Minutos(CStr(tabFaixas.Rows(y)("reserva_inicio"))) <= Minutos(CStr(tab.Rows(0)(2 + w))) Then
                        If Minutos(CStr(tabFaixas.Rows(y)("reserva_fim"))) >= Minutos(CStr(tab.Rows(0)(2 + w))) Then
                          autorizado = True
                          Exit For
                        End If
                      End If
                    End If
                  End If
                Next
              End If
              tab.Dispose()
            End If

            ' The first band that authorizes stops the search, so later bands are not read.
            If autorizado Then Exit For
          Next
          tabFaixas.Dispose()
        Else
          sSQL.Length = 0
          sSQL.Append("select * from batidas where funcionario_id = ")
          sSQL.Append(idf)
          sSQL.Append(" AND data = ")
          sSQL.Append(db.DataSQL(Now.Date))
          tab = db.RetornaTabela(sSQL.ToString, 0)

          If tab.Rows.Count <> 0 Then
            ' HaReservaNoDia relies only on the reserva_refeicao flag of today's first punch row.
            If configReservas.TipoTeste = TiposTestesReserva.HaReservaNoDia Then
              If CBool(tab.Rows(0)("reserva_refeicao")) Then autorizado = True
            Else
              ' Without bands, any valid value on the configured equipment today authorizes, with
              ' no time window.
              For w = 1 To 10
                autorizado = False
                tabelaEstaNoHorario = False

                If String.IsNullOrEmpty(configReservas.Config) Then
                  tabelaEstaNoHorario = True
                ElseIf Not IsDBNull(tab.Rows(0)(57 + w)) Then
                  If CInt(tab.Rows(0)(57 + w)) = ind Then tabelaEstaNoHorario = True
                End If

                If tabelaEstaNoHorario Then
                  If EhBatidaValida(tab.Rows(0)(2 + w)) Then
                    autorizado = True
                    Exit For
                  End If
                End If
              Next
            End If
          End If
          tab.Dispose()
        End If
      End If
    Catch ex As Exception
    End Try

    Return autorizado
  End Function

  ''' <summary>
  ''' Deletes every row of reservas_faixas and returns True only when Atualiza returns 0.
  ''' </summary>
  Public Function ApagaFaixasReservas() As Boolean
    Dim ret As Integer
    Dim dba = Cria_Database(minhaSESSAO)
    dba.Inicia_Delete("reservas_faixas")
    ret = dba.Atualiza
    If ret = 0 Then
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Adds one band. The four times are stored as text and later compared through Minutos against
  ''' Now in HH:mm form. Returns True only when Atualiza returns 0.
  ''' </summary>
  Public Function IncluiFaixasReservas(ByVal ReservaInicio As String, ByVal ReservaFim As String, ByVal LiberacaoInicio As String, ByVal LiberacaoFim As String, ByVal ProximoUtil As Boolean) As Boolean
    Dim ret As Integer
    Dim dba = Cria_Database(minhaSESSAO)
    dba.Inicia_Insert("reservas_faixas")
    dba.Insere_Campo("reserva_inicio", ReservaInicio, TiposCampos.Texto)
    dba.Insere_Campo("reserva_fim", ReservaFim, TiposCampos.Texto)
    dba.Insere_Campo("liberacao_inicio", LiberacaoInicio, TiposCampos.Texto)
    dba.Insere_Campo("liberacao_fim", LiberacaoFim, TiposCampos.Texto)
    dba.Insere_Campo("proximo_util", ProximoUtil, TiposCampos.Logico)
    ret = dba.Atualiza
    If ret = 0 Then
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Builds the external connection text from the session configuration. ADONet gives a Jet OLEDB
  ''' string whose Data Source is BancoServidor, and SQLServer adds user, password and catalog. Any
  ''' other type appends nothing, and callers pair every non-SQLServer type with clsACCESS.
  ''' </summary>
  Private Function RetornaConectionString() As String
    Dim sSQL As New StringBuilder

    With minhaSESSAO.DadosReservaRefeicoes
      Select Case .BancoTipo
        Case Galnelia.Comum.TiposBancoDeDados.ADONet
          sSQL.Append("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=")
          sSQL.Append(.BancoServidor)
        Case Galnelia.Comum.TiposBancoDeDados.SQLServer
          sSQL.Append("Data Source=")
          sSQL.Append(.BancoServidor)
          sSQL.Append(";User ID=")
          sSQL.Append(.BancoUsuario)
          sSQL.Append(";Password=")
          sSQL.Append(.BancoSenha)
          sSQL.Append(";Initial Catalog=")
          sSQL.Append(.BancoNome)
      End Select
    End With

    Return sSQL.ToString
  End Function

  ''' <summary>
  ''' True when the value is not DBNull and its first character is a digit. For example, "08:15" is
  ''' valid, while "" or text starting with a letter is not.
  ''' </summary>
  Private Function EhBatidaValida(ByVal campo As Object) As Boolean
    If Not IsDBNull(campo) Then
      If CStr(campo).Length > 0 AndAlso Char.IsNumber(CStr(campo).Chars(0)) Then Return True
    End If
    Return False
  End Function

#Region "Enumeradores"

  Public Enum ResultadoGravacaoReserva As Byte
    OK
    BancoServidorCaracsInvalidos
    BancoNomeCaracsInvalidos
    BancoUsuarioCaracsInvalidos
    BancoSenhaCaracsInvalidos
    ConfigCaracsInvalidos
    UsuarioNaoEncontrado
  End Enum

  ''' <summary>
  ''' Saved as tipo_teste through CInt, so inserting or reordering members changes how existing rows
  ''' are read back.
  ''' </summary>
  Public Enum TiposTestesReserva As Byte
    HaReservaNoDia
    HaMarcacaoNoDia
  End Enum

  Public Enum TiposSistemaReserva As Byte
    PontoGalnelia4
  End Enum

  ''' <summary>
  ''' Saved as campo_ligacao, where NFolha is 0 and IDInterno is 1.
  ''' </summary>
  Public Enum TipoCampoIntegracao As Byte
    NFolha
    IDInterno
  End Enum

#End Region

End Class
