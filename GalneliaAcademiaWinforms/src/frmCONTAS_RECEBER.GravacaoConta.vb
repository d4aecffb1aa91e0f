' Saves, opens for editing and deletes accounts receivable from a panel on the form, together with
' their payments, the cheques attached to those payments and the stock movements of product sales.
' The panel's Tag holds the id of the bill being edited, or Nothing for a new one, and this
' decides whether saving inserts or updates. Double-clicking a grid row fills the panel and its
' payments table. Saving then writes the bill, replaces its payments, reconciles its cheques and
' offers to settle it. Deleting books any sold product back to stock.
#Region "Imports"

Imports Galnelia.Comum
Imports Galnelia.Comum.ContasReceberPagamento

#End Region

Partial Public Class frmCONTAS_RECEBER
    Inherits System.Windows.Forms.Form

#Region "Declarações"

#End Region

#Region "Métodos de Eventos dos Botões de Navegação"

    ''' <summary>
    ''' Nothing is written when neither the bill nor its payments changed; the panel is just hidden.
    ''' The bill is written before the payments, because the payments need the bill's id.
    ''' </summary>
    Private Sub btnREG_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnREG_OK.Click

        Dim objContasReceber As New Comum.ContasReceber(DLLSessao)
        Dim stuCONTA As New Comum.ContasReceber.stuCONTA_RECEBER
        Dim Consultas As New Comum.Consultas(DLLSessao)
        Dim resp As Integer

        Dim qtd_estoque As Double = 0
        Dim gera_mov_estoque As Boolean = False

        Dim resultado As Comum.ContasReceber.ResultadoGravacaoContaReceber

        If alterou_conta OrElse alterou_pagtos Then

            ' A new bill (Tag is Nothing) is always written here, even when only payments were
            ' entered, so that the payment step below has a bill to attach to.
            If alterou_conta OrElse pnlCONTA.Tag Is Nothing Then

                If ConsisteDados() = False Then
                    Exit Sub
                End If

                ' An existing bill is read first so the fields this form does not set keep their
                ' stored values when it is written back.
                If pnlCONTA.Tag IsNot Nothing Then
                    objContasReceber.LocalizarContaReceber(pnlCONTA.Tag, stuCONTA)
                End If

                stuCONTA.PessoaID = CInt(cboNOME.SelectedValue)

                ' Index 0 means a service bill and any other index a product bill; the other id is
                ' zeroed so only one of the two is set.
                If cboTIPO_CONTA.SelectedIndex = 0 Then
                    stuCONTA.ServicoID = CInt(cboSERVICO.SelectedValue)
                    stuCONTA.ProdutoID = 0
                Else
                    stuCONTA.ProdutoID = CInt(cboPRODUTO.SelectedValue)
                    stuCONTA.ServicoID = 0
                End If

                ' If the text is not a valid date, TryParse leaves Vencimento at Date.MinValue.
                Date.TryParse(mskDATA.Text, stuCONTA.Vencimento)
                stuCONTA.Valor = CDbl(AcertaSeparador(txtVALOR.Text))
                stuCONTA.Observacao = txtOBS.Text

                If txtPRODUTO_VALOR_UNITARIO.Text <> String.Empty Then
                    stuCONTA.ValorUnitario = CDbl(txtPRODUTO_VALOR_UNITARIO.Text)
                End If

                If txtPRODUTO_QUANTIDADE.Text <> String.Empty Then

                    ' For an existing bill, Quantidade still holds the stored quantity here, so
                    ' the difference is old minus new: stored 5 and typed 3 gives 2. For a new
                    ' bill the stored value is 0, so typing 3 gives -3. Any non-zero difference
                    ' triggers a stock movement once the save succeeds.
                    qtd_estoque = stuCONTA.Quantidade - CDbl(txtPRODUTO_QUANTIDADE.Text)

                    If qtd_estoque <> 0 Then
                        gera_mov_estoque = True
                    End If

                    stuCONTA.Quantidade = CDbl(txtPRODUTO_QUANTIDADE.Text)

                End If

                If IsNothing(pnlCONTA.Tag) = True Then
                    resultado = objContasReceber.IncluirContaReceber(stuCONTA, False)
                Else
                    resultado = objContasReceber.AlterarContaReceber(CInt(pnlCONTA.Tag), stuCONTA)
                End If

                ' Every failure result shows a message, focuses the offending field where there is
                ' one, and leaves the sub. Payments, settlement and the reload are then skipped,
                ' and the panel stays open for correction.
                Select Case resultado

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.PessoaIDVazio
                        MsgBox(DLLSessao.TraduzPalavra("Selecione uma pessoa corretamente"), MsgBoxStyle.Exclamation)
                        cboNOME.Focus()
                        Exit Sub

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.VencimentoVazio
                        MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Data") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                        mskDATA.Focus()
                        Exit Sub

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.ValorDeveSerPositivo
                        MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Valor") & "' " & DLLSessao.TraduzPalavra("deve ser positivo").ToLower, MsgBoxStyle.Exclamation)
                        txtVALOR.Focus()
                        Exit Sub

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.ObservacoesCaracteresInvalidos
                        MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Observações") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos").ToLower & vbNewLine & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                        txtOBS.Focus()
                        Exit Sub

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit Sub

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit Sub

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.OK

                        If pnlCONTA.Tag Is Nothing Then
                            ' A new bill has no id yet. The highest id among the bills this user
                            ' wrote is taken as the id of the bill just inserted, so one saved
                            ' meanwhile by another user is not taken.
                            Consultas.PreparaSelectComando("select id from contas_receber where alteracao_usu_id = @usuario_id order by id desc", 1)
                            Consultas.Insere_Parametro("@usuario_id", DLLSessao.DadosUsuario.ID, Galnelia.DBA.TiposCampos.Inteiro)
                            ' The query is ordered by id descending, so row 0 holds the highest
                            ' id.
                            Using dtID As DataTable = Consultas.RetornaSelectComando()
                                pnlCONTA.Tag = CInt(dtID.Rows(0)("id"))
                            End Using
                        End If

                        'faz a movimentação do estoque, se necessário
                        If gera_mov_estoque = True Then
                            ' The movement is a sale of the product, dated with the current date
                            ' and time. Its quantity is the difference computed above, and its
                            ' unit price is read again from the text box.
                            Dim objProduto As New Academia.Estoque(DLLSessao)
                            Dim stuProduto As New Academia.Estoque.stuESTOQUE

                            stuProduto.Data = Now.Date
                            stuProduto.Hora = Now.ToString("HH:mm:ss")
                            stuProduto.ProdutoID = stuCONTA.ProdutoID
                            stuProduto.Quantidade = qtd_estoque
                            stuProduto.TipoOrigem = Academia.Estoque.TiposDeOrigemEstoque.Venda
                            stuProduto.ValorUnitario = CSng(txtPRODUTO_VALOR_UNITARIO.Text)
                            stuProduto.PessoaID = stuCONTA.PessoaID

                            objProduto.IncluirEstoque(stuProduto)

                        End If

                End Select

            End If

            ' Payments are replaced wholesale. Every stored payment of the bill is deleted and
            ' each row of the payments table is inserted again.
            If alterou_pagtos Then

                ' A bill that was never saved is inserted above first, so the same highest-id
                ' lookup is only a fallback here.
                If pnlCONTA.Tag Is Nothing Then
                    Consultas.PreparaSelectComando("select id from contas_receber where alteracao_usu_id = @usuario_id order by id desc", 1)
                    Consultas.Insere_Parametro("@usuario_id", DLLSessao.DadosUsuario.ID, Galnelia.DBA.TiposCampos.Inteiro)
                    Using dtID As DataTable = Consultas.RetornaSelectComando()
                        pnlCONTA.Tag = CInt(dtID.Rows(0)("id"))
                    End Using
                End If

                Dim objContasReceberPagto As New Comum.ContasReceberPagamento(DLLSessao)
                Dim stuContasReceberPagto As New Comum.ContasReceberPagamento.stuCONTA_RECEBER_PAGAMENTO
                Dim objContas As New Comum.ContasReceber(DLLSessao)
                ' The ids of the cheques linked to the bill before the edit are collected here.
                ' Cheques still present in the table are taken off this list as they are reused,
                ' so whatever remains at the end was removed by the user.
                Dim chequesUsados As List(Of Integer) = objContas.RetornaIDsDosChequesDaConta(pnlCONTA.Tag)
                Dim objCheques As New Comum.Cheques(DLLSessao)

                objContasReceberPagto.ExcluiPagamentosPorContaReceber(pnlCONTA.Tag)

                stuContasReceberPagto.ContaReceberID = pnlCONTA.Tag

                For Each dtl As DataRow In dtPAGAMENTOS.Rows

                    stuContasReceberPagto.PagtoData = dtl("data")
                    stuContasReceberPagto.PagtoValor = dtl("valor")
                    stuContasReceberPagto.PagtoTipo = dtl("tipo")
                    stuContasReceberPagto.ContaCorrenteID = dtl("conta_corrente_id")
                    ' The payment structure is reused across rows, so the cheque id is reset each
                    ' time; otherwise a row without a cheque would inherit the previous row's
                    ' cheque.
                    stuContasReceberPagto.ChequeID = 0

                    ' An empty stuCHEQUE marks a payment without a cheque, matching how rows are
                    ' filled when cheque_id is null.
                    If dtl("cheque") IsNot Nothing AndAlso Not dtl("cheque").Equals(New Comum.Cheques.stuCHEQUE) Then

                        stuChequePnlPagamento = dtl("cheque")

                        ' A cheque already linked to the bill is updated in place. A cheque not
                        ' yet linked is inserted, and its id is then looked up by cheque number,
                        ' bank, agency and account number.
                        If chequesUsados.Contains(stuChequePnlPagamento.id) Then
                            objCheques.AlterarCheque(stuChequePnlPagamento.id, stuChequePnlPagamento)
                            chequesUsados.Remove(stuChequePnlPagamento.id)
                            stuContasReceberPagto.ChequeID = stuChequePnlPagamento.id
                        Else
                            objCheques.IncluirCheque(stuChequePnlPagamento)
                            stuContasReceberPagto.ChequeID = objCheques.RetornaID(stuChequePnlPagamento.n_cheque, stuChequePnlPagamento.banco_id, stuChequePnlPagamento.agencia, stuChequePnlPagamento.n_conta_corrente)
                        End If

                    End If

                    objContasReceberPagto.IncluirContaReceberPagamento(stuContasReceberPagto)

                Next

                'Exclui os cheques que foram retirados dos pagamentos
                For i = 0 To chequesUsados.Count - 1
                    ' The ids left in the list belong to cheques no longer used by any payment of
                    ' this bill, so they are deleted.
                    objCheques.ExcluirCheque(chequesUsados(i))
                Next

            End If

            ' When only payments changed, stuCONTA was never loaded and its Quitado is False. In
            ' that case the user is asked whenever the bill is reported as fully paid.
            If objContasReceber.VerificaEstadoConta(pnlCONTA.Tag) = True And stuCONTA.Quitado = False Then

                resp = MsgBox(DLLSessao.TraduzPalavra("O valor total da conta foi pago. Deseja quitá-la?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question)

                If resp = MsgBoxResult.Yes Then
                    objContasReceber.QuitarConta(pnlCONTA.Tag)
                End If

            End If

            ' The list is reloaded before the panel is hidden, so the saved changes show in the
            ' grid.
            CarregaDados(False)

            pnlCONTA.Visible = False

        Else

            pnlCONTA.Visible = False

        End If

    End Sub

    Private Sub btnREG_CANCELAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnREG_CANCELAR.Click
        pnlCONTA.Visible = False
    End Sub

#End Region

#Region "Métodos de Eventos do Grid de Pesquisa"

    Private Sub lnkALTERAR_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkALTERAR.LinkClicked
        ' The same loading code as a double-click is reused; it does not read the event arguments.
        dgvGRADE_CellDoubleClick(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Loads the selected bill into the edit panel. Tag is set to the bill's id, which makes a
    ''' later save an update rather than an insert.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        Dim TodosCheques As Comum.Cheques
        Dim Cheques As Comum.Cheques.stuCHEQUE

        If dgvGRADE.CurrentRow Is Nothing Then Exit Sub

        If Not Testa_Senha(Comum.Usuarios.TipoSenha.AlterarConta) Then Exit Sub

        Dim objContasReceber As New Comum.ContasReceber(DLLSessao)
        Dim stuCONTA As New Comum.ContasReceber.stuCONTA_RECEBER
        Dim Usuarios As New Comum.Usuarios(DLLSessao)
        Dim Consultas As New Comum.Consultas(DLLSessao)

        pnlCONTA.Tag = CInt(dgvGRADE.CurrentRow.Cells("id").Value)

        ' Both combos are hidden first, and then only the one matching the bill's type is shown
        ' and enabled.
        cboPRODUTO.Visible = False : cboSERVICO.Visible = False

        'Carrega os dados do banco
        objContasReceber.LocalizarContaReceber(pnlCONTA.Tag, stuCONTA)

        If stuCONTA.ProdutoID > 0 Then

            cboTIPO_CONTA.SelectedIndex = 1
            cboPRODUTO.Visible = True : cboPRODUTO.Enabled = True

            Procura_Item_Combo(cboPRODUTO, stuCONTA.ProdutoID.ToString)
            If stuCONTA.ValorUnitario > 0 Then
                txtPRODUTO_VALOR_UNITARIO.Text = AcertaSeparador(stuCONTA.ValorUnitario)
            End If
            If stuCONTA.Quantidade > 0 Then
                txtPRODUTO_QUANTIDADE.Text = AcertaSeparador(stuCONTA.Quantidade)
            End If

        Else

            cboTIPO_CONTA.SelectedIndex = 0
            cboSERVICO.Visible = True : cboSERVICO.Enabled = True
            Procura_Item_Combo(cboSERVICO, stuCONTA.ServicoID.ToString)

        End If
        ' The date is written as dd/MM/yyyy, the same text that saving parses back from mskDATA.
        mskDATA.Text = stuCONTA.Vencimento.ToString("dd/MM/yyyy")
        txtVALOR.Text = AcertaSeparador(stuCONTA.Valor)
        txtOBS.Text = stuCONTA.Observacao
        txtPRODUTO_QUANTIDADE.Text = AcertaSeparador(stuCONTA.Quantidade)
        txtPRODUTO_VALOR_UNITARIO.Text = AcertaSeparador(stuCONTA.ValorUnitario)

        'carrega o numero do boleto, se há
        txtBOLETO.Text = ""

        ' Builds the boleto summary as date, value with two decimals and status, for example
        ' "10/05/2023 - 150.00 - Enviado". The box stays empty when there is no boleto or it
        ' cannot be found.
        If stuCONTA.BoletoID > 0 Then

            Dim objBoletos As New Comum.Boletos(DLLSessao)
            Dim stuBoletos As New Comum.Boletos.stuBoleto

            If objBoletos.LocalizarBoleto(stuCONTA.BoletoID, stuBoletos) Then
                txtBOLETO.Text = stuBoletos.Data.ToString("dd/MM/yyyy")
                txtBOLETO.Text &= " - "
                txtBOLETO.Text &= stuBoletos.Valor.ToString("0.00")
                txtBOLETO.Text &= " - "
                If stuBoletos.Status = Comum.Boletos.TipoStatus.Enviado Then
                    txtBOLETO.Text &= DLLSessao.TraduzPalavra("Enviado")
                Else
                    txtBOLETO.Text &= DLLSessao.TraduzPalavra("A Enviar")
                End If
            End If

        End If

        lnkDESQUITAR.Visible = False

        ' A settled bill opens read-only, and only administrators see the link to undo the
        ' settlement.
        If stuCONTA.Quitado = True Then

            txtQUITADO.Text = DLLSessao.TraduzPalavra("Quitado")

            Dim usu_dados As Comum.Usuarios.stuUSUARIOS = DLLSessao.DadosUsuario

            If usu_dados.Administrador Then
                lnkDESQUITAR.Visible = True
            End If

            HabilitaCampos(False)

        Else

            ' An open bill due today or later shows "A Vencer"; one due yesterday or earlier shows
            ' "Em Atraso".
            If stuCONTA.Vencimento >= Now.Date Then
                txtQUITADO.Text = DLLSessao.TraduzPalavra("A Vencer")
            Else
                txtQUITADO.Text = DLLSessao.TraduzPalavra("Em Atraso")
            End If

            HabilitaCampos(True)

        End If

        txtALTERACAO.Text = Usuarios.RetornaNome(stuCONTA.ControleReg.AlteracaoIDUsuario) & " - " & stuCONTA.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")

        'carrega o Grid de pagamentos
        dtPAGAMENTOS.Rows.Clear()

        ' Both change flags are cleared after the fields are filled, so the panel opens with no
        ' pending change.
        alterou_conta = False
        alterou_pagtos = False

        TodosCheques = New Comum.Cheques(DLLSessao)

        Using dtCON_REC_PAGTO As DataTable = Consultas.RetornaTabela("select pagto_data, pagto_valor, pagto_tipo, conta_corrente_id, alteracao_usu_id, alteracao_data, cheque_id from contas_receber_pagtos where conta_receber_id = " & pnlCONTA.Tag.ToString, 0)
            For Each dtlCON_REC_PAGTO As DataRow In dtCON_REC_PAGTO.Rows

                ' A null cheque_id becomes an empty stuCHEQUE, which saving treats as no cheque.
                Cheques = If(IsDBNull(dtlCON_REC_PAGTO("cheque_id")), New Comum.Cheques.stuCHEQUE, TodosCheques.RetornaCheque(CInt(dtlCON_REC_PAGTO("cheque_id"))))

                ' The first column numbers the rows 1, 2, 3 in load order.
                dtPAGAMENTOS.Rows.Add(dtPAGAMENTOS.Rows.Count + 1, _
                                      CDate(dtlCON_REC_PAGTO("pagto_data")), _
                                      CDbl(dtlCON_REC_PAGTO("pagto_valor")), _
                                      CByte(dtlCON_REC_PAGTO("pagto_tipo")), _
                                      CInt(dtlCON_REC_PAGTO("conta_corrente_id")), _
                                      CInt(dtlCON_REC_PAGTO("alteracao_usu_id")), _
                                      CDate(dtlCON_REC_PAGTO("alteracao_data")), Cheques)
            Next
        End Using

        ' Totals and column formats are applied only after every payment row is in the table.
        CalculaTotaisPagamentos()
        FormataColunasGridPagamentos()

        pnlCONTA.BringToFront()
        pnlCONTA.Visible = True
        cboSERVICO.Focus()

    End Sub

    ''' <summary>
    ''' Deletes every selected row, not only the current one, after a password check and a
    ''' confirmation.
    ''' </summary>
    Private Sub lnkEXCLUIR_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkEXCLUIR.LinkClicked

        If dgvGRADE.CurrentRow Is Nothing Then Exit Sub

        If Not Testa_Senha(Comum.Usuarios.TipoSenha.ExcluirConta) Then Exit Sub

        If MsgBox(DLLSessao.TraduzPalavra("Tem certeza que deseja excluir os registros selecionados?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            ' The wait cursor is set only when the user confirms, and it is restored after the
            ' list reload below.
            Cursor.Current = Cursors.WaitCursor

            Dim objContasReceber As New Comum.ContasReceber(DLLSessao)
            Dim stuCONTA As New Comum.ContasReceber.stuCONTA_RECEBER

            Dim objEstoque As New Academia.Estoque(DLLSessao)
            Dim stuEstoque As New Academia.Estoque.stuESTOQUE

            For Each dgvlINHAS As DataGridViewRow In dgvGRADE.SelectedRows

                ' The stored quantity is read before the bill is deleted, while its data can
                ' still be read, and booked back to stock as a return once the deletion succeeds.
                Dim devolver As Boolean = False
                ' stuEstoque is shared across rows, but devolver is reset for each row, so only
                ' product bills that were actually found get a stock entry.
                If objContasReceber.LocalizarContaReceber(dgvlINHAS.Cells("id").Value, stuCONTA) AndAlso stuCONTA.ProdutoID > 0 Then

                    stuEstoque.Data = Now.Date
                    stuEstoque.Hora = Now.ToString("HH:mm:ss")
                    stuEstoque.ProdutoID = stuCONTA.ProdutoID
                    stuEstoque.Quantidade = stuCONTA.Quantidade
                    ' The return is booked as a deposit, using the stored quantity, unit price and
                    ' person of the deleted bill.
                    stuEstoque.TipoOrigem = Academia.Estoque.TiposDeOrigemEstoque.Deposito
                    stuEstoque.ValorUnitario = stuCONTA.ValorUnitario
                    stuEstoque.PessoaID = stuCONTA.PessoaID

                    devolver = True

                End If

                Dim resultado As Comum.ContasReceber.ResultadoExclusaoContaReceber =
                objContasReceber.ExcluirContaReceber(dgvlINHAS.Cells("id").Value)

                Select Case resultado
                    Case Comum.ContasReceber.ResultadoExclusaoContaReceber.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)

                    Case Comum.ContasReceber.ResultadoExclusaoContaReceber.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)

                    Case Comum.ContasReceber.ResultadoExclusaoContaReceber.UsuarioSemPermissaoParaContaCorrente
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir essa conta, pois existem pagamentos associados à contas correntes que o usuário não possui permissão."),
                               MsgBoxStyle.Exclamation)

                    ' Every result other than the three failures listed, including success, lets
                    ' the stock return go ahead.
                    Case Else
                        If devolver Then
                            objEstoque.IncluirEstoque(stuEstoque)
                        End If

                End Select

            Next

            ' The grid is reloaded once, after all selected rows have been processed.
            CarregaDados(False)
            Cursor.Current = Cursors.Default

        End If

    End Sub

#End Region

#Region "Métodos de Eventos de Controles de Seleção"

    Private Sub cboNOME_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNOME.SelectedIndexChanged

        ' The identifier box is cleared on every change, even when the reload below is suppressed.
        txtN_IDENTIFICADOR.Clear()

        ' A non-Nothing Tag on the combo suppresses the photo and data reload.
        If cboNOME.Tag IsNot Nothing Then Exit Sub

        ' SelectedIndex -1 means no person is selected, so there is nothing to load.
        If cboNOME.SelectedIndex = -1 Then Exit Sub

        Carrega_foto()
        CarregaDados(True)

    End Sub

#End Region

#Region "Métodos de Eventos de Controles de Data"

    Private Sub mskDATA_INI_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mskDATA_INI.TextChanged

        ' Any text that is not a valid date calls AtivarDados(False); typing a valid date does not
        ' reverse it here.
        If Not IsDate(mskDATA_INI.Text) Then
            AtivarDados(False)
        End If

    End Sub

    Private Sub mskDATA_FIM_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mskDATA_FIM.TextChanged

        If Not IsDate(mskDATA_FIM.Text) Then
            AtivarDados(False)
        End If

    End Sub

#End Region

#Region "Métodos de Eventos de Parcelamento"

    Private Sub lnkINC_PARCELA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkINC_PARCELA.LinkClicked
        ' The label's Tag is cleared before the installment panel is opened.
        lblVALOR_UNITARIO.Tag = Nothing
        AbreParcelamento()
    End Sub

    Private Sub btnPARCELA_CANCELAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPARCELA_CANCELAR.Click
        ' Cancelling hides the label and re-enables the search grid.
        lblVALOR_UNITARIO.Visible = False
        dgvGRADE.Enabled = True
    End Sub

#End Region

End Class
