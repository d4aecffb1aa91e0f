Imports Galnelia.Comum

Partial Public Class frmCONTAS_PAGAR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Instalments previewed or typed for the payable being split: id (1..n), data, valor.
    ''' </summary>
    Private dtPARCELAS As New DataTable

#Region " PARCELAMENTO "

    ''' <summary>
    ''' Only SelectedRows(0) is checked here, and AbreParcelamento reads that same row, so when
    ''' several rows are selected the others are ignored.
    ''' </summary>
    Private Sub lnkPARCELAR_CONTA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPARCELAR_CONTA.LinkClicked
        If dgvGRADE.SelectedRows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione uma conta corretamente"), MsgBoxStyle.Exclamation)
        ElseIf dgvGRADE.SelectedRows(0).Cells("valor_total").Value IsNot DBNull.Value Then
            ' A payable with a paid value is settled and is not split.
            MsgBox(DLLSessao.TraduzPalavra("Não é possível parcelar uma conta já quitada"), MsgBoxStyle.Exclamation)
        Else
            AbreParcelamento()
        End If
    End Sub

    ''' <summary>
    ''' Opens the instalment panel for the payable selected in the grid. The combo shows that
    ''' payable; its forecast value is the amount to split.
    ''' </summary>
    Private Sub AbreParcelamento()
        ' The permission check runs before any panel state changes, so a refusal leaves the grid
        ' enabled and the panel hidden.
        If Testa_Senha(Usuarios.TipoSenha.IncluirConta) = False Then Exit Sub

        ' The columns are built on the first opening only. Later openings reuse the same table and
        ' grid binding and just clear its rows.
        If dtPARCELAS.Columns.Count = 0 Then
            With dtPARCELAS
                .Columns.Add("id", GetType(Integer))
                .Columns.Add("data", GetType(Date))
                .Columns.Add("valor", GetType(Double))
            End With

            ' dgvPARCELAS takes its columns from this table, and FormataColunasGridParcelas and
            ' the edit and delete handlers look them up by these names: id, data and valor.
            dgvPARCELAS.DataSource = dtPARCELAS
        End If

        ' Rows left from an earlier opening are dropped, including any from a cancelled split.
        dtPARCELAS.Rows.Clear()

        Dim linha As DataGridViewRow = dgvGRADE.SelectedRows(0)
        ' A one-row table makes the combo show only the payable being split. btnPARCELA_OK reads
        ' that payable's id back through SelectedValue.
        Dim Conta As New DataTable
        Conta.Columns.Add("id", GetType(Integer))
        Conta.Columns.Add("descricao", GetType(String))
        ' The description joins the creditor, the forecast date as dd/MM/yyyy and the forecast
        ' value formatted by AcertaSeparador, separated by " - ".
        Conta.Rows.Add(CInt(linha.Cells("id").Value),
                       linha.Cells("credor").Value.ToString & " - " &
                       CDate(linha.Cells("previsao_data").Value).ToString("dd/MM/yyyy") & " - " &
                       AcertaSeparador(linha.Cells("previsao_valor").Value))
        cboPARCELA_SERVICO.DataSource = Conta
        cboPARCELA_SERVICO.DisplayMember = "descricao"
        cboPARCELA_SERVICO.ValueMember = "id"
        cboPARCELA_SERVICO.SelectedIndex = 0
        ' Disabling the combo keeps the payable fixed for as long as the panel is open.
        cboPARCELA_SERVICO.Enabled = False

        ' The amount to split, compared with the instalment total on OK.
        lnkPREVER_PARCELAS.Tag = CDbl(AcertaSeparador(linha.Cells("previsao_valor").Value))

        ' The count, day and total from an earlier preview are reset. The total shows zero because
        ' the rows were just cleared.
        txtPARCELA_NUMERO.Text = ""
        txtPARCELA_DIA_VENCTO.Text = ""
        lblPARCELA_TOTAL.Text = AcertaSeparador(0)
        ' The add/edit sub-panel is hidden in case it was left open the last time.
        pnlPARCELAMENTO_INCLUIR.Visible = False

        CentralizaObjeto(pnlPARCELAMENTOS, Me)
        pnlPARCELAMENTOS.BringToFront()
        pnlPARCELAMENTOS.Visible = True
        ' The grid stays disabled while the panel is open, so the payable being split cannot
        ' change.
        dgvGRADE.Enabled = False
        FormataColunasGridParcelas()
        txtPARCELA_NUMERO.Focus()
    End Sub

    ''' <summary>
    ''' Formats the instalment grid; runs after the panel is shown, when the grid has its columns.
    ''' </summary>
    Private Sub FormataColunasGridParcelas()
        With dgvPARCELAS
            ' The id is only a position key for editing and deleting rows, so it is not shown.
            .Columns("id").Visible = False

            .Columns("data").HeaderText = DLLSessao.TraduzPalavra("Data")
            .Columns("data").Width = 90

            .Columns("valor").HeaderText = DLLSessao.TraduzPalavra("Valor")
            .Columns("valor").Width = 110
            ' The "0.00" format always shows two decimals in the grid, whatever the stored Double
            ' holds.
            .Columns("valor").DefaultCellStyle.Format = "0.00"
        End With
    End Sub

    ''' <summary>
    ''' Builds a new schedule from the count and due day. It replaces every row in the list,
    ''' including rows added or edited by hand.
    ''' </summary>
    Private Sub lnkPREVER_PARCELAS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPREVER_PARCELAS.LinkClicked
        Dim parcela_num As Integer = 0
        Dim dia_vencto As Integer = 0
        Dim mes, ano, dia_vencimento_corrigido As Integer
        Dim valor_parcela, total As Double

        ' On failure TryParse leaves parcela_num at 0, so non-numeric text is caught by the <= 0
        ' check.
        Integer.TryParse(txtPARCELA_NUMERO.Text, parcela_num)
        If parcela_num <= 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha", False, False) & " " & DLLSessao.TraduzPalavra("o", False, False).ToLower & " " & DLLSessao.TraduzPalavra("Número de Parcelas", False, False) & " " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            txtPARCELA_NUMERO.Focus()
            Exit Sub
        End If

        Integer.TryParse(txtPARCELA_DIA_VENCTO.Text, dia_vencto)
        ' Any day from 1 to 31 is accepted here. Months that are too short for it are handled by
        ' the clamp in the loop.
        If dia_vencto < 1 Or dia_vencto > 31 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha", False, False) & " " & DLLSessao.TraduzPalavra("o", False, False).ToLower & " " & DLLSessao.TraduzPalavra("Dia do Vencimento", False, False) & " " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            txtPARCELA_DIA_VENCTO.Focus()
            Exit Sub
        End If

        ' The list is cleared only after both inputs are valid, so bad input keeps the current
        ' rows.
        dtPARCELAS.Rows.Clear()

        ' The Tag holds the forecast value that AbreParcelamento stored for the selected payable.
        total = CDbl(lnkPREVER_PARCELAS.Tag)
        ' Even shares; the last instalment takes what the rounding left, e.g. 100 in 3 gives
        ' 33,33 + 33,33 + 33,34.
        valor_parcela = AcertaSeparador(total / parcela_num)

        ' The first instalment falls this month unless its day has already passed.
        mes = Now.Month
        ano = Now.Year
        ' The comparison is strictly greater than. If today is the 20th and the day is 10, the
        ' schedule starts next month. If today is the 10th, it starts this month.
        If Now.Day > dia_vencto Then AdicionaUmMes(mes, ano)

        For i As Integer = 1 To parcela_num
            ' A day the month doesn't have becomes its last day (31 in April gives 30).
            dia_vencimento_corrigido = Math.Min(dia_vencto, Date.DaysInMonth(ano, mes))

            If i = parcela_num Then
                ' valor_parcela still holds the rounded share here, so the total minus n-1 shares
                ' gives the remainder. With a single instalment this is the whole total.
                valor_parcela = AcertaSeparador(total - (valor_parcela * (parcela_num - 1)))
            End If

            ' The id is Count + 1, so the ids run 1..n in row order.
            dtPARCELAS.Rows.Add(dtPARCELAS.Rows.Count + 1, New Date(ano, mes, dia_vencimento_corrigido), valor_parcela)

            ' The clamp is recomputed for each month, so day 31 gives 31 January, then the last
            ' day of February, then 31 March.
            AdicionaUmMes(mes, ano)
        Next

        CalculaTotaisParcelamentos()
    End Sub

    ''' <summary>
    ''' Moves the caller's month and year forward by one through ByRef, rolling month 12 over to
    ''' month 1 of the next year.
    ''' </summary>
    Private Sub AdicionaUmMes(ByRef mes As Integer, ByRef ano As Integer)
        mes += 1
        If mes >= 13 Then
            mes = 1
            ano += 1
        End If
    End Sub

    ''' <summary>
    ''' Sums the valor of every row into the label. It runs after every preview, add, edit and
    ''' removal, so the label always matches the list.
    ''' </summary>
    Private Sub CalculaTotaisParcelamentos()
        Dim cont As Double = 0

        For Each row As DataRow In dtPARCELAS.Rows
            cont += CDbl(row("valor"))
        Next

        ' btnPARCELA_OK parses this label text back with CDbl and compares it with the amount to
        ' split.
        lblPARCELA_TOTAL.Text = AcertaSeparador(cont)
    End Sub

    ''' <summary>
    ''' Writes one payable per instalment, with the creditor, payment type, checking account and
    ''' notes of the payable being split, then deletes that payable.
    ''' </summary>
    Private Sub btnPARCELA_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPARCELA_OK.Click
        ' An empty list is refused before anything is read or written.
        If dtPARCELAS.Rows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Insira alguma parcela na lista", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A difference between the instalment total and the payable's value only asks for
        ' confirmation. It does not block the split.
        If CDbl(lblPARCELA_TOTAL.Text) <> CDbl(lnkPREVER_PARCELAS.Tag) Then
            If MsgBox(DLLSessao.TraduzPalavra("O valor total das parcelas é diferente do valor da conta selecionada. Deseja incluí-las mesmo assim?", False, False), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        Dim DadosContaPagar As New ContasPagar(DLLSessao)
        Dim stOriginal As ContasPagar.stuCONTA_PAGAR = Nothing
        Dim stParcela As ContasPagar.stuCONTA_PAGAR
        ' The id comes from the combo's single row, which is the payable selected when the panel
        ' was opened.
        Dim ContaID As Integer = CInt(cboPARCELA_SERVICO.SelectedValue)
        Dim Texto As String

        ' The payable is reloaded from storage rather than from the grid, so fields the grid does
        ' not show go into every instalment.
        If Not DadosContaPagar.LocalizarContaPagar(ContaID, stOriginal) Then
            MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        For i As Integer = 0 To dtPARCELAS.Rows.Count - 1
            ' Every pass starts again from stOriginal, then overwrites the date, value, paid
            ' fields and notes for that instalment.
            stParcela = stOriginal
            stParcela.PrevisaoData = CDate(dtPARCELAS.Rows(i).Item("data"))
            stParcela.PrevisaoValor = CDbl(dtPARCELAS.Rows(i).Item("valor"))
            ' Each instalment is open: no paid date or paid amount.
            stParcela.Vencimento = Date.MinValue
            stParcela.ValorTotal = 0
            ' The text reads "Parcela i de n" through the translation calls, where n is the number
            ' of rows in the list.
            Texto = DLLSessao.TraduzPalavra("Parcela", False, False) & " " & (i + 1).ToString & " " & DLLSessao.TraduzPalavra("de", False, False).ToLower & " " & dtPARCELAS.Rows.Count.ToString
            If String.IsNullOrEmpty(stOriginal.Observacao) Then
                stParcela.Observacao = Texto
            Else
                stParcela.Observacao = stOriginal.Observacao & " " & Texto
            End If

            ' On the first failed insert the loop stops. Instalments written so far stay saved and
            ' the original is not deleted. The panel stays open with the grid disabled, and the
            ' grid is reloaded.
            If DadosContaPagar.IncluirContaPagar(stParcela) <> ContasPagar.ResultadoGravacaoContaPagar.OK Then
                Cursor.Current = Cursors.Default
                MsgBox(DLLSessao.TraduzPalavra("Não foi possível incluir a parcela") & " " & (i + 1).ToString, MsgBoxStyle.Exclamation)
                CarregaDados(False)
                Exit Sub
            End If
        Next

        ' The original payable is deleted only after every instalment has been inserted. The
        ' result of the delete is not checked.
        DadosContaPagar.ExcluirContaPagar(ContaID)
        Cursor.Current = Cursors.Default

        pnlPARCELAMENTOS.Visible = False
        ' Re-enabling the grid ends the lock that AbreParcelamento set.
        dgvGRADE.Enabled = True
        CarregaDados(False)
    End Sub

    ''' <summary>
    ''' Cancelling keeps the rows in dtPARCELAS, but the next AbreParcelamento clears them.
    ''' </summary>
    Private Sub btnPARCELA_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPARCELA_CANCELAR.Click
        pnlPARCELAMENTOS.Visible = False
        dgvGRADE.Enabled = True
    End Sub

    Private Sub btnPARCELA_EXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPARCELA_EXCLUIR.Click
        If dgvPARCELAS.CurrentRow Is Nothing Then Exit Sub

        ' The row to delete is found by matching its id rather than by the grid's row index.
        Dim idx As Integer = -1
        For i As Integer = 0 To dtPARCELAS.Rows.Count - 1
            If CInt(dtPARCELAS.Rows(i).Item("id")) = CInt(dgvPARCELAS.CurrentRow.Cells("id").Value) Then
                idx = i
                Exit For
            End If
        Next

        If idx <> -1 Then
            dtPARCELAS.Rows.RemoveAt(idx)
            ' Ids stay 1..n, so a new row can take Count + 1.
            For i As Integer = 0 To dtPARCELAS.Rows.Count - 1
                ' Renumbering after the removal keeps the ids contiguous, which the edit path
                ' relies on when it finds rows by id.
                dtPARCELAS.Rows.Item(i).Item("id") = i + 1
            Next
        End If

        CalculaTotaisParcelamentos()
    End Sub

    ''' <summary>
    ''' A Tag of Nothing tells btnINCLUIR_PARCELA_OK to add a new row instead of editing one.
    ''' </summary>
    Private Sub btnPARCELA_INCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPARCELA_INCLUIR.Click
        pnlPARCELAMENTO_INCLUIR.Tag = Nothing
        mskDATA_PARCELA.Clear()
        txtVALOR_PARCELA.Clear()
        pnlPARCELAMENTO_INCLUIR.BringToFront()
        pnlPARCELAMENTO_INCLUIR.Visible = True
        mskDATA_PARCELA.Focus()
    End Sub

    ''' <summary>
    ''' Fills the add/edit sub-panel with the double-clicked instalment and stores its id in the Tag
    ''' for the edit path.
    ''' </summary>
    Private Sub dgvPARCELAS_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPARCELAS.CellDoubleClick
        If dgvPARCELAS.CurrentRow Is Nothing Then Exit Sub

        ' The Tag holds the id of the instalment being edited.
        pnlPARCELAMENTO_INCLUIR.Tag = CInt(dgvPARCELAS.CurrentRow.Cells("id").Value)
        mskDATA_PARCELA.Text = CDate(dgvPARCELAS.CurrentRow.Cells("data").Value).ToString("dd/MM/yyyy")
        txtVALOR_PARCELA.Text = AcertaSeparador(dgvPARCELAS.CurrentRow.Cells("valor").Value)
        pnlPARCELAMENTO_INCLUIR.BringToFront()
        pnlPARCELAMENTO_INCLUIR.Visible = True
        mskDATA_PARCELA.Focus()
    End Sub

    Private Sub btnINCLUIR_PARCELA_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR_PARCELA_CANCELAR.Click
        pnlPARCELAMENTO_INCLUIR.Visible = False
    End Sub

    Private Sub btnDATA_PARCELA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_PARCELA.Click
        ' mc sits on the form; the button is inside two panels.
        mc.Left = pnlPARCELAMENTOS.Left + pnlPARCELAMENTO_INCLUIR.Left + btnDATA_PARCELA.Left
        mc.Top = pnlPARCELAMENTOS.Top + pnlPARCELAMENTO_INCLUIR.Top + btnDATA_PARCELA.Top
        mc.Tag = "parcela"
        ' The calendar opens on the typed date when it parses. Otherwise it keeps whatever date it
        ' last had.
        If IsDate(mskDATA_PARCELA.Text) Then mc.SetDate(CDate(mskDATA_PARCELA.Text))
        mc.BringToFront()
        mc.Visible = True
    End Sub

    ''' <summary>
    ''' Saves the sub-panel into the list only when the date parses and the value is greater than
    ''' zero.
    ''' </summary>
    Private Sub btnINCLUIR_PARCELA_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR_PARCELA_OK.Click
        If Not IsDate(mskDATA_PARCELA.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), MsgBoxStyle.Exclamation)
            mskDATA_PARCELA.Focus()
            Exit Sub
        End If

        If CDbl(AcertaSeparador(txtVALOR_PARCELA.Text)) <= 0 Then
            MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " " & DLLSessao.TraduzPalavra("Valor", False, False) & " " & DLLSessao.TraduzPalavra("deve ser positivo", False, False), MsgBoxStyle.Exclamation)
            txtVALOR_PARCELA.Focus()
            Exit Sub
        End If

        ' In add mode the new row takes id Count + 1. In edit mode the row whose id matches the
        ' Tag gets its date and value changed, and its id stays the same.
        If pnlPARCELAMENTO_INCLUIR.Tag Is Nothing Then
            dtPARCELAS.Rows.Add(dtPARCELAS.Rows.Count + 1, CDate(mskDATA_PARCELA.Text), CDbl(AcertaSeparador(txtVALOR_PARCELA.Text)))
        Else
            For Each row As DataRow In dtPARCELAS.Rows
                If CInt(row("id")) = CInt(pnlPARCELAMENTO_INCLUIR.Tag) Then
                    row("data") = CDate(mskDATA_PARCELA.Text)
                    row("valor") = CDbl(AcertaSeparador(txtVALOR_PARCELA.Text))
                    Exit For
                End If
            Next
        End If

        ' Totals are recalculated before the sub-panel is hidden, so the label matches the list.
        CalculaTotaisParcelamentos()
        pnlPARCELAMENTO_INCLUIR.Visible = False
    End Sub

#End Region

#Region " IMPRIMIR RECIBO "

    ''' <summary>
    ''' The receipt print panel: print type and number of copies, then the receipt of the selected
    ''' payable through the same path as 'Gerar recibo'.
    ''' </summary>
    Private Sub btnOK_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK_IMPRIMIR.Click
        Dim vias As Integer = 0

        ' The number of copies must be between 1 and the item count of cboVIAS, because it is used
        ' as index vias - 1. With three items, 1 to 3 is accepted.
        If Not Integer.TryParse(txtNUMERO_VIAS.Text, vias) OrElse vias < 1 OrElse vias > cboVIAS.Items.Count Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Número de vias") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            txtNUMERO_VIAS.Focus()
            Exit Sub
        End If

        ' The print type is copied only when one is selected. Otherwise the receipt combo keeps
        ' its current selection.
        If cboTIPO_IMPRESSAO.SelectedIndex > -1 Then cboTIPO_IMPRESSAO_RECIBO.SelectedIndex = cboTIPO_IMPRESSAO.SelectedIndex
        ' Raw receipts print one copy; the print type change above has already locked cboVIAS.
        If cboVIAS.Enabled Then cboVIAS.SelectedIndex = vias - 1

        ' This panel is hidden first, and the receipt is then produced by btnGERAR_RECIBO_Click
        ' with this handler's sender and e.
        pnlIMPRIMIR.Visible = False
        btnGERAR_RECIBO_Click(sender, e)
    End Sub

    Private Sub btnCANCELAR_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR_IMPRIMIR.Click
        pnlIMPRIMIR.Visible = False
    End Sub

#End Region

End Class
