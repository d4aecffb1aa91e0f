' Loads one stored schedule and its item rows into an edit form, and prepares that form's grid and
' option lists when it opens. The Load handler runs Ajusta_Tela. It adds the columns of dtITENS,
' binds the table to dgvGRADE, fills the combo boxes and binds the equipment list. Carrega_dados
' then looks up the schedule and adds one dtITENS row per stored item, so those columns must exist
' before it runs. The loaded id is kept in xID_HORARIO, and closing the form disposes dtITENS.
Imports Galnelia.Academia
Imports Galnelia.Academia.HorariosItens
Imports Galnelia.Comum
Imports Galnelia.Comum.Usuarios
Imports Galnelia.Comum.RestricoesCadastros

Partial Public Class frmHORARIO_DADOS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the form from schedule xID: header fields first, then one grid row per HORARIOS_ITENS
    ''' record, then the audit fields and the save permission. Each grid row holds display text plus
    ''' the full item structure and the equipment ids in hidden columns.
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim objHorarios As New Academia.Horarios(DLLSessao)
        Dim stuHORARIO As New Horarios.stuHORARIO
        Dim objCONSULTAS As New Consultas(DLLSessao)
        Dim dtsHORARIOS_ITENS As New DataTable
        Dim objHORARIOS_ITENS As New HorariosItens(DLLSessao)
        Dim objUSUARIOS As New Usuarios(DLLSessao)
        Dim stuHORARIOITENS As New stuHORARIOITENS


        ' When LocalizarHorario returns False the whole block is skipped, so xID_HORARIO, the
        ' fields and the grid keep their earlier contents and only the cursor is reset.
        If objHorarios.LocalizarHorario(xID, stuHORARIO) Then
            xID_HORARIO = xID
            txtNOME.Text = stuHORARIO.Nome

            ' An EscalaData other than the default marks the schedule as "Escala" (cboTIPO index
            ' 1, as filled in Ajusta_Tela). That index later decides whether each item's day text
            ' comes from weekday flags or from DIAS_ESCALA.
            If stuHORARIO.EscalaData <> Nothing Then
                cboTIPO.SelectedIndex = 1
                mskDATA.Text = stuHORARIO.EscalaData.ToString("dd/MM/yyyy")
            Else
                cboTIPO.SelectedIndex = 0
            End If

            ' Clearing first keeps a reload from adding duplicate rows and restarts the 1-based
            ' index numbering.
            dtITENS.Rows.Clear()

            ' Items come ordered by cycle and then start time, and the index column numbers them
            ' in that order.
            dtsHORARIOS_ITENS = objCONSULTAS.RetornaTabela("SELECT ID, HORARIO_ID, SEG, TER, QUA, QUI, SEX, SAB, DOM, FER,INICIO, FIM, LIMITE_ACESSOS, TIPO_LIMITE, DIAS_ESCALA, CICLO, LIBERAR, " & _
                                                    "T_MINIMO_FORA_FAIXA, T_MINIMO_TEMPO, T_MINIMO_SENTIDO " & _
                                                    "FROM HORARIOS_ITENS WHERE HORARIO_ID = " & xID_HORARIO.ToString & " order by ciclo, inicio")

            ' A single builder is reused for every item and emptied at the start of each pass.
            Dim TextoDiasSemana As New Text.StringBuilder

            For Each linha As DataRow In dtsHORARIOS_ITENS.Rows
                Dim dsrItem As DataRow
                Dim xLimite_Acessos As String
                Dim dblTIPO As Double
                Dim xItens_Equipamentos As String
                Dim strItens_Equipamentos() As String


                ' The same stuHORARIOITENS variable serves every row, so a field that a branch
                ' does not assign keeps the previous row's value. In scale mode the weekday flags
                ' are never set, and in normal mode DiasEscala is never set.
                stuHORARIOITENS.HorarioID = xID_HORARIO 'Horário
                stuHORARIOITENS.Inicio = linha("inicio").ToString 'Início
                stuHORARIOITENS.Fim = linha("fim").ToString 'Fim

                ' A null limite_acessos turns into "" through ToString and is stored as 0, which
                ' later shows as "Livre".
                If linha("limite_acessos").ToString <> "" Then 'Limite de Acessos
                    stuHORARIOITENS.LimiteAcessos = linha("limite_acessos")
                Else
                    stuHORARIOITENS.LimiteAcessos = 0
                End If

                If linha("ciclo") IsNot DBNull.Value Then
                    stuHORARIOITENS.Ciclo = linha("ciclo")
                Else
                    stuHORARIOITENS.Ciclo = 1
                End If

                ' Codes 0 to 3 map to daily, weekly, monthly and per weekday. Any other code
                ' leaves TipoLimite as the previous row set it.
                dblTIPO = Val(linha("tipo_limite"))
                If dblTIPO = 0 Then
                    stuHORARIOITENS.TipoLimite = TipoLimiteItemHorario.Diario
                ElseIf dblTIPO = 1 Then
                    stuHORARIOITENS.TipoLimite = TipoLimiteItemHorario.Semanal
                ElseIf dblTIPO = 2 Then
                    stuHORARIOITENS.TipoLimite = TipoLimiteItemHorario.Mensal 'Limite de Acessos
                ElseIf dblTIPO = 3 Then
                    stuHORARIOITENS.TipoLimite = TipoLimiteItemHorario.PorDiaSemana 'Limite de Acessos
                End If

                TextoDiasSemana.Remove(0, TextoDiasSemana.Length)

                ' In normal mode each true flag appends its translated abbreviation and a comma.
                ' For example, Seg and Qua give "Seg,Qua," before trimming.
                If cboTIPO.SelectedIndex = 0 Then
                    stuHORARIOITENS.Segunda = linha("seg")
                    stuHORARIOITENS.Terca = linha("ter")
                    stuHORARIOITENS.Quarta = linha("qua")
                    stuHORARIOITENS.Quinta = linha("qui")
                    stuHORARIOITENS.Sexta = linha("sex")
                    stuHORARIOITENS.Sabado = linha("sab")
                    stuHORARIOITENS.Domingo = linha("dom")
                    stuHORARIOITENS.Feriado = linha("fer")

                    If stuHORARIOITENS.Segunda Then
                        TextoDiasSemana.Append(modPRINCIPAL.DLLSessao.TraduzPalavra("Seg") & ",")
                    End If
                    If stuHORARIOITENS.Terca Then
                        TextoDiasSemana.Append(modPRINCIPAL.DLLSessao.TraduzPalavra("Ter") & ",")
                    End If
                    If stuHORARIOITENS.Quarta Then
                        TextoDiasSemana.Append(modPRINCIPAL.DLLSessao.TraduzPalavra("Qua") & ",")
                    End If
                    If stuHORARIOITENS.Quinta Then
                        TextoDiasSemana.Append(modPRINCIPAL.DLLSessao.TraduzPalavra("Qui") & ",")
                    End If
                    If stuHORARIOITENS.Sexta Then
                        TextoDiasSemana.Append(modPRINCIPAL.DLLSessao.TraduzPalavra("Sex") & ",")
                    End If
                    If stuHORARIOITENS.Sabado Then
                        TextoDiasSemana.Append(modPRINCIPAL.DLLSessao.TraduzPalavra("Sáb") & ",")
                    End If
                    If stuHORARIOITENS.Domingo Then
                        TextoDiasSemana.Append(modPRINCIPAL.DLLSessao.TraduzPalavra("Dom") & ",")
                    End If
                    If stuHORARIOITENS.Feriado Then
                        TextoDiasSemana.Append(modPRINCIPAL.DLLSessao.TraduzPalavra("Fer") & ",")
                    End If

                    ' Drops the trailing comma. The length check stops Remove from being called at
                    ' position -1 when no day is flagged.
                    If Not TextoDiasSemana.Length = 0 Then
                        TextoDiasSemana.Remove(TextoDiasSemana.Length - 1, 1)
                    End If
                Else
                    ' In scale mode the text becomes, for example, "5 dia(s)" with the word
                    ' translated. A null value leaves the text empty and DiasEscala at 0.
                    If Not linha("dias_escala") Is DBNull.Value Then
                        stuHORARIOITENS.DiasEscala = Short.Parse(linha("dias_escala").ToString)
                        TextoDiasSemana.Append(linha("dias_escala").ToString)
                        TextoDiasSemana.Append(" ")
                        TextoDiasSemana.Append(modPRINCIPAL.DLLSessao.TraduzPalavra("dia") & "(s)")
                    Else
                        stuHORARIOITENS.DiasEscala = 0
                    End If
                End If

                ' Only t_minimo_tempo is tested for null. When it has a value, the direction and
                ' the out-of-range flag are read as well. When it is null, all three fall back to
                ' none, any direction and False.
                If Not IsDBNull(linha("t_minimo_tempo")) Then
                    stuHORARIOITENS.TMinimoTempo = CUInt(linha("t_minimo_tempo"))
                    stuHORARIOITENS.TMinimoSentido = CByte(linha("t_minimo_sentido"))
                    stuHORARIOITENS.TMinimoForaFaixa = linha("t_minimo_fora_faixa")
                Else
                    stuHORARIOITENS.TMinimoTempo = 0
                    stuHORARIOITENS.TMinimoSentido = TSentidoTempoMinimo.QualquerSentido
                    stuHORARIOITENS.TMinimoForaFaixa = False
                End If

                ' Builds the limit text. For example, 3 with Semanal gives "3 por semana" with the
                ' phrase translated, and a limit of 0 gives the translated "Livre".
                xLimite_Acessos = ""
                If stuHORARIOITENS.LimiteAcessos <> 0 Then 'Monta a string de LImite de Acessos

                    Select Case stuHORARIOITENS.TipoLimite
                        Case TipoLimiteItemHorario.Diario
                            xLimite_Acessos = stuHORARIOITENS.LimiteAcessos & " " & DLLSessao.TraduzPalavra("por dia")
                        Case TipoLimiteItemHorario.Semanal
                            xLimite_Acessos = stuHORARIOITENS.LimiteAcessos & " " & DLLSessao.TraduzPalavra("por semana")
                        Case TipoLimiteItemHorario.Mensal
                            xLimite_Acessos = stuHORARIOITENS.LimiteAcessos & " " & DLLSessao.TraduzPalavra("por mês")
                        Case TipoLimiteItemHorario.PorDiaSemana
                            xLimite_Acessos = stuHORARIOITENS.LimiteAcessos & " " & DLLSessao.TraduzPalavra("dia(s) por semana")
                    End Select
                Else
                    xLimite_Acessos = DLLSessao.TraduzPalavra("Livre")
                End If
                ' The equipment text has its parentheses and spaces removed and is then split on
                ' commas. For example, "(4, 7)" becomes "4,7" and then {"4","7"}.
                xItens_Equipamentos = objHORARIOS_ITENS.RetornaLigacoesEquipamentos(linha("id")).Replace("(", "").Replace(")", "").Replace(" ", "")
                ' Reset on every pass: a local declared inside a VB loop without an initializer
                ' keeps its value across iterations, so an item with no equipment would otherwise
                ' inherit the previous item's array.
                strItens_Equipamentos = Nothing
                If Not String.IsNullOrEmpty(xItens_Equipamentos) Then
                    strItens_Equipamentos = xItens_Equipamentos.Split(","c)
                End If
                ' A null liberar defaults to releasing both sides.
                If linha("liberar") IsNot DBNull.Value Then
                    stuHORARIOITENS.Liberar = CShort(linha("liberar"))
                Else
                    stuHORARIOITENS.Liberar = TipoLiberar.Ambos
                End If

                'gera linha do datagrid
                dsrItem = dtITENS.NewRow
                ' Gives a 1-based position in load order, because the count is taken before the
                ' row is added.
                dsrItem.Item("index") = dtITENS.Rows.Count + 1
                dsrItem.Item("inicio") = stuHORARIOITENS.Inicio
                dsrItem.Item("fim") = stuHORARIOITENS.Fim
                dsrItem.Item("dias") = TextoDiasSemana.ToString
                dsrItem.Item("n_acessos") = xLimite_Acessos
                ' Keeps the whole item structure in a hidden column beside the display text.
                dsrItem.Item("estrutura") = stuHORARIOITENS
                dsrItem.Item("itens_equipamentos") = strItens_Equipamentos
                dsrItem.Item("ciclo") = stuHORARIOITENS.Ciclo

                dsrItem.Item("t_minimo_tempo") = stuHORARIOITENS.TMinimoTempo
                dsrItem.Item("t_minimo_fora_faixa") = stuHORARIOITENS.TMinimoForaFaixa
                dsrItem.Item("t_minimo_sentido") = stuHORARIOITENS.TMinimoSentido

                dtITENS.Rows.Add(dsrItem)

            Next

            ' The creation user and time are always shown. Alteration data is shown only when
            ' AlteracaoIDUsuario is nonzero, so otherwise txtALTERADO keeps whatever it held.
            txtINCLUIDO.Text = objUSUARIOS.RetornaNome(stuHORARIO.ControleReg.CriacaoIDUsuario) & " - " & stuHORARIO.ControleReg.CriacaoData.ToString("dd/MM/yyyy HH:mm:ss")

            If stuHORARIO.ControleReg.AlteracaoIDUsuario <> 0 Then
                txtALTERADO.Text = objUSUARIOS.RetornaNome(stuHORARIO.ControleReg.AlteracaoIDUsuario) & " - " & stuHORARIO.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")
            End If


            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")

            txtNOME.Focus()

            'Permissões usuário
            Dim objRestricoes As New RestricoesCadastros(DLLSessao)
            ' The save button is disabled when the current user has a restriction on altering
            ' schedule records.
            btnCONCLUIR.Enabled = Not objRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, TiposTelasCadastro.Horarios, TiposAcao.Alterar)
        End If

        ' Runs whether or not the schedule was found.
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Disposes the table bound to the grid and then forces a garbage collection.
    ''' </summary>
    Private Sub frmHORARIO_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        dtITENS.Dispose()
        GC.Collect()

    End Sub

    Private Sub frmHORARIO_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
    End Sub

    ''' <summary>
    ''' Order matters here. The dtITENS columns are added before binding, so the grid generates its
    ''' columns 0 to 10 in the order they were added, and the index-based settings below depend on
    ''' that order.
    ''' </summary>
    Private Sub Ajusta_Tela()
        'Traduzir controles da tela
        DLLSessao.TraduzTela(Me, ToolTip, False, False)
        Me.Top = 30
        Me.Left = 110
        ' Calls the checkbox's change handler with Nothing arguments so it runs once at load
        ' without a user click.
        chkATIVAR_T_MINIMO_CheckedChanged(Nothing, Nothing)

        With pnlITENS_EQUIPAMENTOS
            .Location = New Point(10, 10)
        End With


        With dtITENS
            ' Column lookups on a DataTable fall back to case-insensitive matching, so the
            ' lower-case "inicio" and "fim" used in Carrega_dados reach "Inicio" and "Fim".
            .Columns.Add("index", GetType(Integer))
            .Columns.Add("Inicio", GetType(String))
            .Columns.Add("Fim", GetType(String))
            .Columns.Add("Dias", GetType(String))
            .Columns.Add("n_acessos", GetType(String))
            .Columns.Add("estrutura", GetType(stuHORARIOITENS))
            .Columns.Add("itens_equipamentos", GetType(Object))
            .Columns.Add("ciclo", GetType(Short))

            .Columns.Add("t_minimo_tempo", GetType(UInteger))
            .Columns.Add("t_minimo_fora_faixa", GetType(String))
            .Columns.Add("t_minimo_sentido", GetType(TSentidoTempoMinimo))
        End With

        ' Only Inicio, Fim, Dias and n_acessos stay visible. Ciclo is hidden but given display
        ' position 0, and the rows are sorted ascending by it.
        With dgvGRADE
            .DataSource = dtITENS

            .Columns.Item(0).Visible = False

            .Columns.Item(1).Width = 60
            .Columns.Item(1).HeaderText = "Início"

            .Columns.Item(2).Width = 60
            .Columns.Item(2).HeaderText = "Fim"

            .Columns.Item(3).Width = 280
            .Columns.Item(3).HeaderText = "Dias"

            .Columns.Item(4).Width = 180
            .Columns.Item(4).HeaderText = "Limite de Acessos"

            .Columns.Item(5).Visible = False
            .Columns.Item(6).Visible = False

            .Columns.Item(7).DisplayIndex = 0
            .Columns.Item(7).HeaderText = "Ciclo"
            .Columns.Item(7).Visible = False
            .Columns.Item(7).Width = 50

            .Columns.Item(8).Visible = False
            .Columns.Item(9).Visible = False
            .Columns.Item(10).Visible = False

            .Sort(.Columns("ciclo"), System.ComponentModel.ListSortDirection.Ascending)
        End With

        ' The entries follow the same order as the tipo_limite codes 0 to 3 that Carrega_dados
        ' decodes.
        With Me.cboLIMITE
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(DLLSessao.TraduzPalavra("por dia"))
            .Items.Add(DLLSessao.TraduzPalavra("por semana"))
            .Items.Add(DLLSessao.TraduzPalavra("por mês"))
            .Items.Add(DLLSessao.TraduzPalavra("dia(s) por semana"))
            .EndUpdate()
        End With

        ' Index 0 is Normal and index 1 is Escala, the indexes Carrega_dados sets from EscalaData.
        With Me.cboTIPO
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(DLLSessao.TraduzPalavra("Normal"))
            .Items.Add(DLLSessao.TraduzPalavra("Escala"))
            .EndUpdate()
            .SelectedIndex = 0
        End With

        With Me.cboT_MINIMO_SENTIDO
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(DLLSessao.TraduzPalavra("Qualquer sentido"))
            .Items.Add(DLLSessao.TraduzPalavra("Entrada") & " - " & DLLSessao.TraduzPalavra("Saída"))
            .Items.Add(DLLSessao.TraduzPalavra("Saída") & " - " & DLLSessao.TraduzPalavra("Entrada"))
            .EndUpdate()
            .SelectedIndex = 0
        End With


        With Me.cboLIBERAR
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(DLLSessao.TraduzPalavra("Ambos Lados"))
            .Items.Add(DLLSessao.TraduzPalavra("Entrada"))
            .Items.Add(DLLSessao.TraduzPalavra("Saída"))
            .EndUpdate()
            .SelectedIndex = 0
        End With

        Dim objCONSULTAS As New Consultas(DLLSessao)
        ' Each equipment shows as "codigo - descricao" in code order, with its id as the selected
        ' value.
        lstITENS_EQUIPAMENTOS.DataSource = objCONSULTAS.RetornaTabela("select id, codigo + ' - ' + descricao as descricao from equipamentos order by codigo")
        lstITENS_EQUIPAMENTOS.DisplayMember = "descricao"
        lstITENS_EQUIPAMENTOS.ValueMember = "id"


        ' Runs the resize handler once so the layout is applied before the form is first shown.
        Me.frmHORARIO_DADOS_Resize(Nothing, Nothing)
        Me.Text += " " & DLLSessao.TraduzPalavra("Horários")

        DLLSessao.TraduzGrid(Me.dgvGRADE)
        ' Places the status label 8 pixels to the right of Label1.
        Me.lblSTATUS.Left = Me.Label1.Left + Me.Label1.Width + 8
        Me.Label10.Text = "(0= " & DLLSessao.TraduzPalavra("livre") & ")"

        ' traduz os dias da semana
        Dim x As Integer
        ' Replaces each weekday entry with its translation in place.
        For x = 0 To Me.lstSEMANA.Items.Count - 1
            Me.lstSEMANA.Items(x) = DLLSessao.TraduzPalavra(Me.lstSEMANA.Items(x).ToString)
        Next

    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which disposes dtITENS.
    ''' </summary>
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

End Class
