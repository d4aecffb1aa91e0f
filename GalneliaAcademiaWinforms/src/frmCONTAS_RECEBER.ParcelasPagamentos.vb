' Builds an installment plan and edits the payment list of the selected receivable, working on two
' in-memory tables: dtPARCELAS for installments and dtPAGAMENTOS for payments. The preview link
' fills dtPARCELAS and records the expected total in lnkPREVER_PARCELAS.Tag. The include panel
' adds or edits single rows, and the OK button writes each row as a new receivable through
' ContasReceber. After every add, edit or delete, both tables keep ids numbered 1..n, and their
' totals are recomputed into labels. The shared calendar mc is placed beside whichever date button
' opened it, and its Tag records which panel that was.
Imports Galnelia.Comum
Imports Galnelia.Comum.Cheques

Partial Public Class frmCONTAS_RECEBER
    Inherits System.Windows.Forms.Form

#Region " PARCELAMENTO "

    ''' <summary>
    ''' Saves the installment plan only after three checks pass: a service is selected, the table
    ''' has rows, and the user confirms if the total differs from the preview.
    ''' </summary>
    Private Sub btnPARCELA_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPARCELA_OK.Click

        If cboPARCELA_SERVICO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione", False, False) & " " & DLLSessao.TraduzPalavra("um", False, False).ToLower & " " & DLLSessao.TraduzPalavra("serviço", False, False).ToLower & " " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            Try
                cboPARCELA_SERVICO.Focus()
            Catch ex As Exception

            End Try
            Exit Sub
        End If

        If dtPARCELAS.Rows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Insira alguma parcela na lista", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Rows added or edited through the include panel can change the sum after the preview, so
        ' the label total may no longer match the total stored in the link's Tag.
        If CDbl(lblPARCELA_TOTAL.Text) <> CDbl(lnkPREVER_PARCELAS.Tag) Then
            If MsgBox(DLLSessao.TraduzPalavra("O valor total das parcelas é diferente do valor do serviço selecionado. Deseja incluí-las mesmo assim?", False, False), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        Dim bd As New Galnelia.Comum.ContasReceber(DLLSessao)
        Dim dados As New Comum.ContasReceber.stuCONTA_RECEBER

        ' The same structure is reused for every installment, so PessoaID and ServicoID are shared
        ' by all of them and only value, due date and note change per row.
        dados.PessoaID = cboNOME.SelectedValue
        dados.ServicoID = cboPARCELA_SERVICO.SelectedValue

        ' In edit mode the selected grid row's receivable is deleted first, so the installments
        ' inserted below replace it instead of being added beside it.
        If lblVALOR_UNITARIO.Tag IsNot Nothing Then
            'se foi alteração, a 1a parcela é a q já existia com o pagto antecipado, temos que tratar diferente essa
            bd.ExcluirContaReceber(dgvGRADE.SelectedRows(0).Cells("id").Value, True)
        End If

        For i As Integer = 0 To dtPARCELAS.Rows.Count - 1
            dados.Valor = dtPARCELAS.Rows(i).Item("valor")
            dados.Vencimento = dtPARCELAS.Rows(i).Item("data")
            ' Numbers each note by position, for example the second of three rows gets "Parcela 2
            ' de 3" in the session's language.
            dados.Observacao = DLLSessao.TraduzPalavra("Parcela", False, False) & " " & (i + 1).ToString & " " & DLLSessao.TraduzPalavra("de", False, False).ToLower & " " & dtPARCELAS.Rows.Count.ToString
            bd.IncluirContaReceber(dados, False)
        Next

        ' Reloads the data so the new receivables appear, then leaves edit mode by hiding the
        ' label and re-enabling the main grid.
        CarregaDados(False)

        lblVALOR_UNITARIO.Visible = False
        dgvGRADE.Enabled = True

    End Sub

    ''' <summary>
    ''' Recomputes the whole plan from the service value, number of installments, due day and
    ''' optional interest, replacing any rows already in dtPARCELAS.
    ''' </summary>
    Private Sub lnkPREVER_PARCELAS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPREVER_PARCELAS.LinkClicked

        Dim parcela_num As Integer = 0
        Dim dia_vencto As Integer = 0
        Dim juros_taxa As Double
        Dim mes, ano, dia_vencimento_corrigido As Integer
        Dim valor_parcela, RestoDepois As Double

        If cboPARCELA_SERVICO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione", False, False) & " " & DLLSessao.TraduzPalavra("um", False, False).ToLower & " " & DLLSessao.TraduzPalavra("serviço", False, False).ToLower & " " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            cboPARCELA_SERVICO.Focus()
            Exit Sub
        End If

        ' TryParse leaves 0 when the text is not a number, so invalid input fails the same check
        ' as zero or negative counts.
        Integer.TryParse(txtPARCELA_NUMERO.Text, parcela_num)
        If parcela_num <= 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha", False, False) & " " & DLLSessao.TraduzPalavra("o", False, False).ToLower & " " & DLLSessao.TraduzPalavra("Número de Parcelas", False, False) & " " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            txtPARCELA_NUMERO.Focus()
            Exit Sub
        End If

        Integer.TryParse(txtPARCELA_DIA_VENCTO.Text, dia_vencto)
        ' Any day from 1 to 31 is accepted here; months shorter than the chosen day are handled
        ' inside the loop.
        If dia_vencto < 1 Or dia_vencto > 31 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha", False, False) & " " & DLLSessao.TraduzPalavra("o", False, False).ToLower & " " & DLLSessao.TraduzPalavra("Dia do Vencimento", False, False) & " " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            txtPARCELA_DIA_VENCTO.Focus()
            Exit Sub
        End If

        ' The rate is typed as a percentage, so "2" becomes 0.02; it is validated only when
        ' interest is checked.
        Double.TryParse(txtJUROS_TAXA.Text, juros_taxa)
        juros_taxa = juros_taxa / 100
        If chkCALC_JUROS.Checked AndAlso juros_taxa <= 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha", False, False) & " " & DLLSessao.TraduzPalavra("a", False, False).ToLower & " " & DLLSessao.TraduzPalavra("Taxa dos Juros", False, False) & " " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            txtJUROS_TAXA.Focus()
            Exit Sub
        End If

        lnkPREVER_PARCELAS.Enabled = False

        ' Clears the previous preview so a second click does not append to it.
        dtPARCELAS.Rows.Clear()

        If lblVALOR_UNITARIO.Tag IsNot Nothing Then 'se foi alteração
            'o valor do parcelamento é diferente do valor do serviço, pois um pagamento antecipado foi feito
            RestoDepois = CDbl(dgvGRADE.SelectedRows(0).Cells("valor").Value.ToString)
        Else
            RestoDepois = CDbl(lblVALOR_SERVICO.Text)
        End If

        ' Index 1 selects simple interest, any other index compound. Example with 1000, 2% and 3
        ' installments: simple gives 1000 + 1000*0.02*3 = 1060; compound gives 1000*1.02^3 =
        ' 1061.208.
        If chkCALC_JUROS.Checked Then
            If cboJUROS_TIPO.SelectedIndex = 1 Then
                RestoDepois += RestoDepois * juros_taxa * parcela_num
            Else
                RestoDepois *= ((1 + juros_taxa) ^ parcela_num)
            End If
        End If

        ' Even share of the total, optionally floored to whole units; for example 1060/3 = 353.33
        ' becomes 353 when rounding is checked.
        valor_parcela = AcertaSeparador(RestoDepois / parcela_num)
        If chkPARCELAS_ARREDONDAR.Checked Then valor_parcela = Math.Floor(valor_parcela)

        'verifica se o vencimento deve ser jogado para o prox mes
        mes = Now.Month
        ano = Now.Year

        ' If today's day is already past the due day, the first installment falls in the next
        ' month; for example, today the 20th with due day 10 starts next month.
        If Now.Day > dia_vencto Then
            AdicionaUmMes(mes, ano)
        End If

        For i As Integer = 1 To parcela_num

            dia_vencimento_corrigido = dia_vencto
            ' Clamps the due day to the month's length, so day 31 becomes 30 in a 30-day month,
            ' and the next month goes back to the requested day.
            If dia_vencimento_corrigido > Date.DaysInMonth(ano, mes) Then
                dia_vencimento_corrigido = Date.DaysInMonth(ano, mes)
            End If

            ' The last installment absorbs the rounding difference; continuing the example, 1060 -
            ' 353*2 = 354, so the rows still add up to the total.
            If i = parcela_num Then 'na ultima parcela diminui o que arrendodou
                valor_parcela = AcertaSeparador(RestoDepois - (valor_parcela * (parcela_num - 1)))
            End If

            'observação: o bd cria um id que só será gerado quando inserir; como aqui não estamos inserindo, então
            'fazemos o calculo do id aqui para como identificador para alteração da parcela na grade
            dtPARCELAS.Rows.Add(dtPARCELAS.Rows.Count + 1, New Date(ano, mes, dia_vencimento_corrigido), valor_parcela)

            ' Advances to the next installment's month, rolling into the next year after December.
            AdicionaUmMes(mes, ano)
        Next

        ' Stores the total with interest so btnPARCELA_OK can detect later manual changes to the
        ' plan.
        lnkPREVER_PARCELAS.Tag = CDbl(AcertaSeparador(RestoDepois))
        lnkPREVER_PARCELAS.Enabled = True

        CalculaTotaisParcelamentos()

    End Sub

    ''' <summary>
    ''' Both arguments are ByRef and both are updated; month 12 of year N becomes month 1 of year
    ''' N+1.
    ''' </summary>
    Private Sub AdicionaUmMes(ByRef mes As Integer, ByRef ano As Integer)
        mes += 1
        If mes >= 13 Then
            mes = 1
            ano += 1
        End If
    End Sub

    ''' <summary>
    ''' Sums the valor column of dtPARCELAS and writes the formatted result to lblPARCELA_TOTAL,
    ''' which btnPARCELA_OK compares with the preview total.
    ''' </summary>
    Private Sub CalculaTotaisParcelamentos()

        Dim cont As Double = 0

        'tem q percorrer o datatable e não a grid, pois se estiver ordenado invertido o resultado das
        'parcelas_saldo_prestado fica errado
        For Each row As DataRow In dtPARCELAS.Rows
            cont += row("valor")
        Next

        lblPARCELA_TOTAL.Text = AcertaSeparador(cont)

    End Sub

    ''' <summary>
    ''' Finds the row by its id rather than by grid position, because the grid can be sorted
    ''' differently from the table.
    ''' </summary>
    Private Sub btnPARCELA_EXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPARCELA_EXCLUIR.Click

        If dgvPARCELAS.CurrentRow Is Nothing Then Exit Sub

        btnPARCELA_EXCLUIR.Enabled = False

        Dim idx As Integer = -1
        For i As Integer = 0 To dtPARCELAS.Rows.Count - 1
            If CInt(dtPARCELAS.Rows(i).Item("id")) = CInt(dgvPARCELAS.CurrentRow.Cells("id").Value) Then
                idx = i
                Exit For
            End If
        Next

        If idx <> -1 Then
            dtPARCELAS.Rows.RemoveAt(idx)
            ' Renumbers ids to stay 1..n, because new rows take Count + 1 as their id; for
            ' example, deleting id 2 from 1,2,3 leaves 1,2, and the next new row gets 3 without
            ' colliding.
            For i As Integer = 0 To dtPARCELAS.Rows.Count - 1
                dtPARCELAS.Rows.Item(i).Item("id") = i + 1
            Next
        End If

        btnPARCELA_EXCLUIR.Enabled = True

        CalculaTotaisParcelamentos()

    End Sub

    ''' <summary>
    ''' A Nothing Tag puts the panel in insert mode, so its OK handler appends a new row instead of
    ''' editing one.
    ''' </summary>
    Private Sub btnPARCELA_INCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPARCELA_INCLUIR.Click

        'dt caixa de parcelamentos
        pnlPARCELAMENTO_INCLUIR.Tag = Nothing
        mskDATA_PARCELA.Clear()
        txtVALOR_PARCELA.Clear()
        pnlPARCELAMENTO_INCLUIR.BringToFront()
        pnlPARCELAMENTO_INCLUIR.Visible = True
        mskDATA_PARCELA.Focus()

    End Sub

    Private Sub btnINCLUIR_PARCELA_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR_PARCELA_CANCELAR.Click
        pnlPARCELAMENTO_INCLUIR.Visible = False
    End Sub

    ''' <summary>
    ''' Places the calendar at the button's position by adding the label, panel and button offsets,
    ''' and tags it "par" to mark the installment panel as its user.
    ''' </summary>
    Private Sub btnDATA_PARCELA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_PARCELA.Click

        'quando essa calendário aparecer será por causa da tela de inclusão/alteração de parcelas
        mc.Left = lblVALOR_UNITARIO.Left + pnlPARCELAMENTO_INCLUIR.Left + btnDATA_PARCELA.Left
        mc.Top = lblVALOR_UNITARIO.Top + pnlPARCELAMENTO_INCLUIR.Top + btnDATA_PARCELA.Top
        mc.Tag = "par"

        mc.BringToFront()
        mc.Visible = True

    End Sub

    ''' <summary>
    ''' Rejects invalid dates and negative values; zero is accepted as an installment value.
    ''' </summary>
    Private Sub btnINCLUIR_PARCELA_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR_PARCELA_OK.Click

        If Not IsDate(mskDATA_PARCELA.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), MsgBoxStyle.Exclamation)
            mskDATA_PARCELA.Focus()
            Exit Sub
        End If

        If AcertaSeparador(txtVALOR_PARCELA.Text) < 0 Then
            MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " " & DLLSessao.TraduzPalavra("Valor", False, False) & " " & DLLSessao.TraduzPalavra("deve ser positivo", False, False), MsgBoxStyle.Exclamation)
            txtVALOR_PARCELA.Focus()
            Exit Sub
        End If

        If pnlPARCELAMENTO_INCLUIR.Tag Is Nothing Then 'pnlPARCELAMENTO_INCLUIR é o tag para ver se é uma alteração ou inclusão da parcela
            dtPARCELAS.Rows.Add(dtPARCELAS.Rows.Count + 1, CDate(mskDATA_PARCELA.Text), CDbl(AcertaSeparador(txtVALOR_PARCELA.Text)))
        Else
            ' In edit mode the Tag holds the id of the row being changed; only that row is
            ' updated.
            For Each row As DataRow In dtPARCELAS.Rows
                If CInt(row("id")) = CInt(pnlPARCELAMENTO_INCLUIR.Tag) Then
                    row("data") = CDate(mskDATA_PARCELA.Text)
                    row("valor") = CDbl(AcertaSeparador(txtVALOR_PARCELA.Text))
                    Exit For
                End If
            Next
        End If

        CalculaTotaisParcelamentos()

        pnlPARCELAMENTO_INCLUIR.Visible = False

    End Sub

    ''' <summary>
    ''' Opens the include panel in edit mode, filled with the double-clicked row's date and value,
    ''' with its id kept in the panel's Tag.
    ''' </summary>
    Private Sub dgvPARCELAS_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPARCELAS.CellDoubleClick

        If dgvPARCELAS.CurrentRow Is Nothing Then Exit Sub

        'dt caixa de parcelamentos
        pnlPARCELAMENTO_INCLUIR.Tag = CInt(dgvPARCELAS.CurrentRow.Cells("id").Value)
        mskDATA_PARCELA.Text = CDate(dgvPARCELAS.CurrentRow.Cells("data").Value).ToString("dd/MM/yyyy")
        txtVALOR_PARCELA.Text = AcertaSeparador(dgvPARCELAS.CurrentRow.Cells("valor").Value)
        pnlPARCELAMENTO_INCLUIR.BringToFront()
        pnlPARCELAMENTO_INCLUIR.Visible = True
        mskDATA_PARCELA.Focus()

    End Sub

#End Region

#Region " PAGAMENTOS "

    ''' <summary>
    ''' Same calendar as for installments, positioned over the payment panel and tagged "pag".
    ''' </summary>
    Private Sub btnDATA_PAGO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_PAGO.Click

        mc.Left = pnlPAGAMENTO.Left + btnDATA_PAGO.Left
        mc.Top = pnlPAGAMENTO.Top + btnDATA_PAGO.Top
        mc.Tag = "pag"

        mc.BringToFront()
        mc.Visible = True

    End Sub

    ''' <summary>
    ''' Opens the payment panel for a new payment after two checks pass: payments can still be
    ''' included, and the password check succeeds.
    ''' </summary>
    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click

        If Not incluir_pagto_enabled Then
            MsgBox(DLLSessao.TraduzPalavra("Não é possível incluir pagamentos para contas já quitadas", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim valor_pago, valor_lancto As Double
        valor_lancto = 0
        valor_pago = 0
        If Not Testa_Senha(Usuarios.TipoSenha.IncluirPagto) Then Exit Sub

        Double.TryParse(txtVALOR.Text, valor_lancto)
        Double.TryParse(lblPAGAMENTOS_TOTAL.Text, valor_pago)
        ' Suggests the outstanding balance, for example 500 - 200 already paid = 300; when nothing
        ' is left the field is left empty.
        valor_lancto -= valor_pago

        pnlPAGAMENTO.Tag = Nothing

        mskDATA_PAGO.Text = Now.Date.ToString("dd/MM/yyyy")
        If valor_lancto > 0 Then
            txtVALOR_PAGO.Text = AcertaSeparador(valor_lancto)
        Else
            txtVALOR_PAGO.Clear()
        End If
        cboTIPO_PAGTO.SelectedIndex = 0

        If cboCONTA_CORRENTE.Items.Count > 0 Then
            cboCONTA_CORRENTE.SelectedIndex = 0
        End If

        txtALTERADO.Clear()

        TesteUsuarioDataPagto()

        pnlPAGAMENTO.BringToFront()
        pnlPAGAMENTO.Visible = True

        ' The date field may be disabled, so focus falls back to the value field.
        If mskDATA_PAGO.Enabled Then
            mskDATA_PAGO.Focus()
        Else
            txtVALOR_PAGO.Focus()
        End If

        ' Runs after the default selection of index 0, so a user tied to one account has that
        ' account preselected; 0 means no restriction.
        If DLLSessao.DadosUsuario.ContaCorrente <> 0 Then
            cboCONTA_CORRENTE.SelectedValue = DLLSessao.DadosUsuario.ContaCorrente
        End If

        ' Resets the cheque state so a cheque from an earlier payment is not carried into this
        ' one.
        stuChequePnlPagamento = Nothing
        stuChequePnlPagamento.id = -1
        txtCHEQUE.Text = String.Empty

        ToolTip.SetToolTip(btnINCLUI_ALTERA_CHEQUE, DLLSessao.TraduzPalavra("Incluir cheque", False, False))

    End Sub

    ''' <summary>
    ''' Returns True when the user has no account restriction (0) or the account matches; otherwise
    ''' it shows a message and returns False, so callers only need to exit.
    ''' </summary>
    Public Function VerificaPermissaoUsuarioContaCorrente(ByVal idContaCorrente As Integer) As Boolean
        If DLLSessao.DadosUsuario.ContaCorrente = 0 Then 'usuário com acesso a todas as contas correntes
            Return True
        End If

        If DLLSessao.DadosUsuario.ContaCorrente <> idContaCorrente Then
            MsgBox(DLLSessao.TraduzPalavra("Não é possivel alterar este pagamento, pois o usuário não tem permissão para essa conta corrente", False, False), MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks run in order: removal allowed, a row selected, account permission, then password; the
    ''' row is removed only after all of them pass.
    ''' </summary>
    Private Sub btnREMOVER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREMOVER.Click

        If Not excluir_pagto_enabled Then
            MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir pagamentos para contas já quitadas", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If dgvPAGAMENTOS.CurrentRow Is Nothing Then Exit Sub

        If Not VerificaPermissaoUsuarioContaCorrente(dgvPAGAMENTOS.CurrentRow.Cells("conta_corrente_id").Value) Then
            Exit Sub
        End If

        If Not Testa_Senha(Usuarios.TipoSenha.ExcluirPagto) Then Exit Sub

        btnREMOVER.Enabled = False

        Dim idx As Integer = -1
        For i As Integer = 0 To dtPAGAMENTOS.Rows.Count - 1
            If CInt(dtPAGAMENTOS.Rows(i).Item("id")) = CInt(Me.dgvPAGAMENTOS.CurrentRow.Cells("id").Value) Then
                idx = i
                Exit For
            End If
        Next

        If idx <> -1 Then
            Me.dtPAGAMENTOS.Rows.RemoveAt(idx)
            For i As Integer = 0 To dtPAGAMENTOS.Rows.Count - 1
                Me.dtPAGAMENTOS.Rows.Item(i).Item("id") = i + 1
            Next
            ' Set only when a row was actually removed, marking that the payment list differs from
            ' what was loaded.
            Me.alterou_pagtos = True
        End If

        btnREMOVER.Enabled = True

        CalculaTotaisPagamentos()

    End Sub

    ''' <summary>
    ''' Sums the valor column of dtPAGAMENTOS into lblPAGAMENTOS_TOTAL, which btnINCLUIR_Click reads
    ''' to suggest the remaining balance.
    ''' </summary>
    Private Sub CalculaTotaisPagamentos()

        Dim cont As Double = 0

        'tem q percorrer o datatable e não a grid, pois se estiver ordenado invertido o resultado das
        'parcelas_saldo_prestado fica errado
        For Each row As DataRow In dtPAGAMENTOS.Rows
            cont += row("valor")
        Next

        lblPAGAMENTOS_TOTAL.Text = AcertaSeparador(cont)

    End Sub

    ''' <summary>
    ''' Hides the panel without touching dtPAGAMENTOS.
    ''' </summary>
    Private Sub btnPAGAMENTO_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPAGAMENTO_CANCELAR.Click
        pnlPAGAMENTO.Visible = False
    End Sub

#End Region

End Class
