' Decides the online access response and whether a training sheet prints, using schedule, limit
' and print settings read from the database. TestaHorario finds the schedule item that covers the
' access time, applies access-count limits and direction blocks, then may hand off to
' TestaIntervaloCurto for a minimum-interval check. ValidarImpressaoFichaTreino checks equipment,
' direction and once-per-day rules from stCONFIGIMPRESSAO. All message texts come from the shared
' dtMSG_ONLINE table: each lookup sets its DefaultView RowFilter and reads the first row. Results
' go into the ByRef response structure that callers pass in.
Imports Galnelia.Comum, Galnelia.Academia, System.Threading, Galnelia.DBA, System.ServiceModel, System.Drawing, System.IO

Partial Public Class ComunicacaoOnline
    Implements Galnelia.Comum.IWCFServicoOnline

    Private Function ValidarImpressaoFichaTreino(ByVal IDPessoa As Integer, ByVal IDEquipamento As Integer, ByVal TipoRespostaOnline As Galnelia.Comum.TiposRespostaOnline, ByVal xQUERY As Galnelia.Comum.Consultas) As Boolean
        If Not Me.stCONFIGIMPRESSAO.TodosEquipamentos AndAlso Not Me.stCONFIGIMPRESSAO.ListaEspecifica.Contains(IDEquipamento) Then Return False

        ' Only Entrada and Saida responses are filtered. An entry response fails when the setting
        ' is exit-only, and the reverse. Any other response type, such as AmbosOsLados, passes.
        If Me.stCONFIGIMPRESSAO.Sentido <> ConfigImpressaoFicha.TipoSentido.Todos Then
            If TipoRespostaOnline = TiposRespostaOnline.Entrada And Me.stCONFIGIMPRESSAO.Sentido = ConfigImpressaoFicha.TipoSentido.Saida Then Return False
            If TipoRespostaOnline = TiposRespostaOnline.Saida And Me.stCONFIGIMPRESSAO.Sentido = ConfigImpressaoFicha.TipoSentido.Entrada Then Return False
        End If

        ' Unless the setting is to print on every access, any confirmed, non-denied access already
        ' recorded for the person today blocks printing. The check uses the machine's current
        ' date, not the access date.
        If Me.stCONFIGIMPRESSAO.Acesso <> ConfigImpressaoFicha.TipoAcesso.ACadaAcesso Then
            If xQUERY.TemRegistros("SELECT id FROM eventos_acessos WHERE pessoa_id = " & IDPessoa.ToString & " AND negado = " & xQUERY.BooleanSQL(False) & " AND confirmado = " & xQUERY.BooleanSQL(True) & " AND data = " & xQUERY.DataSQL(Now.Date).ToString, 0) Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Starts from a denial with the out-of-schedule message. Only a schedule item that covers the
    ''' access time can turn this into an allowed response, which limits, direction blocks and the
    ''' interval test may then revoke.
    ''' </summary>
    Private Sub TestaHorario(ByVal IDHorario As Integer, ByVal IDPessoa As Integer, ByVal DataHora As Date,
                                ByVal IDEquipamento As Integer, ByVal Funcao As Byte, ByVal Saida As Boolean, ByRef RespostaOnline As stuRESPOSTA_ONLINE)
        Dim xQUERY As New Consultas(Me.minhaSESSAO)
        Dim xSQL As String = ""
        Dim dtITENS As DataTable, dtGRUPO As DataTable, dtDADOS As DataTable
        Dim ciclo As Integer, ciclo_atual As Integer, dias_decorrido_ciclo As Integer
        Dim contador_ciclos As Integer
        Dim dia_escala As Integer, DataJusta As Date, EscalaData As Date, EscalaTamanho As Integer
        Dim xITENS As New HorariosItens(Me.minhaSESSAO)
        Dim xLigacoes As String
        Try
            RespostaOnline.Liberacao = TiposRespostaOnline.Negado

            ' If no message row has this name, DefaultView(0) throws, and the Catch below reports
            ' the error through the event.
            Me.dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Fora_Horario'"
            RespostaOnline.Mensagem = Me.dtMSG_ONLINE.DefaultView(0).Item("valor").ToString

            ' A function code of 255 keeps the schedule passed in. Any other code looks up the
            ' schedule tied to that function for the person, and the passed value is kept when
            ' none is found.
            If Funcao <> 255 Then
                Using dtFUNCAO As DataTable = xQUERY.RetornaTabela("select phf.horario_id from pessoas_hor_funcoes phf, equipamentos_funcoes f where phf.pessoa_id = " & IDPessoa.ToString & " and f.id = phf.funcao_id and f.codigo = " & Funcao.ToString, 0, False)
                    If dtFUNCAO.Rows.Count > 0 Then
                        IDHorario = dtFUNCAO.Rows(0).Item("horario_id")
                    End If
                End Using
            End If

            ' A null scale length stays 0, which selects the weekly branch below. A null scale
            ' date stays at the Date default.
            xQUERY.PreparaSelectComando("SELECT escala_tamanho, escala_data from horarios where id = @horario_id", 0)
            xQUERY.Insere_Parametro("@horario_id", IDHorario, TiposCampos.Inteiro)
            dtDADOS = xQUERY.RetornaSelectComando()

            If Not IsDBNull(dtDADOS.Rows(0).Item("escala_tamanho")) Then EscalaTamanho = dtDADOS.Rows(0).Item("escala_tamanho")
            If Not IsDBNull(dtDADOS.Rows(0).Item("escala_data")) Then EscalaData = dtDADOS.Rows(0).Item("escala_data")
            dtDADOS.Dispose()

            If EscalaTamanho = 0 Then
                ' Weekly schedule: items are filtered on the weekday column that Horario_semana
                ' builds for the date, and ordered by start time.
                xSQL = "SELECT HORARIOS_ITENS.* from horarios,horarios_itens WHERE horarios_itens.horario_id =  horarios.id AND horarios.id = " & IDHorario & " AND " & Comum.modPUBLICO.Horario_semana(DataHora.Date, Me.minhaSESSAO) & " = " & xQUERY.BooleanSQL(True) & " order by INICIO"
            Else
                ' Rotating scale: counts the days since the scale's start date to find the
                ' position in the scale.
                dias_decorrido_ciclo = (DataHora.Date - EscalaData).Days

                ' Example: with a 4-day scale, 10 days after the start gives 10 Mod 4 + 1 = day 3.
                ' For one day before the start, VB's Mod gives -1, so the result is 0, and the
                ' next line turns it into 4 + 0 = day 4.
                dia_escala = (dias_decorrido_ciclo Mod EscalaTamanho) + 1
                If dias_decorrido_ciclo < 0 Then dia_escala = EscalaTamanho + dia_escala

                ' Each distinct cycle comes with dias_escala, the number of consecutive scale days
                ' it covers. The cycles are laid end to end in cycle order.
                xSQL = "select distinct ciclo, dias_escala from horarios_itens where horario_id = " & IDHorario & " order by ciclo"
                dtGRUPO = xQUERY.RetornaTabela(xSQL, 0, False)
                ' The first cycle is the fallback when the loop runs out of cycles before reaching
                ' the scale day.
                ciclo = 1 : ciclo_atual = dtGRUPO.Rows(0).Item("ciclo") : contador_ciclos = 0
                ' Walks scale days 1..EscalaTamanho and moves to the next cycle row once the
                ' current one's days are used. Example: cycle A lasts 2 days and B lasts 3. For
                ' day 4, i=3 resets ciclo to 1 on row B, and i=4 matches, so B is chosen.
                For i As Integer = 1 To EscalaTamanho
                    If contador_ciclos >= dtGRUPO.Rows.Count Then Exit For
                    If ciclo > CInt(dtGRUPO.Rows(contador_ciclos).Item("dias_escala")) Then ciclo = 1 : contador_ciclos += 1
                    If i = dia_escala Then
                        ciclo_atual = dtGRUPO.Rows(contador_ciclos).Item("ciclo")

                        Exit For
                    End If

                    ciclo += 1
                Next
                dtGRUPO.Dispose()

                xSQL = "SELECT HORARIOS_ITENS.* from horarios_itens WHERE horario_id = " & IDHorario & " AND horarios_itens.ciclo = " & ciclo_atual & " order by inicio"
            End If

            dtITENS = xQUERY.RetornaTabela(xSQL, 0, False)

            'O trecho abaixo serve para saber se temos algum tempo mínimo no horário
            Dim TemTminimo As Boolean = False
            ' If any item of the day defines a minimum time, the short-interval test runs later
            ' for the matching item.
            For Each dtROW As DataRow In dtITENS.Rows
                If dtROW("t_minimo_tempo") IsNot DBNull.Value Then
                    TemTminimo = True
                    Exit For
                End If
            Next

            Dim objLUGARES() As String

            For j As Integer = 0 To dtITENS.Rows.Count - 1
                ' Compares minutes since midnight, with both ends inclusive. Items are in start
                ' order, the first covering item decides, and the Exit For below stops the search.
                If Comum.modPUBLICO.Minutos(dtITENS.Rows(j).Item("Inicio")) <= Comum.modPUBLICO.Minutos(DataHora.ToString("HH:mm")) AndAlso Comum.modPUBLICO.Minutos(dtITENS.Rows(j).Item("fim")) >= Comum.modPUBLICO.Minutos(DataHora.ToString("HH:mm")) Then ' Está no horário

                    ' Inside a window the access is allowed both ways and the message is cleared,
                    ' before the limits and blocks are checked.
                    RespostaOnline.Liberacao = TiposRespostaOnline.AmbosOsLados : RespostaOnline.Mensagem = ""

                    ' Linked equipment comes back as a parenthesized, comma-separated id list, or
                    ' as an empty string when there is none.
                    xLigacoes = xITENS.RetornaLigacoesEquipamentos(dtITENS.Rows(j).Item("id"))

                    Dim CompEquipamento As Boolean = True

                    ' With linked equipment, limits are counted only when this equipment is in the
                    ' list. Otherwise the access stays allowed without a limit check.
                    If Not String.IsNullOrEmpty(xLigacoes) Then
                        CompEquipamento = False
                        objLUGARES = xLigacoes.Replace("(", "").Replace(")", "").Replace(" ", "").Split(",")

                        For Each lugar In objLUGARES
                            If IDEquipamento = Integer.Parse(lugar) Then
                                CompEquipamento = True
                                Exit For
                            End If
                        Next

                        ' The same list becomes an SQL IN filter, so counts include only accesses
                        ' made on the linked equipment.
                        xLigacoes = " and equipamento_id in " & xLigacoes
                    End If

                    ' A null or zero limit_acessos means no limit applies.
                    If CompEquipamento AndAlso Not IsDBNull(dtITENS.Rows(j).Item("limite_acessos")) AndAlso CInt(dtITENS.Rows(j).Item("limite_acessos")) <> 0 Then
                        Select Case CInt(dtITENS.Rows(j).Item("tipo_limite"))
                            Case TipoLimiteItemHorario.Diario 'Diário
                                ' Daily: confirmed, non-denied accesses by the person on this date
                                ' whose time in seconds falls inside the item window.
                                xSQL = "SELECT count(id) FROM eventos_acessos where confirmado = " & xQUERY.BooleanSQL(True) & " AND negado = " & xQUERY.BooleanSQL(False) & " and pessoa_id = " & IDPessoa & " and data = " & xQUERY.DataSQL(DataHora.Date) & " and hora >= " & Comum.modPUBLICO.Segundos(dtITENS.Rows(j).Item("inicio")) & " and hora <= " & Comum.modPUBLICO.Segundos(dtITENS.Rows(j).Item("fim")) & xLigacoes
                            Case TipoLimiteItemHorario.Semanal 'Semanal
                                ' Weeks start on Monday. Sunday (Weekday 1) goes back 6 days.
                                ' Other days go back Weekday-2 days; for example, Wednesday (4)
                                ' goes back 2 days.
                                If Weekday(DataHora, FirstDayOfWeek.Sunday) = 1 Then
                                    DataJusta = DataHora.Date.AddDays(-6)
                                Else
                                    DataJusta = DataHora.Date.AddDays(-1 * (Weekday(DataHora, FirstDayOfWeek.Sunday) - 2))
                                End If

                                xSQL = "SELECT count(id) FROM eventos_acessos where confirmado = " & xQUERY.BooleanSQL(True) & " AND negado = " & xQUERY.BooleanSQL(False) & " and pessoa_id = " & IDPessoa & " and (data BETWEEN " & xQUERY.DataSQL(DataJusta.Date) & " AND " & xQUERY.DataSQL(DataHora.Date) & ")" & " and hora >= " & Comum.modPUBLICO.Segundos(dtITENS.Rows(j).Item("inicio")) & " and hora <= " & Comum.modPUBLICO.Segundos(dtITENS.Rows(j).Item("fim")) & xLigacoes
                            Case TipoLimiteItemHorario.Mensal 'Mensal
                                ' First of the month: on day 15 this adds -14 days.
                                DataJusta = DataHora.Date.AddDays(-1 * DataHora.Day + 1)
                                xSQL = "SELECT count(id) FROM eventos_acessos where confirmado = " & xQUERY.BooleanSQL(True) & " AND negado = " & xQUERY.BooleanSQL(False) & " and pessoa_id = " & IDPessoa & " and (data BETWEEN " & xQUERY.DataSQL(DataJusta.Date) & " AND " & xQUERY.DataSQL(DataHora.Date) & ")" & " and hora >= " & Comum.modPUBLICO.Segundos(dtITENS.Rows(j).Item("inicio")) & " and hora <= " & Comum.modPUBLICO.Segundos(dtITENS.Rows(j).Item("fim")) & xLigacoes

                            ' Counts distinct earlier days this week with an access in the window,
                            ' so the limit caps days per week, not accesses. On a Monday the range
                            ' runs from Monday to Sunday, so the count is 0.
                            Case TipoLimiteItemHorario.PorDiaSemana 'Por dia
                                xSQL = ""
                                If Weekday(DataHora, FirstDayOfWeek.Sunday) = 1 Then
                                    DataJusta = DataHora.Date.AddDays(-6)
                                Else
                                    DataJusta = DataHora.Date.AddDays(-1 * (Weekday(DataHora, FirstDayOfWeek.Sunday) - 2))
                                End If

                                xSQL = " (SELECT distinct data FROM eventos_acessos where confirmado = " & xQUERY.BooleanSQL(True) & " AND negado = " & xQUERY.BooleanSQL(False) & " and pessoa_id = " & IDPessoa & " and (data BETWEEN " & xQUERY.DataSQL(DataJusta.Date) & " AND " & xQUERY.DataSQL(DataHora.Date.AddDays(-1)) & ")" & " and hora >= " & Comum.modPUBLICO.Segundos(dtITENS.Rows(j).Item("inicio")) & " and hora <= " & Comum.modPUBLICO.Segundos(dtITENS.Rows(j).Item("fim")) & xLigacoes & ")"
                                xSQL = "select count(x.data) from " & xSQL & " x"
                        End Select

                        dtDADOS = xQUERY.RetornaTabela(xSQL, 0, False)

                        ' Reaching the limit denies: with limit 2 and a count of 2, the response
                        ' becomes a denial with the limit message.
                        If CInt(dtDADOS.Rows(0).Item(0)) >= CInt(dtITENS.Rows(j).Item("limite_acessos")) Then
                            RespostaOnline.Liberacao = TiposRespostaOnline.Negado
                            Me.dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Acesso_Limit'"
                            RespostaOnline.Mensagem = Me.dtMSG_ONLINE.DefaultView(0).Item("valor").ToString
                        End If

                        dtDADOS.Dispose()
                    End If

                    ' liberar 1 blocks exits and 2 blocks entries inside this window. These checks
                    ' run after the limit check, so their message replaces the limit message.
                    If Not dtITENS.Rows(j).Item("liberar") Is DBNull.Value AndAlso CInt(dtITENS.Rows(j).Item("liberar")) > 0 Then
                        If CInt(dtITENS.Rows(j).Item("liberar")) = 1 And Saida Then
                            RespostaOnline.Liberacao = TiposRespostaOnline.Negado
                            Me.dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Saida_Neg'"
                            RespostaOnline.Mensagem = Me.dtMSG_ONLINE.DefaultView(0).Item("valor").ToString
                        ElseIf CInt(dtITENS.Rows(j).Item("liberar")) = 2 And Not Saida Then
                            RespostaOnline.Liberacao = TiposRespostaOnline.Negado
                            Me.dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Entrada_Neg'"
                            RespostaOnline.Mensagem = Me.dtMSG_ONLINE.DefaultView(0).Item("valor").ToString
                        End If

                    End If

                    'Teste de intervalo curto
                    If RespostaOnline.Liberacao <> TiposRespostaOnline.Negado And TemTminimo Then
                        ' Runs only while the access is still allowed. It receives every item
                        ' loaded for the day, not only the matching one.
                        TestaIntervaloCurto(DataHora, IDPessoa, IDHorario, Saida, dtITENS, RespostaOnline)
                    End If
                    'Fim do teste de intervalo curto

                    Exit For
                End If
            Next

            ' The loop ends after the first covering item, so later overlapping items are never
            ' checked.
            dtITENS.Dispose()


        Catch ex As Exception
            ' Errors are reported through the event rather than thrown. The caller keeps whatever
            ' response state was set before the failure, which is at least the initial denial.
            RaiseEvent GerouException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Denies the access when too little time has passed since the person's latest confirmed,
    ''' non-denied access. It uses its own database connection and reads the item's rules from
    ''' dtHORARIOS.
    ''' </summary>
    Private Sub TestaIntervaloCurto(ByVal DataHora As Date, ByVal IDPessoa As Integer, ByVal IDHorario As Integer, ByVal Saida As Boolean, ByVal dtHORARIOS As DataTable, ByRef RespostaOnline As stuRESPOSTA_ONLINE)

        Dim stAcesso As New Acessos.stuACESSO
        Dim stHorarioItem As New HorariosItens.stuHORARIOITENS

        Dim sbSQL As New System.Text.StringBuilder, objBanco As IDBConnection = Cria_Database(Me.minhaSESSAO)
        Dim xHoraBase As String
        Dim xTempoAnterior As Date

        ' Newest first, by date and then time, and only the first row is used, so this is the
        ' latest access on or before the access date.
        sbSQL.Append("select id, hora, data, tipo_acesso from eventos_acessos where pessoa_id = ")
        sbSQL.Append(IDPessoa.ToString)
        sbSQL.Append(" and negado = ")
        sbSQL.Append(objBanco.BooleanSQL(False))
        sbSQL.Append(" and confirmado = ")
        sbSQL.Append(objBanco.BooleanSQL(True))
        sbSQL.Append(" and data <= ")
        sbSQL.Append(objBanco.DataSQL(DataHora.Date))
        sbSQL.Append(" order by data desc, hora desc ")

        Dim dtACESSOS As DataTable = objBanco.RetornaTabela(sbSQL.ToString, 1)

        ' With no earlier access there is nothing to measure, so the response is left unchanged.
        If dtACESSOS.Rows.Count = 0 Then Exit Sub

        stAcesso.Hora = dtACESSOS.Rows(0).Item("hora")
        stAcesso.Data = dtACESSOS.Rows(0).Item("data")
        stAcesso.TipoAcesso = dtACESSOS.Rows(0).Item("tipo_acesso")

        ' The HH:mm part of the previous access time is compared as text with the items' inicio
        ' and fim. Zero-padded HH:mm strings sort in the same order as the times they hold.
        xHoraBase = HoraSegundos(stAcesso.Hora).Substring(0, 5)

        ' Takes the rules from the item whose window holds the previous access. If that item has
        ' no minimum time, or no item matches, the structure keeps its defaults.
        For Each dtROW As DataRow In dtHORARIOS.Rows
            If Not dtROW("inicio") Is DBNull.Value And Not dtROW("fim") Is DBNull.Value Then
                If xHoraBase >= dtROW("inicio").ToString And xHoraBase <= dtROW("fim").ToString Then
                    stHorarioItem.Inicio = dtROW("inicio").ToString
                    stHorarioItem.Fim = dtROW("fim").ToString

                    If dtROW("t_minimo_tempo") Is DBNull.Value Then
                        Exit For
                    End If

                    stHorarioItem.TMinimoTempo = dtROW("t_minimo_tempo")
                    stHorarioItem.TMinimoSentido = dtROW("t_minimo_sentido")
                    stHorarioItem.TMinimoForaFaixa = dtROW("t_minimo_fora_faixa")

                    Exit For
                End If
            End If
        Next

        ' Rebuilds the previous access as a full timestamp from its date and the HH:mm:ss text,
        ' using the hour, minute and second substrings.
        xTempoAnterior = New Date(stAcesso.Data.Year, stAcesso.Data.Month, stAcesso.Data.Day, HoraSegundos(stAcesso.Hora).Substring(0, 2), HoraSegundos(stAcesso.Hora).Substring(3, 2), HoraSegundos(stAcesso.Hora).Substring(6, 2))

        Dim RestParaTeste As Boolean = False
        Dim RestString As Boolean = False

        ' When TMinimoForaFaixa is off, the rule applies only while the current time is inside the
        ' item window. When it is on, the rule applies at any time.
        If Not stHorarioItem.TMinimoForaFaixa Then
            If DataHora.ToString("HH:mm") >= stHorarioItem.Inicio And DataHora.ToString("HH:mm") <= stHorarioItem.Fim Then
                RestParaTeste = True
            End If
        Else
            RestParaTeste = True
        End If

        ' Direction-specific rules also require the previous access to lie inside the window. The
        ' pair must then be entry followed by exit (EntradaSaida) or exit followed by entry
        ' (SaidaEntrada); any other pair skips the check.
        If stHorarioItem.TMinimoSentido <> HorariosItens.TSentidoTempoMinimo.QualquerSentido And RestParaTeste = True Then
            If xHoraBase >= stHorarioItem.Inicio And xHoraBase <= stHorarioItem.Fim Then
                RestString = True
            Else
                RestString = False
            End If

            If RestString = True Then
                If stHorarioItem.TMinimoSentido = HorariosItens.TSentidoTempoMinimo.EntradaSaida Then
                    If stAcesso.TipoAcesso = TiposRegistroAcesso.Entrada And Saida Then 'Realizou marcações de entrada e saída consecutivas
                        RestParaTeste = True
                    Else
                        RestParaTeste = False
                    End If
                End If

                If stHorarioItem.TMinimoSentido = HorariosItens.TSentidoTempoMinimo.SaidaEntrada Then
                    If stAcesso.TipoAcesso = TiposRegistroAcesso.Saida And Not Saida Then 'Realizou marcações de saída e entrada consecutivas
                        RestParaTeste = True
                    Else
                        RestParaTeste = False
                    End If
                End If
            Else
                RestParaTeste = False
            End If
        End If

        If RestParaTeste Then
            ' Example: with a 10-minute minimum, a previous access at 08:00:00 and the current one
            ' at 08:07 are 7 minutes apart, which is less than 10, so the access is denied with
            ' the short-interval message.
            If (DataHora - xTempoAnterior).TotalMinutes < stHorarioItem.TMinimoTempo Then
                RespostaOnline.Liberacao = TiposRespostaOnline.Negado
                Me.dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Interv_curto'"
                RespostaOnline.Mensagem = Me.dtMSG_ONLINE.DefaultView(0).Item("valor").ToString
            End If
        End If

    End Sub

End Class
