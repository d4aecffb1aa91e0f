' Builds and prints the payment receipt for the accounts-payable row selected in the grid, and
' handles the filter and creditor controls of the form. btnIMPRIMIR opens the receipt panel and
' restores the last print mode and copy count. btnGERAR_RECIBO then fills a stuRECIBO from company
' 1 and the creditor (a person or another company). It either sends raw text to the default
' printer (mode 0) or shows a Stimulsoft report (other modes). Both paths save the chosen mode and
' copy count, which btnIMPRIMIR reads back the next time.
Imports Galnelia.Academia
Imports Stimulsoft.Report
Imports Galnelia.ControlsNet
Imports Galnelia.Comum
Imports System.Drawing.Printing
Imports Galnelia.Academia.Relatorios

Partial Public Class frmCONTAS_PAGAR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the accounts-payable report form and passes it the current filters: the period-type
    ''' index, the two date texts, the "tipo" column of the selected name row and the selected
    ''' name's id.
    ''' </summary>
    Private Sub btnIMPRIMIR_RELATORIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR_RELATORIO.Click
        Dim intCODIGO As Integer
        intCODIGO = CType(cboNOME.SelectedValue, Integer)

        Abre_Form(frmREL_CONTAS_PAGAR)

        frmREL_CONTAS_PAGAR.InformaFiltros(cboTIPO_PERIODO.SelectedIndex, mskDATA_INI.Text, mskDATA_FIM.Text, CType(CType(cboNOME.SelectedItem, DataRowView)("tipo"), Integer), CType(cboNOME.SelectedValue, Integer))
    End Sub

    Private Sub cboTIPO_PERIODO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_PERIODO.SelectedIndexChanged
        ' Reloads the grid only when both the period type and a name are selected, so changing the
        ' period with no name chosen does nothing.
        If cboTIPO_PERIODO.SelectedIndex > -1 AndAlso cboNOME.SelectedIndex > -1 Then
            CarregaDados(True)
        End If
    End Sub

    Private Sub btnREMOVER_PESSOA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREMOVER_PESSOA.Click
        ' Clearing the text and resetting Tag to 0 marks that no person is chosen; btnPROCURAR
        ' stores the chosen id in the same Tag.
        txtNOME.Text = ""
        txtNOME.Tag = 0
    End Sub

    Private Sub btnPROCURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURAR.Click
        Dim intPESSOA_ID As Integer = AbrePessoasProcura(False, False, 0)
        ' Only a positive id from the search fills the name box, so cancelling the search leaves
        ' the previous person in place.
        If intPESSOA_ID > 0 Then
            Dim cla As New Pessoas(DLLSessao)

            txtNOME.Text = cla.RetornaNome(intPESSOA_ID)
            txtNOME.Tag = intPESSOA_ID
        End If
    End Sub

    Private Sub cboTIPO_CREDOR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_CREDOR.SelectedIndexChanged
        ' Index 1 shows the person panel and index 0 shows the company combo; any other index
        ' hides both.
        Me.pnlPESSOA.Visible = cboTIPO_CREDOR.SelectedIndex = 1
        Me.cboEMPRESA.Visible = cboTIPO_CREDOR.SelectedIndex = 0
    End Sub

    Private Sub btnGERAR_RECIBO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGERAR_RECIBO.Click
        Dim conta As ContasPagar
        Dim contaStu As ContasPagar.stuCONTA_PAGAR
        Dim responsStu As Pessoas.stuPESSOA
        Dim responsCLS As Pessoas
        Dim vValorPago As Double = 0
        Dim strTipoPagto As String = ""
        Dim nroExtenso As NumeroExtenso
        Dim relatorio As Relatorios
        Dim relReport As StiReport

        Dim stuEMP As Empresas.stuEMPRESA
        Dim Empresa As Empresas

        responsCLS = New Pessoas(DLLSessao)
        responsStu = New Pessoas.stuPESSOA

        Empresa = New Empresas(DLLSessao, False, False)
        stuEMP = New Academia.Empresas.stuEMPRESA

        Dim cla As Consultas

        cla = New Consultas(DLLSessao)

        ' Declares two elements (indexes 0 and 1), which are filled further down as the receipt's
        ' line items.
        Dim dadosFinanc(1) As stuLISTA_SERVICO

        If dgvGRADE.SelectedRows.Count = 0 Or cboNOME.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione algo para imprimir", False, False), MsgBoxStyle.Exclamation, )
            Exit Sub
        End If

        ' An empty total cell, which is also what a database null gives through ToString, means
        ' the account has no paid value to print.
        If (String.IsNullOrEmpty(dgvGRADE.SelectedRows(0).Cells("valor_total").Value.ToString())) Then
            MsgBox(DLLSessao.TraduzPalavra("Não há valores pagos para imprimir", False, False), MsgBoxStyle.Exclamation, )
            Exit Sub
        End If

        conta = New ContasPagar(DLLSessao)
        contaStu = New ContasPagar.stuCONTA_PAGAR
        ' The first cell of the selected row holds the key used to load the full account record
        ' into contaStu.
        conta.LocalizarContaPagar(dgvGRADE.SelectedRows(0).Cells(0).Value, contaStu)

        Dim reciboSTU As New stuRECIBO
        reciboSTU.Classificacao = DLLSessao.TraduzPalavra("Credor", False, False)

        ' Company 1 supplies the issuer data (name, CNPJ, address, phone) printed on every
        ' receipt.
        Empresa.LocalizarEmpresa(1, stuEMP)

        ' A positive PessoaID means the creditor is a person; otherwise the creditor is a company,
        ' looked up by the text in the grid's "credor" cell.
        If contaStu.PessoaID > 0 Then

            responsCLS.LocalizarPessoa(contaStu.PessoaID, responsStu)
            reciboSTU.Cidade = stuEMP.Cidade
            reciboSTU.CnpjCPF = stuEMP.CNPJ
            reciboSTU.DataPagto = Now.Date
            reciboSTU.Endereco = stuEMP.Endereco
            reciboSTU.Estado = stuEMP.UF
            reciboSTU.Fone = stuEMP.Telefone
            reciboSTU.MatriculaAluno = responsStu.NFolha
            reciboSTU.NomeAluno = responsStu.Nome
            reciboSTU.NomeEmpresa = stuEMP.Nome
        Else
            reciboSTU.Cidade = stuEMP.Cidade
            reciboSTU.CnpjCPF = stuEMP.CNPJ
            reciboSTU.DataPagto = Now.Date
            reciboSTU.Endereco = stuEMP.Endereco
            reciboSTU.Estado = stuEMP.UF
            reciboSTU.Fone = stuEMP.Telefone
            reciboSTU.MatriculaAluno = responsStu.NFolha
            reciboSTU.NomeEmpresa = stuEMP.Nome

            ' stuEMP is reset and reused for the creditor company, so from here on it no longer
            ' holds company 1.
            stuEMP = New Empresas.stuEMPRESA
            Empresa.LocalizarEmpresa(dgvGRADE.SelectedRows(0).Cells("credor").Value.ToString(), stuEMP)
            reciboSTU.NomeAluno = stuEMP.Nome
            reciboSTU.CnpjCredor = stuEMP.CNPJ
            reciboSTU.CidadeCredor = stuEMP.Cidade
            reciboSTU.EstadoCredor = stuEMP.UF
            reciboSTU.EnderecoCredor = stuEMP.Endereco
            reciboSTU.FoneCredor = stuEMP.Telefone
        End If

        ' The combo index is zero-based, so index 1 gives 2 copies.
        reciboSTU.NroVias = cboVIAS.SelectedIndex + 1
        reciboSTU.NroRecibo = dgvGRADE.SelectedRows(0).Cells("id").Value.ToString
        reciboSTU.RG = responsStu.RG


        Dim formaPagto As ContasReceberPagamento.TipoPagto
        Dim dtPagto As DataTable
        ' The payment type is read straight from the table; the id cell goes through CInt, so the
        ' query gets an integer in text form.
        dtPagto = cla.RetornaTabela("select pagto_tipo from contas_pagar where id = " & CInt(dgvGRADE.SelectedRows(0).Cells("id").Value.ToString).ToString, 0, False)
        ' The stored text is converted to the enum; a value that matches no Case below leaves
        ' strTipoPagto empty.
        formaPagto = CType(dtPagto.Rows(0).Item(0).ToString, ContasReceberPagamento.TipoPagto)
        Select Case formaPagto
            Case ContasReceberPagamento.TipoPagto.CartaoCredito
                strTipoPagto = DLLSessao.TraduzPalavra("Cartão Crédito", False, False)
            Case ContasReceberPagamento.TipoPagto.CartaoDebito
                strTipoPagto = DLLSessao.TraduzPalavra("Cartão Débito", False, False)
            Case ContasReceberPagamento.TipoPagto.Cheque
                strTipoPagto = DLLSessao.TraduzPalavra("Cheque", False, False)
            Case ContasReceberPagamento.TipoPagto.Dinheiro
                strTipoPagto = DLLSessao.TraduzPalavra("Dinheiro", False, False)
            Case ContasReceberPagamento.TipoPagto.TransferenciaBancaria
                ' Matrix mode (index 0) uses the shorter word, likely to fit the narrower text
                ' layout.
                If Me.cboTIPO_IMPRESSAO_RECIBO.SelectedIndex = 0 Then
                    strTipoPagto = DLLSessao.TraduzPalavra("Transferência", False, False)
                Else
                    strTipoPagto = DLLSessao.TraduzPalavra("Transferência Bancária", False, False)

                End If
            Case ContasReceberPagamento.TipoPagto.Outro
                strTipoPagto = DLLSessao.TraduzPalavra("Outro", False, False)
        End Select


        vValorPago = CDbl(dgvGRADE.SelectedRows(0).Cells("valor_total").Value.ToString())


        ' Line item 0 is left blank and item 1 carries the payment kind and amount; for example,
        ' 150.5 becomes "150.50".
        dadosFinanc(0).Descricao = ""
        dadosFinanc(0).Especie = ""
        dadosFinanc(0).Vencimento = ""
        dadosFinanc(0).ValorPago = ""

        dadosFinanc(1).Descricao = ""
        dadosFinanc(1).Especie = strTipoPagto
        dadosFinanc(1).Vencimento = ""
        dadosFinanc(1).ValorPago = vValorPago.ToString("0.00")

        reciboSTU.ServicoVectoValor = dadosFinanc

        ' Index 0 prints plain text straight to the printer; any other index builds and previews
        ' the formatted report.
        If Me.cboTIPO_IMPRESSAO_RECIBO.SelectedIndex = 0 Then
            relatorio = New Relatorios(DLLSessao)
            Dim strRecibo As String = relatorio.PagamentoReciboMatricial(reciboSTU, True)

            Dim dialgImpressora As New PrintDialog()
            Dim hPrinter As IntPtr = 0
            Dim di As RawPrinterHelper.DOCINFOW

            ' A new PrinterSettings starts on the system default printer, and the dialog itself is
            ' never shown, so the receipt goes to that printer without asking.
            dialgImpressora.PrinterSettings = New PrinterSettings()

            ' Each End/Close call runs only if the matching Open/Start call succeeded, so the
            ' spooler sees a complete document/page pair.
            If RawPrinterHelper.OpenPrinter(dialgImpressora.PrinterSettings.PrinterName, hPrinter, 0) Then
                di.pDataType = "RAW"
                di.pDocName = ""

                If RawPrinterHelper.StartDocPrinter(hPrinter, 1, di) Then
                    If RawPrinterHelper.StartPagePrinter(hPrinter) Then
                        RawPrinterHelper.SendStringToPrinter(dialgImpressora.PrinterSettings.PrinterName, strRecibo)
                        RawPrinterHelper.EndPagePrinter(hPrinter)
                    End If
                    RawPrinterHelper.EndDocPrinter(hPrinter)
                End If
                RawPrinterHelper.ClosePrinter(hPrinter)
            End If

        Else
            nroExtenso = New NumeroExtenso(DLLSessao)

            Dim strCnpj As String = ""
            ' Reloads company 1 because in the company-creditor branch stuEMP was overwritten with
            ' the creditor, and the sentence below must name the payer.
            Empresa.LocalizarEmpresa(1, stuEMP)

            ' The CNPJ clause is added only when the CNPJ is present and not empty, so no dangling
            ' "inscrita sob cnpj" appears.
            If Not stuEMP.CNPJ Is Nothing AndAlso stuEMP.CNPJ.Length > 0 Then
                strCnpj = DLLSessao.TraduzPalavra("inscrita sob cnpj", False, False) & " " & stuEMP.CNPJ & " "
            End If

            ' Builds the receipt sentence in three parts: payer and CNPJ, then the amount in
            ' digits and in words, then the creditor from the grid and the payment kind.
            reciboSTU.Frase = DLLSessao.TraduzPalavra("Recebemos de", False, False) & " " & stuEMP.Nome & ", " & strCnpj & DLLSessao.TraduzPalavra("a quantia de", False, False) & " "
            reciboSTU.Frase = reciboSTU.Frase & DLLSessao.TraduzPalavra("R$", False, False) & " " & vValorPago.ToString("0.00") & " (" & nroExtenso.NumeroParaExtenso(vValorPago) & "), "
            reciboSTU.Frase = reciboSTU.Frase & DLLSessao.TraduzPalavra("pago à", False, False) & " " & dgvGRADE.SelectedRows(0).Cells("credor").Value.ToString() & " em " & strTipoPagto & "."

            ' A non-empty note is added after a blank line, below the main sentence.
            If Not (String.IsNullOrEmpty(dgvGRADE.SelectedRows(0).Cells("observacao").Value.ToString())) Then
                reciboSTU.Frase = reciboSTU.Frase & vbCrLf
                reciboSTU.Frase = reciboSTU.Frase & vbCrLf
                reciboSTU.Frase = reciboSTU.Frase & dgvGRADE.SelectedRows(0).Cells("observacao").Value.ToString()
            End If

            Dim dt_DadosRecibo As DataTable

            dt_DadosRecibo = New Relatorios(DLLSessao).PagamentoReciboConvencional(reciboSTU, True)

            relReport = New StiReport
            relReport.Load(My.Resources.rel_recibo_pagamento)


            ' Esconde campos para ajustar ao novo
            ' layout com os dados do aluno
            Dim texto As Stimulsoft.Report.Components.StiText

            ' A width of 0 hides these template fields (enrolment, RG and their labels) without
            ' removing them from the layout.
            texto = CType(relReport.GetComponents("lblMATRICULA"), Stimulsoft.Report.Components.StiText)
            texto.Width = 0
            texto = CType(relReport.GetComponents("txtMATRICULA"), Stimulsoft.Report.Components.StiText)
            texto.Width = 0
            texto = CType(relReport.GetComponents("Text4"), Stimulsoft.Report.Components.StiText)
            texto.Width = 0
            texto = CType(relReport.GetComponents("lblRG"), Stimulsoft.Report.Components.StiText)
            texto.Width = 0
            texto = CType(relReport.GetComponents("txtRG"), Stimulsoft.Report.Components.StiText)
            texto.Width = 0
            texto = CType(relReport.GetComponents("Text6"), Stimulsoft.Report.Components.StiText)
            texto.Width = 0

            ' For a person creditor the company "paid to" field is hidden, and Text33 is bound to
            ' the Nome column of the registered table instead.
            If contaStu.PessoaID > 0 Then
                ' Esconde o campo Pago à empresa.
                texto = CType(relReport.GetComponents("Text9"), Stimulsoft.Report.Components.StiText)
                texto.Width = 0

                ' Insere a pessoa do contas a Pagar
                ' no lugar do campo do aluno.
                CType(relReport.GetComponents("Text33"), Stimulsoft.Report.Components.StiSimpleText).Text = "{Datatable1.Nome}"
            End If

            ' The table is registered and the dictionary synchronized before the nvias variable is
            ' set, so the report's data source and variables match the data passed in.
            relReport.RegData("Datatable1", dt_DadosRecibo)
            relReport.Dictionary.Synchronize()
            relReport.Dictionary.Variables("nvias").Value = reciboSTU.NroVias.ToString()

            ' The company logo is taken from stuEMP, which at this point holds company 1 again
            ' after the reload above.
            ConfiguraRelatorio(relReport, stuEMP.Logo, DLLSessao.CaminhoApp, NomePrograma, Not DLLSessao.EhSistemaRegistrado)
            MsgTestaSistemaRegistrado()
            relReport.Show(True)
        End If

        ' Saving both selections lets btnIMPRIMIR restore them the next time the receipt panel is
        ' opened.
        DLLSessao.SalvarConfig(ULTIMO_TIPO_IMPRESSAO, Me.cboTIPO_IMPRESSAO_RECIBO.SelectedIndex.ToString)
        DLLSessao.SalvarConfig(ULTIMA_IMPRESSAO_VIAS, Me.cboVIAS.SelectedIndex.ToString)

    End Sub

    Private Sub btnCANCELAR_RECIBO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR_RECIBO.Click
        ' Hides the receipt panel without printing or saving any settings.
        pnlRECIBO.Visible = False
    End Sub

    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        ' Only more than one selected row is rejected here; having no row selected is caught later
        ' by btnGERAR_RECIBO.
        If dgvGRADE.SelectedRows.Count > 1 Then
            MsgBox(DLLSessao.TraduzPalavra("Você deve selecionar somente uma conta para imprimir recibos", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim config As String

        ' Lê e da entrada no tipo de impressão
        config = DLLSessao.LerConfig(ULTIMO_TIPO_IMPRESSAO)
        If IsNumeric(config) Then
            ' The numeric config text is converted implicitly to the index, which also fires
            ' cboTIPO_IMPRESSAO_RECIBO_SelectedIndexChanged.
            cboTIPO_IMPRESSAO_RECIBO.SelectedIndex = config
        End If

        ' Modifica a quantidade de vias
        Dim strUltimasVias As String = DLLSessao.LerConfig(ULTIMA_IMPRESSAO_VIAS)

        With cboVIAS
            Dim vias As Integer = .SelectedIndex
            ' If parsing fails, TryParse sets vias to 0, not to the current index, so an
            ' unreadable setting selects the first item (1 copy).
            Integer.TryParse(strUltimasVias, vias)
            .SelectedIndex = vias
        End With

        pnlRECIBO.Visible = True
    End Sub

    Private Sub cboTIPO_IMPRESSAO_RECIBO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_IMPRESSAO_RECIBO.SelectedIndexChanged
        ' Matrix mode forces a single copy and locks the copy combo; the other modes let the user
        ' choose the number of copies.
        If cboTIPO_IMPRESSAO_RECIBO.SelectedIndex = 0 Then
            cboVIAS.Enabled = False
            cboVIAS.SelectedIndex = 0
        Else
            cboVIAS.Enabled = True
        End If
    End Sub

End Class
