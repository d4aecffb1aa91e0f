''' <summary>
''' Builds the due-date notice shown for a person and stores the settings that control it.
''' SalvarConfigAvisosVencimento and RetornaConfigAvisosVencimento move an stuCONFIG_AVISOS through
''' the session's key/value configuration, and every notice path reads it back fresh.
''' VerificaMensagemVencimento first maps a dependent to the holder it is linked to, then looks for
''' an unpaid overdue account still inside its blocking tolerance, then for an unpaid account due
''' within the configured number of days ahead. The first match wins and returns at once. Both
''' searches merge queried accounts with accounts not yet generated (TestaContasNaoGeradas), and the
''' chosen text gets its &lt;data:...&gt; and &lt;dias&gt; placeholders filled by CorrigeMensagem.
''' </summary>
Public Class AvisosVencimento
   Private minhaSESSAO As Sessao

   Public Structure stuCONFIG_AVISOS
      Dim ExibirDiasAntesVencimento As Integer
      Dim MsgAntesVencimento As String

      Dim ExibirDentroTolerancia As Boolean
      Dim MsgDentroTolerancia As String

      Dim NaoExibirDependentes As Boolean
   End Structure

   Private Const CONFIG_Mostrar_Antes_Vencimento As String = "Mostrar_Antes_Vencimento"
   Private Const CONFIG_Msg_Antes_Vencimento As String = "Msg_Antes_Vencimento"
   Private Const CONFIG_Mostrar_Dentro_Tolerancia As String = "Mostrar_Dentro_Tolerancia"
   Private Const CONFIG_Msg_Dentro_Tolerancia As String = "Msg_Dentro_Tolerancia"
   Private Const CONFIG_Nao_Exibir_Dependentes As String = "Nao_Exibir_Dependentes"

   Sub New(ByVal DLLSessao As Sessao)
      minhaSESSAO = DLLSessao
   End Sub

   Public Sub SalvarConfigAvisosVencimento(ByVal dados As stuCONFIG_AVISOS)
      Dim db As DBA.IDBConnection = Cria_Database(minhaSESSAO)
      ' A zero or negative day count is stored as an empty string, which Integer.TryParse rejects
      ' on reading, so it comes back as 0 and disables the upcoming-due notice; for example 5 is
      ' stored as "5".
      minhaSESSAO.SalvarConfig(CONFIG_Mostrar_Antes_Vencimento, IIf(dados.ExibirDiasAntesVencimento > 0, dados.ExibirDiasAntesVencimento, "").ToString)
      minhaSESSAO.SalvarConfig(CONFIG_Msg_Antes_Vencimento, db.CorrigeAspasSQL(dados.MsgAntesVencimento))

      minhaSESSAO.SalvarConfig(CONFIG_Mostrar_Dentro_Tolerancia, dados.ExibirDentroTolerancia.ToString)
      minhaSESSAO.SalvarConfig(CONFIG_Msg_Dentro_Tolerancia, db.CorrigeAspasSQL(dados.MsgDentroTolerancia))

      minhaSESSAO.SalvarConfig(CONFIG_Nao_Exibir_Dependentes, dados.NaoExibirDependentes.ToString)
   End Sub

   Public Function RetornaConfigAvisosVencimento() As stuCONFIG_AVISOS
      Dim Temp As stuCONFIG_AVISOS = Nothing

      ' On a failed parse TryParse writes 0 into the field, so a missing or non-numeric setting
      ' means no advance notice.
      Integer.TryParse(minhaSESSAO.LerConfig(CONFIG_Mostrar_Antes_Vencimento), Temp.ExibirDiasAntesVencimento)
      Temp.MsgAntesVencimento = minhaSESSAO.LerConfig(CONFIG_Msg_Antes_Vencimento)

      ' Boolean.ToString writes "True" on saving; any other stored text, including a missing key,
      ' reads back as False because the comparison is exact and case-sensitive.
      Temp.ExibirDentroTolerancia = minhaSESSAO.LerConfig(CONFIG_Mostrar_Dentro_Tolerancia).Equals("True")
      Temp.MsgDentroTolerancia = minhaSESSAO.LerConfig(CONFIG_Msg_Dentro_Tolerancia)

      Temp.NaoExibirDependentes = minhaSESSAO.LerConfig(CONFIG_Nao_Exibir_Dependentes).Equals("True")

      Return Temp
   End Function

   Public Function VerificaMensagemVencimento(PessoaID As Integer) As String
      Return VerificaMensagemVencimento(PessoaID, False, False)
   End Function

   ''' <summary>
   ''' Verde is only assigned on the access-viewer path (VisualizadorAcessos True); other callers
   ''' get it back unchanged.
   ''' </summary>
   Public Function VerificaMensagemVencimento(PessoaID As Integer, VisualizadorAcessos As Boolean, ByRef Verde As Boolean) As String
      Dim Temp As stuCONFIG_AVISOS = RetornaConfigAvisosVencimento()
      Dim contas As New Consultas(minhaSESSAO)
      Dim data_vencimento As Date
      Dim msg As String = String.Empty
      Dim Tolerancia As Integer
      Dim bloquear_acesso As Boolean

      Dim Dt0 As DataTable
      Dim Sql As System.Text.StringBuilder = New System.Text.StringBuilder

      ' Outside the two AcademiaNet system types, a dependent's notices are computed for the first
      ' holder row found in pessoas_dependentes.
      If minhaSESSAO.TipoSistema <> TiposSistema.AcademiaNet And minhaSESSAO.TipoSistema <> TiposSistema.ServicodeComunicacaoOnlineAcademiaNet Then
         Sql.Length = 0
         Sql.Append("select pd.pessoa_id from pessoas_dependentes pd where pd.dependente_id = ")
         Sql.Append(PessoaID.ToString)

         Dt0 = contas.RetornaTabela(Sql.ToString, 0, False)
         Try
            If Dt0.Rows.Count > 0 Then
               ' Returning here still runs the Finally block, so Dt0 is disposed before the empty
               ' string reaches the caller.
               If Temp.NaoExibirDependentes Then
                  Return String.Empty
               End If
               PessoaID = Dt0.Rows(0).Item("pessoa_id")
            End If
         Finally
            If Dt0 IsNot Nothing Then
               Dt0.Dispose()
            End If
         End Try
      End If

      If Temp.ExibirDentroTolerancia = True Then
         Sql.Length = 0
         Sql.Append("select c.vencimento, s.bloquear_acesso as sbloquear_acesso, s.bloquear_tolerancia as sbloquear_tolerancia, ")
         Sql.Append("ps.usa_valores_especiais, ps.bloquear_acesso, ps.bloquear_tolerancia, c.quitado from contas_receber c ")
         Sql.Append("inner join servicos s on c.servico_id = s.id ")
         Sql.Append("left join pessoas_servicos ps on ps.pessoa_id = c.pessoa_id and ps.servico_id = c.servico_id ")
         ' Only accounts due strictly before today are fetched; today's due date belongs to the
         ' upcoming-due search further down.
         Sql.Append("where c.pessoa_id = " & PessoaID.ToString & " and c.vencimento < " & contas.DataSQL(Now.Date) & " order by c.vencimento")

         Dim Dt1 As DataTable = contas.RetornaTabela(Sql.ToString, 0, False)
         Try
            Dim MaiorTolerancia As Integer = 0
            Sql.Length = 0
            ' The largest tolerance of any service or contract sets how far back not-yet-generated
            ' accounts are searched. With a maximum of 10, the look-back window runs from ten days
            ' ago to today.
            Sql.Append("select max(t.tolerancia) as maior_tolerancia from (select s.bloquear_tolerancia as tolerancia from servicos s union all select ps.bloquear_tolerancia from pessoas_servicos ps) t")
            Dim DtTol As DataTable = contas.RetornaTabela(Sql.ToString, 0, False)
            Try
               If DtTol.Rows.Count > 0 AndAlso DtTol.Rows(0).Item("maior_tolerancia") IsNot DBNull.Value Then
                  MaiorTolerancia = CInt(DtTol.Rows(0).Item("maior_tolerancia"))
               End If
            Finally
               If DtTol IsNot Nothing Then
                  DtTol.Dispose()
               End If
            End Try
            ' The added rows come after the date-ordered query rows, so the loop sees generated
            ' accounts in due-date order first and then the pending ones.
            TestaContasNaoGeradas(PessoaID, -MaiorTolerancia, Dt1)
            Dim Row As DataRow
            For Each Row In Dt1.Rows
               ' Rechecked because the appended pending accounts can fall on today, which must not
               ' count as overdue here.
               If CBool(Row("quitado")) = False And CDate(Row("vencimento")) < Now.Date Then
                  data_vencimento = CDate(Row("vencimento"))

                  ' A contract with special values replaces the service's blocking flag and
                  ' tolerance entirely, with null treated as no block and zero days.
                  If Row("usa_valores_especiais") IsNot DBNull.Value AndAlso CBool(Row("usa_valores_especiais")) = True Then
                     'Se tem acesso controlador por contrato, utiliza somente ele
                     bloquear_acesso = CBool(IIf(Row("bloquear_acesso") Is DBNull.Value, False, Row("bloquear_acesso")))
                     Tolerancia = CInt(IIf(Row("bloquear_tolerancia") Is DBNull.Value, 0, Row("bloquear_tolerancia")))
                  Else
                     bloquear_acesso = CBool(IIf(Row("sbloquear_acesso") Is DBNull.Value, False, Row("sbloquear_acesso")))
                     Tolerancia = CInt(IIf(Row("sbloquear_tolerancia") Is DBNull.Value, 0, Row("sbloquear_tolerancia")))
                  End If

                  ' The notice applies only while the grace period lasts: due on the 1st with
                  ' tolerance 5 qualifies through the 6th (1 + 5 >= 6) and stops on the 7th.
                  ' Accounts whose service does not block access never produce it.
                  If bloquear_acesso And data_vencimento.AddDays(Tolerancia) >= Now.Date Then
                     msg = RetornaMensagemVencida(VisualizadorAcessos, Verde, data_vencimento)
                     CorrigeMensagem(msg, data_vencimento)
                     Return msg
                  End If
               End If
            Next
         Finally
            If Dt1 IsNot Nothing Then
               Dt1.Dispose()
            End If
         End Try
      End If

      ' The window includes both ends; with 3 days and today the 10th, due dates from the 10th to
      ' the 13th are considered.
      If Temp.ExibirDiasAntesVencimento > 0 Then
         Dim data_vencimento_limite As Date = Now.Date.AddDays(Temp.ExibirDiasAntesVencimento)

         Sql.Length = 0
         Sql.Append("select c.vencimento, s.bloquear_acesso as sbloquear_acesso, s.bloquear_tolerancia as sbloquear_tolerancia, ")
         Sql.Append("ps.usa_valores_especiais, ps.bloquear_acesso, ps.bloquear_tolerancia, c.quitado ")
         Sql.Append("from contas_receber c ")
         Sql.Append("inner join servicos s on c.servico_id = s.id ")
         Sql.Append("left join pessoas_servicos ps on ps.pessoa_id = c.pessoa_id and ps.servico_id = c.servico_id ")
         Sql.Append("where c.pessoa_id = " & PessoaID.ToString & " and c.vencimento >= " & contas.DataSQL(Now.Date) & " and c.vencimento <= " & contas.DataSQL(data_vencimento_limite) & " order by c.vencimento")

         Dim Dt2 As DataTable = contas.RetornaTabela(Sql.ToString, 0, False)

         Try
            TestaContasNaoGeradas(PessoaID, Temp.ExibirDiasAntesVencimento, Dt2)

            For Each Row As DataRow In Dt2.Rows
               ' Rechecks the window because pending accounts appended by TestaContasNaoGeradas
               ' are not filtered by the query.
               If CBool(Row("quitado")) = False And CDate(Row("vencimento")) >= Now.Date And CDate(Row("vencimento")) <= data_vencimento_limite Then
                  data_vencimento = CDate(Row("vencimento"))

                  If Row("usa_valores_especiais") IsNot DBNull.Value AndAlso CBool(Row("usa_valores_especiais")) = True Then
                     'Se tem acesso controlador por contrato, utiliza somente ele
                     bloquear_acesso = CBool(IIf(Row("bloquear_acesso") Is DBNull.Value, False, Row("bloquear_acesso")))
                  Else
                     bloquear_acesso = CBool(IIf(Row("sbloquear_acesso") Is DBNull.Value, False, Row("sbloquear_acesso")))
                  End If

                  ' Only the earliest unpaid account whose service or contract blocks access
                  ' produces an upcoming-due notice.
                  If bloquear_acesso Then
                     msg = RetornaMensagemAVencer(VisualizadorAcessos, Verde, data_vencimento)
                     Return msg
                  End If
               End If
            Next
         Finally
            If Dt2 IsNot Nothing Then
               Dt2.Dispose()
            End If
         End Try
      End If

      Return String.Empty
   End Function

   ''' <summary>
   ''' Access-viewer callers always get the fixed translated overdue sentence and Verde False;
   ''' others get the configured tolerance message, or "Vencido em" plus the day/month when none is
   ''' set.
   ''' </summary>
   Private Function RetornaMensagemVencida(VisualizadorAcessos As Boolean, ByRef Verde As Boolean, data_vencimento As Date) As String
      Dim config As stuCONFIG_AVISOS = Me.RetornaConfigAvisosVencimento

      Dim msg As String
      If VisualizadorAcessos = True Then
         Verde = False
         msg = minhaSESSAO.TraduzPalavra("Você possui contas em aberto desde <data:dd/mm/yyyy>, consulte o setor financeiro.", False, False)
      Else
         If String.IsNullOrEmpty(config.MsgDentroTolerancia) = True Then
            msg = minhaSESSAO.TraduzPalavra("Vencido em", False, False) & " <data:dd/mm>"
         Else
            msg = config.MsgDentroTolerancia
         End If
      End If

      CorrigeMensagem(msg, data_vencimento)

      Return msg
   End Function

   ''' <summary>
   ''' Mirrors RetornaMensagemVencida for upcoming dues, but the access-viewer path sets Verde True
   ''' and includes the day count via the &lt;dias&gt; placeholder.
   ''' </summary>
   Private Function RetornaMensagemAVencer(VisualizadorAcessos As Boolean, ByRef Verde As Boolean, data_vencimento As Date) As String
      Dim config As stuCONFIG_AVISOS = Me.RetornaConfigAvisosVencimento

      Dim msg As String
      If VisualizadorAcessos = True Then
         Verde = True
         msg = minhaSESSAO.TraduzPalavra("Próximo vencimento em <dias> dias, em <data:dd/mm/yyyy>.", False, False)
      Else
         If String.IsNullOrEmpty(config.MsgAntesVencimento) = True Then
            msg = minhaSESSAO.TraduzPalavra("Vencimento", False, False) & " <data:dd/mm>"
         Else
            msg = config.MsgAntesVencimento
         End If
      End If

      CorrigeMensagem(msg, data_vencimento)

      Return msg
   End Function

   ''' <summary>
   ''' Only the first "&lt;data:...&gt;" and the first "&lt;dias&gt;" are replaced; the search
   ''' ignores case. The text between "&lt;data:" and the next "&gt;" becomes a .NET date format.
   ''' </summary>
   Private Sub CorrigeMensagem(ByRef msg As String, data As Date)
      Dim p2 As Integer
      Dim p1 As Integer = msg.ToLower.IndexOf("<data:")
      If p1 <> -1 Then
         p2 = msg.Substring(p1).IndexOf(">")
         If p2 <> -1 Then
            p2 = p1 + p2
            Dim formato As String = msg.Substring(p1 + "<data:".Length, p2 - (p1 + "<data:".Length))
            ' Lowercase m means minutes in .NET date formats, so "dd/mm" becomes "dd/MM"; 5 March
            ' then prints "05/03".
            formato = formato.Replace("m", "M")   'Minutos
            msg = msg.Substring(0, p1) & data.ToString(formato) & msg.Substring(p2 + 1)
         End If
      End If

      p1 = msg.ToLower.IndexOf("<dias>")
      If p1 <> -1 Then
         p2 = p1 + "<dias>".Length
         ' The day count has no sign, so an account due in 3 days and one 3 days overdue both
         ' print "3".
         msg = msg.Substring(0, p1) & System.Math.Abs((Now.Date - data).Days).ToString & msg.Substring(p2)
      End If
   End Sub

   ''' <summary>
   ''' A negative QuantidadeDias searches backwards from today, a positive one forwards; either
   ''' range ends or starts at today.
   ''' </summary>
   Private Sub TestaContasNaoGeradas(PessoaID As Integer, QuantidadeDias As Integer, ByRef dtCONTAS As DataTable)
      Dim Contas As New ContasReceber(minhaSESSAO)

      Dim xDataInicial As Date
      Dim xDataFinal As Date

      If QuantidadeDias < 0 Then
         xDataInicial = Now.Date.AddDays(QuantidadeDias)
         xDataFinal = Now.Date
      Else
         xDataInicial = Now.Date
         xDataFinal = Now.Date.AddDays(QuantidadeDias)
      End If

      Dim Gerar() As ContasReceber.stuCONTA_GERAR = Contas.RetornaContasGerar(PessoaID, False, xDataInicial, xDataFinal)

      For Each Cr In Gerar
         ' dtCONTAS must already carry the columns of the account queries above, since each
         ' pending account is written into a new row of that table.
         Dim DRow As DataRow = dtCONTAS.NewRow

         DRow("vencimento") = Cr.ContaReceber.Vencimento
         DRow("sbloquear_acesso") = Cr.BloquearAcesso
         DRow("sbloquear_tolerancia") = Cr.BloquearTolerancia
         ' Marking the row as not using special values makes the caller read the service-level
         ' blocking settings copied from the pending account.
         DRow("usa_valores_especiais") = False
         DRow("bloquear_acesso") = False
         DRow("bloquear_tolerancia") = 0
         DRow("quitado") = False

         dtCONTAS.Rows.Add(DRow)
      Next
   End Sub
End Class
