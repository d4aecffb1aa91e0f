' Manages a receivable's payment entries, prints receipts for paid receivables and opens the
' boleto generation panel. Payment editing goes through pnlPAGAMENTO: a double-click on
' dgvPAGAMENTOS loads the row into the panel and stores its id in pnlPAGAMENTO.Tag, and the OK
' button writes back into the in-memory dtPAGAMENTOS. A Tag of Nothing adds a new row, and a
' numeric Tag updates the matching row. The cheque of the entry being edited is kept in
' stuChequePnlPagamento between those two handlers. Receipt printing first fills lstCONTAS from
' the selected paid rows of dgvGRADE. It then builds one receipt line per chosen row and sends the
' result either as raw text to the default printer or to a Stimulsoft report.
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Galnelia.Academia.Relatorios

Partial Public Class frmCONTAS_RECEBER
    Inherits System.Windows.Forms.Form

#Region "Questionar Pagamento"

    Private Sub btnPAGAMENTO_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPAGAMENTO_OK.Click

        Dim drwLinha As DataRow
        Dim stuCheque As Cheques.stuCHEQUE

        ' The user's permission on the chosen bank account is checked before any field validation,
        ' so a refused account stops the save without a message from this handler.
        If Not VerificaPermissaoUsuarioContaCorrente(CInt(cboCONTA_CORRENTE.SelectedValue)) Then
            Exit Sub
        End If

        ' Checks run in a fixed order: date, value, type, then account. Only the first failure is
        ' reported and focused, and the panel stays open so the user can correct it.
        If Not IsDate(mskDATA_PAGO.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente"), MsgBoxStyle.Exclamation)
            mskDATA_PAGO.Focus()
        ElseIf CDbl(AcertaSeparador(txtVALOR_PAGO.Text)) <= 0 Then
            MsgBox(DLLSessao.TraduzPalavra("O campo") & " " & DLLSessao.TraduzPalavra("Valor") & " " & DLLSessao.TraduzPalavra("deve ser maior do que zero").ToLower, MsgBoxStyle.Exclamation)
            txtVALOR_PAGO.Focus()
        ElseIf cboTIPO_PAGTO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Tipo") & " " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            cboTIPO_PAGTO.Focus()
        ElseIf cboCONTA_CORRENTE.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Conta Corrente") & " " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            cboCONTA_CORRENTE.Focus()
        Else
            ' A cheque is stored only when the type is the second combo item (index 1) and the
            ' panel cheque has a real id. An id of -1 marks "no cheque", so an empty value is
            ' stored instead.
            stuCheque = If(cboTIPO_PAGTO.SelectedIndex = 1 AndAlso stuChequePnlPagamento.id <> -1, stuChequePnlPagamento, Nothing)

            If pnlPAGAMENTO.Tag Is Nothing Then
                ' A new row's id is the current row count plus one, so with 3 payments the new one
                ' gets id 4. The two DBNull slots are left empty for a row that has not been
                ' altered.
                dtPAGAMENTOS.Rows.Add(dtPAGAMENTOS.Rows.Count + 1, CDate(Me.mskDATA_PAGO.Text), CDbl(AcertaSeparador(txtVALOR_PAGO.Text)), CByte(cboTIPO_PAGTO.SelectedValue), CInt(cboCONTA_CORRENTE.SelectedValue), DBNull.Value, DBNull.Value, stuCheque)
            Else
                ' Every row is scanned and the one whose id equals the Tag is overwritten. If no
                ' id matches, nothing changes.
                For Each drwLinha In dtPAGAMENTOS.Rows
                    If CInt(drwLinha("id")) = CInt(pnlPAGAMENTO.Tag) Then
                        drwLinha.Item("data") = CDate(Me.mskDATA_PAGO.Text)
                        drwLinha.Item("valor") = CDbl(AcertaSeparador(txtVALOR_PAGO.Text))
                        drwLinha.Item("tipo") = CByte(cboTIPO_PAGTO.SelectedValue)
                        drwLinha.Item("conta_corrente_id") = CInt(cboCONTA_CORRENTE.SelectedValue)
                        drwLinha.Item("cheque") = stuCheque
                    End If
                Next
            End If

            ' Totals are recalculated and alterou_pagtos is set only after a valid save. A
            ' rejected entry leaves both untouched.
            CalculaTotaisPagamentos()
            alterou_pagtos = True
            pnlPAGAMENTO.Visible = False
        End If
    End Sub

    Private Sub dgvPAGAMENTOS_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPAGAMENTOS.CellDoubleClick
        Dim objCheque As Cheques
        Dim objUsuarios As Comum.Usuarios

        ' A double-click with no current row does nothing.
        If dgvPAGAMENTOS.CurrentRow Is Nothing Then
            Exit Sub
        End If

        ' Editing an existing payment requires the AlterarPagto password. If it is refused, the
        ' panel is not loaded.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.AlterarPagto) Then
            Exit Sub
        End If

        ' Setting the Tag to the row id switches the OK button from adding to updating this row.
        pnlPAGAMENTO.Tag = CInt(dgvPAGAMENTOS.CurrentRow.Cells("id").Value)
        ' The date is written as dd/MM/yyyy so it fits the masked date field and passes IsDate on
        ' save.
        mskDATA_PAGO.Text = CDate(dgvPAGAMENTOS.CurrentRow.Cells("data").Value).ToString("dd/MM/yyyy")
        txtVALOR_PAGO.Text = AcertaSeparador(dgvPAGAMENTOS.CurrentRow.Cells("valor").Value)
        Procura_Item_Combo(cboTIPO_PAGTO, dgvPAGAMENTOS.CurrentRow.Cells("tipo").Value.ToString)
        Procura_Item_Combo(cboCONTA_CORRENTE, dgvPAGAMENTOS.CurrentRow.Cells("conta_corrente_id").Value.ToString)
        stuChequePnlPagamento = dgvPAGAMENTOS.CurrentRow.Cells("cheque").Value

        ' The row's cheque counts only when the type is index 1 and the cheque number is not
        ' empty. Otherwise its id is reset to -1, so saving will not reattach a cheque to a
        ' non-cheque payment.
        If cboTIPO_PAGTO.SelectedIndex = 1 AndAlso stuChequePnlPagamento.n_cheque <> String.Empty Then
            objCheque = New Cheques(DLLSessao)
            txtCHEQUE.Text = objCheque.RetornaLabel(stuChequePnlPagamento)

            ToolTip.SetToolTip(btnINCLUI_ALTERA_CHEQUE, DLLSessao.TraduzPalavra("Editar cheque"))
        Else
            stuChequePnlPagamento.id = -1
            txtCHEQUE.Text = String.Empty
            ToolTip.SetToolTip(btnINCLUI_ALTERA_CHEQUE, DLLSessao.TraduzPalavra("Incluir cheque"))
        End If

        ' The last-change line shows the user name and timestamp only when the row records an
        ' altering user. Otherwise the field is cleared so it does not keep text from a previously
        ' opened row.
        If Not dgvPAGAMENTOS.CurrentRow.Cells("alteracao_usu_id").Value Is DBNull.Value Then
            objUsuarios = New Comum.Usuarios(DLLSessao)
            txtALTERADO.Text = objUsuarios.RetornaNome(CInt(dgvPAGAMENTOS.CurrentRow.Cells("alteracao_usu_id").Value)) & " - " & CDate(dgvPAGAMENTOS.CurrentRow.Cells("alteracao_data").Value).ToString("dd/MM/yyyy HH:mm:ss")
        Else
            txtALTERADO.Text = String.Empty
        End If

        TesteUsuarioDataPagto()
        AjustarPainelPagamento()

        pnlPAGAMENTO.BringToFront()
        pnlPAGAMENTO.Visible = True

        ' Focus falls back to the value field whenever the date mask has been left disabled by the
        ' preceding checks.
        If mskDATA_PAGO.Enabled Then
            mskDATA_PAGO.Focus()
        Else
            txtVALOR_PAGO.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Lays out the payment panel for the selected type. Only type index 1 shows the cheque row,
    ''' which pushes the controls below it down by 26 pixels. For example, the OK button moves from
    ''' 185 to 211 and the panel height grows from 215 to 241.
    ''' </summary>
    Private Sub AjustarPainelPagamento()

        If cboTIPO_PAGTO.SelectedIndex <> 1 Then
            lblCHEQUE.Visible = False
            pnlCHEQUE.Visible = False

            lblCONTA_CORRENTE.Top = 126
            cboCONTA_CORRENTE.Top = 118
            lblULTIMA_ALTERACAO.Top = 153
            txtALTERADO.Top = 145
            btnPAGAMENTO_OK.Top = 185
            btnPAGAMENTO_CANCELAR.Top = 185
            pnlPAGAMENTO.Height = 215
        Else
            pnlPAGAMENTO.Height = 241
            lblCONTA_CORRENTE.Top = 152
            cboCONTA_CORRENTE.Top = 144
            lblULTIMA_ALTERACAO.Top = 179
            txtALTERADO.Top = 171
            btnPAGAMENTO_OK.Top = 211
            btnPAGAMENTO_CANCELAR.Top = 211

            lblCHEQUE.Visible = True
            pnlCHEQUE.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Normalizes the decimal separator when the field loses focus, so the later CDbl conversions
    ''' in the OK handler read the typed value consistently.
    ''' </summary>
    Private Sub txtVALOR_PAGO_LostFocus(sender As Object, e As EventArgs) Handles txtVALOR_PAGO.LostFocus

        txtVALOR_PAGO.Text = AcertaSeparador(txtVALOR_PAGO.Text)

    End Sub

#End Region

#Region "Imprimir Recibo"

    Private Sub btnIMPRIMIR_Click(sender As Object, e As EventArgs) Handles btnIMPRIMIR.Click
        Dim strUltimoTipoImpresso As String
        Dim intRow As Integer

        ' The list is rebuilt on every open as "id - servico" from each selected grid row that has
        ' a paid value. The grid is disabled while the print panel is open and is re-enabled on
        ' cancel.
        lstCONTAS.Items.Clear()
        dgvGRADE.Enabled = False
        For intRow = 0 To dgvGRADE.RowCount - 1

            If dgvGRADE.Rows(intRow).Selected And Not String.IsNullOrEmpty(dgvGRADE.Rows(intRow).Cells("valor_pago").Value.ToString) Then
                lstCONTAS.Items.Add(dgvGRADE.Rows(intRow).Cells("id").Value.ToString & " - " & dgvGRADE.Rows(intRow).Cells("servico").Value.ToString)
            End If
        Next

        ' The last print type is restored only when the stored value is numeric.
        strUltimoTipoImpresso = DLLSessao.LerConfig(ULTIMO_TIPO_IMPRESSAO)
        If IsNumeric(strUltimoTipoImpresso) Then
            Me.cboTIPO_IMPRESSAO.SelectedIndex = CInt(strUltimoTipoImpresso)
        End If

        With cboVIAS
            ' TryParse writes straight into SelectedIndex. A missing or non-numeric stored value
            ' yields 0, which selects the first copies option.
            Int32.TryParse(DLLSessao.LerConfig(ULTIMA_IMPRESSAO_VIAS), .SelectedIndex)
        End With

        pnlIMPRIMIR.Visible = True
    End Sub

    ''' <summary>
    ''' Shared by both radio buttons: the account list is usable only in "choose one account" mode.
    ''' </summary>
    Private Sub rdbESCOLHER_CONTA_CheckedChanged(sender As Object, e As EventArgs) Handles rdbESCOLHER_CONTA.CheckedChanged, rdbTODAS_CONTAS.CheckedChanged
        lstCONTAS.Enabled = rdbESCOLHER_CONTA.Checked
    End Sub

    Private Sub btnCANCELAR_IMPRIMIR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR_IMPRIMIR.Click
        pnlIMPRIMIR.Visible = False
        dgvGRADE.Enabled = True
    End Sub

    Private Sub btnOK_IMPRIMIR_Click(sender As Object, e As EventArgs) Handles btnOK_IMPRIMIR.Click

        Dim intNroContas As Integer
        Dim intRecibos As Integer = 1
        Dim stuRECIBOS() As stuLISTA_SERVICO
        Dim objNumExtenso As Comum.NumeroExtenso
        Dim strMoedas() As String
        Dim strNumeroRecibo As String
        Dim objEmpresas As Empresas
        Dim objPessoa As Pessoas
        Dim stuEmp As Empresas.stuEMPRESA
        Dim dblValor As Double = 0
        Dim stuPES As Pessoas.stuPESSOA
        Dim stuRecibo As Relatorios.stuRECIBO
        Dim imprimiu As Boolean = False
        Dim temContas As Boolean


        ' Printing is refused when the list is empty, or when choose mode is on and no list item
        ' is selected.
        If (rdbESCOLHER_CONTA.Checked And lstCONTAS.SelectedIndex = -1) Or lstCONTAS.Items.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione algo para imprimir"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        strNumeroRecibo = ""
        objPessoa = New Pessoas(DLLSessao)
        stuPES = Nothing
        objEmpresas = New Empresas(DLLSessao)
        stuEmp = Nothing

        ' The company data on the receipt comes from the company of the person selected in
        ' cboNOME.
        objPessoa.LocalizarPessoa(cboNOME.SelectedValue, stuPES)
        objEmpresas.LocalizarEmpresa(stuPES.EmpresaID, stuEmp)

        ' In choose mode exactly one receivable is printed, whatever number of rows is selected in
        ' the grid.
        intNroContas = dgvGRADE.SelectedRows.Count

        If rdbESCOLHER_CONTA.Checked Then
            intNroContas = 1
        End If

        ' SelectedIndex 2 means three copies (NroVias is the index plus one). Above three accounts
        ' the user is warned that the copies may overlap and can cancel.
        If intNroContas > 3 And cboVIAS.SelectedIndex = 2 Then
            If MsgBox(DLLSessao.TraduzPalavra("A quantidade de contas selecionadas pode sobrepor os recibos. Deseja continuar?"), MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The array is sized one larger than the account count because slot 0 holds the translated
        ' column headers. The receipt lines start at index 1.
        ReDim stuRECIBOS(intNroContas)
        With dgvGRADE
            stuRECIBOS(0) = New stuLISTA_SERVICO
            stuRECIBOS(0).Descricao = DLLSessao.TraduzPalavra("Referente")
            stuRECIBOS(0).ValorPago = DLLSessao.TraduzPalavra("Valor Pago")
            stuRECIBOS(0).Vencimento = DLLSessao.TraduzPalavra("Vencimento")
            stuRECIBOS(0).Especie = DLLSessao.TraduzPalavra("Tipo Pagamento")

            ' Only selected rows whose data_pago holds a date become receipt lines.
            For intLinha = 1 To .Rows.Count
                If IsDate(.Rows(intLinha - 1).Cells("data_pago").Value.ToString) And .Rows(intLinha - 1).Selected Then
                    If rdbESCOLHER_CONTA.Checked Then
                        Dim valido As Boolean = False
                        Dim id_pagto As String = ""
                        id_pagto = lstCONTAS.SelectedItem.ToString
                        ' The id is the text before the hyphen, minus the space before it. For
                        ' example, "152 - Mensalidade" gives "152".
                        id_pagto = id_pagto.Substring(0, id_pagto.IndexOf("-") - 1).ToString
                        ' In choose mode only the row whose id matches the list item is kept, and
                        ' that id becomes the receipt number.
                        If .Rows(intLinha - 1).Cells("id").Value.ToString = (id_pagto) Then
                            valido = True
                            strNumeroRecibo = .Rows(intLinha - 1).Cells("id").Value.ToString
                        End If
                        If valido = False Then
                            Continue For
                        End If
                    End If

                    imprimiu = True
                    ' The string form of the paid value is implicitly converted and summed into
                    ' the total used in the receipt sentence.
                    dblValor = dblValor + .Rows(intLinha - 1).Cells("valor_pago").Value.ToString
                    stuRECIBOS(intRecibos) = New stuLISTA_SERVICO

                    Dim consulta As New Comum.Consultas(DLLSessao)
                    ' The payment type is read from contas_receber_pagtos for this receivable.
                    ' Only the first returned row is used, so a receivable with several payments
                    ' shows a single type.
                    Dim tipo_pagto As Comum.ContasReceberPagamento.TipoPagto = CByte(consulta.RetornaTabela("select pagto_tipo from contas_receber_pagtos where conta_receber_id = " & CInt(Me.dgvGRADE.Rows(intLinha - 1).Cells("id").Value), 1).Rows(0).Item(0))

                    stuRECIBOS(intRecibos).Descricao = .Rows(intLinha - 1).Cells("servico").Value.ToString
                    stuRECIBOS(intRecibos).ValorPago = CDbl(.Rows(intLinha - 1).Cells("valor_pago").Value).ToString("0.00")
                    stuRECIBOS(intRecibos).Vencimento = CDate(.Rows(intLinha - 1).Cells("vencimento").Value).ToString("dd/MM/yyyy")

                    Select Case tipo_pagto
                        Case Comum.ContasReceberPagamento.TipoPagto.CartaoCredito
                            stuRECIBOS(intRecibos).Especie = DLLSessao.TraduzPalavra("Cartão Crédito")
                        Case Comum.ContasReceberPagamento.TipoPagto.CartaoDebito
                            stuRECIBOS(intRecibos).Especie = DLLSessao.TraduzPalavra("Cartão Débito")
                        Case Comum.ContasReceberPagamento.TipoPagto.Cheque
                            stuRECIBOS(intRecibos).Especie = DLLSessao.TraduzPalavra("Cheque")
                        Case Comum.ContasReceberPagamento.TipoPagto.Dinheiro
                            stuRECIBOS(intRecibos).Especie = DLLSessao.TraduzPalavra("Dinheiro")
                        Case Comum.ContasReceberPagamento.TipoPagto.TransferenciaBancaria
                            ' The matrix layout (print type 0) uses the shorter label
                            ' "Transferência"; the report layout uses the full one.
                            If cboTIPO_IMPRESSAO.SelectedIndex = 0 Then
                                stuRECIBOS(intRecibos).Especie = DLLSessao.TraduzPalavra("Transferência")
                            Else
                                stuRECIBOS(intRecibos).Especie = DLLSessao.TraduzPalavra("Transferência Bancária")
                            End If
                        Case Comum.ContasReceberPagamento.TipoPagto.Outro
                            stuRECIBOS(intRecibos).Especie = DLLSessao.TraduzPalavra("Outro")
                    End Select
                    intRecibos = intRecibos + 1
                End If
            Next
        End With

        ' If no row qualified, for example because none of the selected rows has a payment date,
        ' nothing is printed.
        If Not imprimiu Then
            MsgBox(DLLSessao.TraduzPalavra("Não há valores pagos para imprimir"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The array is trimmed to the header plus the filled lines. With 5 accounts counted but 2
        ' rows matched, intRecibos ends at 3 and the array keeps indexes 0 to 2.
        ReDim Preserve stuRECIBOS(intRecibos - 1)

        stuRecibo = Nothing
        stuRecibo.Cidade = stuEmp.Cidade
        stuRecibo.CidadeCredor = stuRecibo.Cidade
        stuRecibo.Classificacao = New Classificacoes(DLLSessao).RetornaDescricao(stuPES.ClassificacaoID)
        stuRecibo.CnpjCPF = stuEmp.CNPJ
        stuRecibo.DataPagto = Now.Date
        stuRecibo.Endereco = stuEmp.Endereco
        stuRecibo.Estado = stuEmp.UF
        stuRecibo.Fone = stuEmp.Telefone
        stuRecibo.MatriculaAluno = stuPES.NFolha
        stuRecibo.NomeAluno = stuPES.Nome
        stuRecibo.NomeEmpresa = stuEmp.Nome
        stuRecibo.NroVias = cboVIAS.SelectedIndex + 1
        stuRecibo.Salto = Convert.ToInt32(nudSALTORECIBO.Value)
        ' In choose mode a failed conversion of the receipt number is swallowed and the number
        ' keeps its default. Otherwise the number is the id of the first selected row, in
        ' SelectedRows order, that has a paid value.
        If rdbESCOLHER_CONTA.Checked Then
            temContas = True
            Try
                stuRecibo.NroRecibo = CInt(strNumeroRecibo)
            Catch
            End Try
        Else
            For index = 0 To dgvGRADE.SelectedRows.Count - 1
                If Not String.IsNullOrEmpty(dgvGRADE.SelectedRows(index).Cells("valor_pago").Value.ToString) Then
                    stuRecibo.NroRecibo = CInt(dgvGRADE.SelectedRows(index).Cells("id").Value.ToString)
                    Exit For
                End If
            Next
        End If

        stuRecibo.RG = stuPES.RG
        stuRecibo.ServicoVectoValor = stuRECIBOS

        objNumExtenso = New Comum.NumeroExtenso(DLLSessao)
        strMoedas = RetornaMoedaLocal()

        'com valor em dinheiro
        stuRecibo.Frase = DLLSessao.TraduzPalavra("Recebemos de") & " " & stuRecibo.NomeAluno & " " & DLLSessao.TraduzPalavra("a quantia de") & " "
        ' The sentence combines the third entry returned by RetornaMoedaLocal, the total with two
        ' decimals and the total spelled out in words.
        stuRecibo.Frase = stuRecibo.Frase & strMoedas(2) & " " & dblValor.ToString("0.00") & " (" & objNumExtenso.NumeroParaExtenso(CDec(dblValor)) & "), "

        stuRecibo.Frase = stuRecibo.Frase & DLLSessao.TraduzPalavra("referente ao pagamento dos serviços / produtos abaixo citados.")

        ' The chosen print type is saved before printing, so it is restored the next time the
        ' print panel opens.
        DLLSessao.SalvarConfig(ULTIMO_TIPO_IMPRESSAO, cboTIPO_IMPRESSAO.SelectedIndex.ToString)
        ' Type 0 sends the matrix-formatted receipt text as RAW data to the default printer,
        ' because a new PrinterSettings refers to the system default.
        If cboTIPO_IMPRESSAO.SelectedIndex = 0 Then
            Dim objRelatorios As New Relatorios(DLLSessao)
            Dim strRelatorio As String

            strRelatorio = objRelatorios.PagamentoReciboMatricial(stuRecibo)
            Dim prtDlg As New PrintDialog
            Dim hPrinter As IntPtr
            Dim di As New RawPrinterHelper.DOCINFOW
            Dim eject As String = Chr(17)

            prtDlg.PrinterSettings = New Printing.PrinterSettings

            If RawPrinterHelper.OpenPrinter(prtDlg.PrinterSettings.PrinterName, hPrinter, 0) Then
                di.pDataType = "RAW"
                di.pDocName = ""

                ' Inicia o modo de impressão RAW:
                If RawPrinterHelper.StartDocPrinter(hPrinter, 1, di) Then
                    ' Início da página:
                    If RawPrinterHelper.StartPagePrinter(hPrinter) Then

                        ' Escreve o recibo na impressora configurada:
                        RawPrinterHelper.SendStringToPrinter(prtDlg.PrinterSettings.PrinterName, strRelatorio)

                        ' Fim da página:
                        RawPrinterHelper.EndPagePrinter(hPrinter)
                    End If
                    ' Ejeta o papel na impressora configurada:
                    RawPrinterHelper.SendStringToPrinter(prtDlg.PrinterSettings.PrinterName, eject)
                    ' Fim da impressão RAW:
                    RawPrinterHelper.EndDocPrinter(hPrinter)
                End If
                ' The printer handle is closed whenever it was opened, even if the document or
                ' page could not be started.
                RawPrinterHelper.ClosePrinter(hPrinter)
            End If

        Else
            ' Both branches of the following condition call the same builder, so temContas does
            ' not change the report data.
            Dim rel As Stimulsoft.Report.StiReport
            Dim dtb As DataTable

            If temContas = True Then
                dtb = New Relatorios(DLLSessao).PagamentoReciboConvencional(stuRecibo)
            Else
                dtb = New Relatorios(DLLSessao).PagamentoReciboConvencional(stuRecibo)
            End If

            rel = New Stimulsoft.Report.StiReport
            rel.Load(My.Resources.rel_recibo_pagamento)
            ' The table is registered under the name "Datatable1" and the dictionary is
            ' synchronized before the "nvias" variable is set, so the template's variable is
            ' found.
            rel.RegData("Datatable1", dtb)
            rel.Dictionary.Synchronize()
            rel.Dictionary.Variables("nvias").Value = stuRecibo.NroVias.ToString
            ConfiguraRelatorio(rel, stuEmp.Logo, DLLSessao.CaminhoApp, NomePrograma, Not DLLSessao.EhSistemaRegistrado)
            ' The number of copies is saved only when the report layout is used.
            DLLSessao.SalvarConfig(ULTIMA_IMPRESSAO_VIAS, cboVIAS.SelectedIndex.ToString)
            MsgTestaSistemaRegistrado()
            rel.Show()
        End If
        ' The receipt skip value is saved after either print path.
        DLLSessao.SalvarConfig("SALTORECIBO", CStr(nudSALTORECIBO.Value))

    End Sub

#End Region

#Region "Geração de Boletos"

    ''' <summary>
    ''' The boleto generation panel opens only when at least one receivable is selected in the grid.
    ''' </summary>
    Private Sub lnkGERAR_BOLETOS_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkGERAR_BOLETOS.LinkClicked
        If dgvGRADE.SelectedRows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione uma conta a receber corretamente"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        pnlCONTA_GERACAO.Visible = True
        pnlCONTA_GERACAO.BringToFront()
    End Sub

#End Region

End Class
