' Loads and displays one person's accounts receivable for a date range, and handles the date
' pickers, person lookup and the new-account panel around that grid. CarregaDados checks the
' person and the dates, then either shows the visitor panel or fetches a report table through
' Relatorios and formats the grid. After either branch it updates the access label, totals, column
' formatting and the selection-dependent buttons. The calendar control mc serves every date field,
' and its Tag records which field the next picked date fills. CalculaTotais reads the grid's
' DataTable, so it has to run after the grid is rebound.
Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Academia

Partial Public Class frmCONTAS_RECEBER
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' When Silencioso is True, message boxes and focus changes are suppressed. An invalid person
    ''' still clears the fields, while invalid dates return without touching the grid.
    ''' </summary>
    Private Sub CarregaDados(Optional Silencioso As Boolean = False)

        ' The checks run in order and only the first failure is handled, so with no person
        ' selected LimpaCampos runs whatever the dates contain.
        If cboNOME.SelectedIndex = -1 Then
            If Not Silencioso Then MsgBox("Selecione uma pessoa corretamente", MsgBoxStyle.Critical)
            LimpaCampos()

        ElseIf Not IsDate(mskDATA_INI.Text) Then
            If Not Silencioso Then
                MsgBox("Você deve informar a data de início corretamente", MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
            End If

        ElseIf Not IsDate(mskDATA_FIM.Text) Then
            If Not Silencioso Then
                MsgBox("Você deve informar a data final corretamente", MsgBoxStyle.Exclamation)
                mskDATA_FIM.Focus()
            End If


        ElseIf CDate(mskDATA_INI.Text) > CDate(mskDATA_FIM.Text) Then
            If Not Silencioso Then
                MsgBox("A data inicial deve ser menor que a data final", MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
            End If

        Else
            Dim DLL_Acesso As New Relatorios(DLLSessao)
            Dim DLL_Contas As New ContasReceber(DLLSessao)
            Dim DLL As New Consultas(DLLSessao)
            Dim servicos As New StringBuilder, produtos As New StringBuilder

            pnlIMPRIMIR.Visible = False
            dgvGRADE.Enabled = True

            ' Classification 1 sends the person to the visitor branch. CInt makes the concatenated
            ' id numeric before it goes into the SQL text.
            If DLL.TemRegistros("select classificacao_id from pessoas where classificacao_id = 1 and id = " & CInt(cboNOME.SelectedValue).ToString, 1) Then

                ' Unbinding the grid makes CalculaTotais see Nothing, so both totals show zero for
                ' visitors.
                dgvGRADE.DataSource = Nothing
                pnlVISITANTE.Visible = True
                ' AtivarDados(True) also calls BloqueiaLinks(True), and the BloqueiaLinks(False)
                ' below then overrides it. Swapping the two calls would leave the links enabled.
                AtivarDados(True)

                'Desativa o LinkLabel de desquitar
                BloqueiaLinks(False)

            Else

                pnlVISITANTE.Visible = False

                'Constrói os string de serviços e produtos
                For i As Integer = 0 To lstSERVICOS.Items.Count - 1
                    If lstSERVICOS.GetItemChecked(i) Then
                        If servicos.Length > 0 Then servicos.Append(", ")
                        servicos.Append(CType(lstSERVICOS.Items(i), DataRowView)("id").ToString)
                    End If
                Next
                If servicos.Length > 0 Then
                    servicos.Insert(0, "(")
                    servicos.Append(")")
                End If

                For i As Integer = 0 To lstPRODUTOS.Items.Count - 1
                    If lstPRODUTOS.GetItemChecked(i) Then
                        If produtos.Length > 0 Then produtos.Append(", ")
                        produtos.Append(CType(lstPRODUTOS.Items(i), DataRowView)("id").ToString)
                    End If
                Next
                If produtos.Length > 0 Then
                    produtos.Insert(0, "(")
                    produtos.Append(")")
                End If

                ' Account status is sent as the combo's SelectedIndex, not its value, so the order
                ' of the combo items carries meaning. The five filter values are converted to
                ' Integer.
                Dim Retorno As Relatorios.stuRELATORIO = DLL_Acesso.DtContasReceber(CDate(mskDATA_INI.Text),
                                                                                    CDate(mskDATA_FIM.Text),
                                                                                    CInt(cboNOME.SelectedValue),
                                                                                    CInt(cboEMPRESA.SelectedValue),
                                                                                    CInt(cboCLASSIF.SelectedValue),
                                                                                    servicos.ToString,
                                                                                    produtos.ToString,
                                                                                    cboSTATUS_CONTA.SelectedIndex,
                                                                                    CType(cboFILTRO1.SelectedValue, Integer),
                                                                                    CType(cboFILTRO2.SelectedValue, Integer),
                                                                                    CType(cboFILTRO3.SelectedValue, Integer),
                                                                                    CType(cboFILTRO4.SelectedValue, Integer),
                                                                                    CType(cboFILTRO5.SelectedValue, Integer))
                ' Logo and subtitle from the report result are kept in form-level fields.
                logo = Retorno.Logo
                subtitulo = Retorno.Subtitulo

                With dgvGRADE
                    ' Columns are cleared before rebinding so that columns added in a previous
                    ' load, such as the one from AddColunaCheckBox, do not accumulate.
                    .Columns.Clear()
                    .DataSource = Retorno.DT

                    If .Rows.Count = 0 Then
                        pnlVAZIO.Visible = True
                    Else
                        pnlVAZIO.Visible = False
                    End If

                    ' Each named column has to exist in Retorno.DT, because indexing a missing
                    ' column name fails.
                    .Columns("id").HeaderText = "Número"
                    .Columns("id").Width = 70
                    .Columns("servico").HeaderText = DLLSessao.TraduzPalavra("Serviço", False, False) & " / " & DLLSessao.TraduzPalavra("Produto", False, False)
                    .Columns("servico").Width = 150
                    .Columns("vencimento").HeaderText = DLLSessao.TraduzPalavra("Vencimento", False, False)
                    .Columns("vencimento").Width = 90
                    .Columns("valor").HeaderText = DLLSessao.TraduzPalavra("Valor", False, False)
                    .Columns("valor").Width = 80
                    .Columns("valor").DefaultCellStyle.Format = "0.00"
                    .Columns("observacao").HeaderText = DLLSessao.TraduzPalavra("Observação", False, False)
                    .Columns("observacao").Width = 180
                    .Columns("quitado").HeaderText = DLLSessao.TraduzPalavra("Quitado", False, False)
                    .Columns("quitado").Width = 60
                    ' The grid and the quitado column are passed here after that column's header
                    ' and width have already been set.
                    AddColunaCheckBox(dgvGRADE, "quitado")
                    .Columns("data_pago").HeaderText = DLLSessao.TraduzPalavra("Data Pago", False, False)
                    .Columns("data_pago").Width = 100
                    .Columns("valor_pago").HeaderText = DLLSessao.TraduzPalavra("Valor Pago", False, False)
                    .Columns("valor_pago").Width = 100
                    .Columns("valor_pago").DefaultCellStyle.Format = "0.00"
                End With

                AtivarDados(True)

            End If

            ' se a pessoa for bloqueada => exibe um aviso
            If DLL_Contas.ConsultarAcesso(CInt(cboNOME.SelectedValue)) Then

                lblSTATUS_ACESSO.Text = DLLSessao.TraduzPalavra("Liberado", False, False)
                lblSTATUS_ACESSO.ForeColor = Color.Green

            Else

                lblSTATUS_ACESSO.Text = DLLSessao.TraduzPalavra("Bloqueado", False, False)
                lblSTATUS_ACESSO.ForeColor = Color.Red

            End If

            ' Runs for both branches. With the visitor branch's unbound grid, the counts and
            ' values are zero.
            CalculaTotais()

            FormataColunasGrade()

            ' vai fazer com que o status do botão de Desquitar de acordo com o que está selecionado no grid
            dgvGRADE_SelectionChanged(Nothing, Nothing)

            ' Runs after the grid, labels and buttons have been updated.
            MsgTestaSistemaRegistrado()

            ' guarda o último período utilizado
            Try
                ' Stored as "start;end" in the masks' text. Any failure while saving is swallowed
                ' so the load still completes.
                My.Settings.UltimoPeriodoContasReceber = mskDATA_INI.Text + ";" + mskDATA_FIM.Text
                My.Settings.Save()
            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' The same flag enables the print buttons, the registration link and, through BloqueiaLinks,
    ''' the account links.
    ''' </summary>
    Private Sub AtivarDados(ByVal acao As Boolean)

        btnIMPRIMIR_RELATORIO.Enabled = acao
        btnIMPRIMIR.Enabled = acao
        lnkCONSULTA_CADASTRO.Enabled = acao

        BloqueiaLinks(acao)

    End Sub

    ''' <summary>
    ''' Example: a row with valor 100 and valor_pago 30, not paid and due before today, adds 1 to
    ''' the overdue count and 70 to the overdue value. With valor_pago 120, the difference is
    ''' clamped to 0, but the row is still counted as overdue.
    ''' </summary>
    Private Sub CalculaTotais()
        Dim totRegistros As Integer = 0
        Dim valTotal As Double = 0.0
        Dim totAtrasados As Integer = 0
        Dim valAtrasado As Double = 0.0
        Dim valAtraso As Double

        If Not dgvGRADE.DataSource Is Nothing Then

            Dim dt As DataTable = DirectCast(dgvGRADE.DataSource, DataTable)

            For Each linha As DataRow In dt.Rows
                totRegistros += 1
                valTotal += CDbl(linha("valor"))
                ' The comparison is strict, so a row due today is not overdue. The quitado field
                ' must convert to Boolean.
                If Not CType(linha("quitado"), Boolean) AndAlso CDate(linha("vencimento")) < Now.Date Then
                    totAtrasados += 1
                    ' A null valor_pago counts as 0, so an unpaid row contributes its full value.
                    valAtraso = CDbl(linha("valor")) - CDbl(IIf(linha("valor_pago") Is DBNull.Value, 0, linha("valor_pago")))
                    If valAtraso < 0 Then valAtraso = 0
                    valAtrasado += valAtraso
                End If
            Next

        End If

        lblTOTAL_NUM.Text = totRegistros.ToString
        lblTOTAL_VALOR.Text = AcertaSeparador(valTotal)

        lblATRASO_NUM.Text = totAtrasados.ToString
        lblATRASO_VALOR.Text = AcertaSeparador(valAtrasado)

    End Sub

    ''' <summary>
    ''' Places the shared calendar at a fixed point near the start-date field, and Tag "ini" routes
    ''' the picked date there.
    ''' </summary>
    Private Sub btnDATA_INI_Click(sender As Object, e As EventArgs) Handles btnDATA_INI.Click
        mc.Top = 76
        mc.Left = 108
        mc.Tag = "ini"
        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub btnDATA_FIM_Click(sender As Object, e As EventArgs) Handles btnDATA_FIM.Click
        mc.Top = 76
        mc.Left = 255
        mc.Tag = "fim"
        mc.BringToFront()
        mc.Visible = True
    End Sub

    ''' <summary>
    ''' Every recognised Tag writes the first selected day as dd/MM/yyyy. An unrecognised Tag only
    ''' hides the calendar.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles mc.DateSelected
        Select Case mc.Tag.ToString
            Case "ini"
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "inc"
                mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "par"
                mskDATA_PARCELA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "pag"
                mskDATA_PAGO.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        mc.Visible = False
    End Sub

    Private Sub btnPROCURAR_Click(sender As Object, e As EventArgs) Handles btnPROCURAR.Click

        Dim DLL_PESSOA As New Pessoas(DLLSessao)

        ' A return of 0 means no person was chosen, and nothing changes.
        Dim vRetorno As Integer = AbrePessoasProcura(False, False, 0)

        If vRetorno <> 0 Then

            Procura_Item_Combo(cboNOME, vRetorno.ToString)

            ' If the returned person is not among the combo's items, a row with id and name is
            ' added to dtPESSOAS and the search runs again. The combo is enabled first because it
            ' may have been disabled.
            If cboNOME.SelectedIndex = -1 Then

                'pode estar desabilitado caso não carregue o combo com pessoas válidas para o usuário
                cboNOME.Enabled = True

                dtPESSOAS.Rows.Add(vRetorno, DLL_PESSOA.RetornaNome(vRetorno))

                Procura_Item_Combo(cboNOME, vRetorno.ToString)

            End If

        End If

    End Sub

    Private Sub btnATUALIZAR_Click(sender As Object, e As EventArgs) Handles btnATUALIZAR.Click

        ' Disabling the button while loading prevents repeated clicks from starting overlapping
        ' loads.
        btnATUALIZAR.Enabled = False

        Carrega_foto()

        CarregaDados()

        btnATUALIZAR.Enabled = True

    End Sub

    Private Sub lnkCONSULTA_CADASTRO_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCONSULTA_CADASTRO.LinkClicked

        If cboNOME.SelectedIndex <> -1 Then
            ' Opens the person form, then loads the selected person's data into it.
            Abre_Form(frmPESSOA_DADOS)
            frmPESSOA_DADOS.Carrega_dados(CInt(cboNOME.SelectedValue))
        End If

    End Sub

    ''' <summary>
    ''' Resets every account field, payment row and change flag before showing pnlCONTA.
    ''' </summary>
    Private Sub lnkINCLUIR_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkINCLUIR.LinkClicked

        ' Without the IncluirConta password the panel never opens.
        If Not Testa_Senha(Usuarios.TipoSenha.IncluirConta) Then
            Exit Sub
        End If

        ' Clearing Tag leaves no account from an earlier edit attached to the panel.
        pnlCONTA.Tag = Nothing

        cboTIPO_CONTA.SelectedIndex = 0
        If cboSERVICO.Items.Count > 0 Then cboSERVICO.SelectedIndex = 0

        mskDATA.Clear()
        txtVALOR.Clear()
        txtOBS.Clear()
        txtQUITADO.Clear()
        txtALTERACAO.Clear()
        txtBOLETO.Clear()

        lnkDESQUITAR.Visible = False

        HabilitaCampos(True)
        ' Both change flags start False, so an untouched panel records no changes.
        alterou_conta = False
        alterou_pagtos = False

        dtPAGAMENTOS.Rows.Clear()
        ' The payments table is emptied first, so the recalculated payment totals start from zero.
        CalculaTotaisPagamentos()

        pnlCONTA.BringToFront()
        pnlCONTA.Visible = True

        ' Calling the handler directly makes the fields follow the service selected above.
        cboSERVICO_SelectedIndexChanged(sender, Nothing)

        cboSERVICO.Focus()

    End Sub

    Private Sub btnDATA_Click(sender As Object, e As EventArgs) Handles btnDATA.Click
        ' Panel offsets are added because btnDATA's coordinates are relative to pnlCONTA, not to
        ' the form.
        mc.Top = btnDATA.Top + pnlCONTA.Top
        mc.Left = btnDATA.Left + pnlCONTA.Left
        mc.Tag = "inc"
        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub txtVALOR_LostFocus(sender As Object, e As EventArgs) Handles txtVALOR.LostFocus
        ' The typed value is rewritten through AcertaSeparador as soon as the field loses focus.
        txtVALOR.Text = AcertaSeparador(txtVALOR.Text)
    End Sub

End Class
