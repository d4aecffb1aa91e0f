' Handles several features of the accounts-receivable form: generating bank slips for the selected
' grid rows, printing the grid as a report, opening the installment panel, showing the screen's ad
' label, and enabling or locking the account fields by user permission. pnlCONTA.Tag holds the
' open account's id and is passed to DesquitarConta. When it is zero, the service and product
' handlers prefill values and the permission locks are skipped. A non-Nothing
' lblVALOR_UNITARIO.Tag switches the installment panel to splitting the selected existing account.
' cboTIPO_CONTA index 0 means services and index 1 means products, and edits to the account fields
' set the shared alterou_conta flag.
Imports System.Windows.Forms.DataGridViewColumnSortMode
Imports System.Drawing.Printing
Imports System.ComponentModel

Imports Galnelia.Comum
Imports Galnelia.Comum.Boletos

Partial Public Class frmCONTAS_RECEBER
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks every grid row and processes only the selected ones. For each, it creates a slip with
    ''' the account's due date and value for the chosen checking account, then writes the new slip
    ''' id back to the account. The first row that fails a check leaves the loop through Exit Try,
    ''' so later selected rows are not processed; the Finally block still runs. For example, with 5
    ''' rows selected and the third already paid, 2 slips are created and the message reports "2 de
    ''' 5" with that row's service name.
    ''' </summary>
    Private Sub btnOK_GERACAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK_GERACAO.Click
        If cboCONTA_GERACAO.SelectedIndex = -1 Then
            Call MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente") & " " & DLLSessao.TraduzPalavra("uma") & " " & DLLSessao.TraduzPalavra("Conta Corrente"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim ContasReceber As New ContasReceber(DLLSessao)
        Dim dadosContaReceber As New ContasReceber.stuCONTA_RECEBER

        Dim Boletos As New Boletos(DLLSessao)
        Dim dadosBoleto As New Boletos.stuBoleto

        ' SelectedValue is converted to Integer, so the combo must be bound to numeric account
        ' ids.
        Dim ContaCorrenteID As Integer = cboCONTA_GERACAO.SelectedValue

        Dim ContaCorrentes As New ContasCorrentes(DLLSessao)
        Dim dadosContaCorrente As New ContasCorrentes.stuCONTA_CORRENTE
        ContaCorrentes.LocalizarContaCorrente(ContaCorrenteID, dadosContaCorrente)

        Dim ValoresGerados As Integer = 0

        Dim nomeServico As String = ""
        Dim MotivoErro As String = ""

        ' Checked before the loop, so nothing is written when the checking account does not allow
        ' slips.
        If dadosContaCorrente.GeraBoletos = False Then
            Call MsgBox(DLLSessao.TraduzPalavra("A opção 'Gerar Boletos' está desmarcada para esta conta corrente"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim dr As IEnumerator = Nothing
        Try
            dr = CType(dgvGRADE.Rows, IEnumerable).GetEnumerator
            While dr.MoveNext = True
                With CType(dr.Current, DataGridViewRow)
                    If .Selected Then
                        ' Set before the checks, so on an early exit the failure message names the
                        ' row that stopped the loop.
                        nomeServico = .Cells("servico").Value.ToString

                        If CType(.Cells("quitado").Value, Boolean) Then
                            MotivoErro = DLLSessao.TraduzPalavra("valor da conta já está quitado")
                            Exit Try
                        End If

                        ' A DBNull cell turns into an empty string through ToString, so any
                        ' non-empty text here means a payment was recorded.
                        If String.IsNullOrEmpty(.Cells("valor_pago").Value.ToString) = False Then
                            MotivoErro = DLLSessao.TraduzPalavra("existem valores pagos para esta conta")
                            Exit Try
                        End If

                        ' Reloads the account from storage by the row's id, so the value and
                        ' BoletoID checks use stored data rather than the grid's copy.
                        ContasReceber.LocalizarContaReceber(.Cells("id").Value, dadosContaReceber)

                        If dadosContaReceber.Valor <= 0 Then
                            MotivoErro = DLLSessao.TraduzPalavra("valor negativo ou igual a zero")
                            Exit Try
                        End If

                        If dadosContaReceber.BoletoID > 0 Then
                            MotivoErro = DLLSessao.TraduzPalavra("boleto já foi gerado para esta conta")
                            Exit Try
                        End If

                        ' dadosBoleto is reused for every row, and each field it needs is
                        ' overwritten here before the insert.
                        dadosBoleto.Data = dadosContaReceber.Vencimento
                        dadosBoleto.Status = Boletos.TipoStatus.AEnviar
                        dadosBoleto.Valor = dadosContaReceber.Valor
                        dadosBoleto.ContaCorrenteID = ContaCorrenteID

                        Select Case Boletos.IncluirBoleto(dadosBoleto, True)
                            Case ResultadoGravacaoBoleto.RegistroNaoEncontrado
                                MotivoErro = DLLSessao.TraduzPalavra("registro não encontrado")
                            Case ResultadoGravacaoBoleto.OK
                                ' RetornaUltimoID is read right after the successful insert, so
                                ' the link must be saved before the next row inserts another slip.
                                dadosContaReceber.BoletoID = Boletos.RetornaUltimoID
                                ContasReceber.AlterarContaReceber(dadosContaReceber.ID, dadosContaReceber)
                                ValoresGerados += 1
                        End Select
                    End If
                End With
            End While
        Finally
            ' The enumerator is disposed only when it implements IDisposable.
            If TypeOf dr Is IDisposable Then
                CType(dr, IDisposable).Dispose()
            End If
        End Try

        ' A mismatch against the selected count means a row failed or was skipped. The panel then
        ' stays open; on full success it is hidden.
        If ValoresGerados <> dgvGRADE.SelectedRows.Count Then
            Call MsgBox(DLLSessao.TraduzPalavra("Não foi possível gerar o boleto para a conta") &
                        " '" & nomeServico & "'" & vbNewLine &
                        DLLSessao.TraduzPalavra("Motivo") & ": " & MotivoErro & vbNewLine &
                        DLLSessao.TraduzPalavra("Foram gerados") & " " & ValoresGerados.ToString & " " & DLLSessao.TraduzPalavra("de") & " " & dgvGRADE.SelectedRows.Count.ToString & " " & DLLSessao.TraduzPalavra("registros selecionados"))
        Else
            Call MsgBox(DLLSessao.TraduzPalavra("Boletos gerados com êxito"), MsgBoxStyle.Information)
            pnlCONTA_GERACAO.Visible = False
        End If
    End Sub

    Private Sub btnCANCELAR_GERACAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR_GERACAO.Click
        pnlCONTA_GERACAO.Visible = False
    End Sub

    ''' <summary>
    ''' Selects the person in cboNOME. If the id is not listed, it adds an id/name row to dtPESSOAS
    ''' and searches again. It then sets the period from the first day of the same month twelve
    ''' months back to the last day of the current month, and refreshes the grid.
    ''' </summary>
    Public Sub InformaPessoa(ByVal PessoaID As Integer)
        Call Procura_Item_Combo(cboNOME, PessoaID.ToString)

        If cboNOME.SelectedIndex = -1 Then
            Dim Pessoas As New Galnelia.Academia.Pessoas(DLLSessao)

            cboNOME.Enabled = True
            dtPESSOAS.Rows.Add(PessoaID, Pessoas.RetornaNome(PessoaID))

            Call Procura_Item_Combo(cboNOME, PessoaID.ToString)
        End If

        Dim DataAtual As Date = Now.Date.AddMonths(-12)
        mskDATA_INI.Text = "01/" & DataAtual.ToString("MM/yyyy")
        ' DaysInMonth uses the current year and month, so the end date is always that month's last
        ' day, including 29 in a leap-year February.
        mskDATA_FIM.Text = Date.DaysInMonth(Now.Year, Now.Month).ToString("00") & Now.ToString("/MM/yyyy")

        ' Called with Nothing for sender and arguments, so the refresh handler must not depend on
        ' them.
        btnATUALIZAR_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' The button is disabled while the report is built so repeated clicks cannot start a second
    ''' report. DoEvents lets the wait cursor and the disabled state paint first.
    ''' </summary>
    Private Sub btnIMPRIMIR_RELATORIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR_RELATORIO.Click

        btnIMPRIMIR_RELATORIO.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        Using Report As New Stimulsoft.Report.StiReport()
            Report.Load(My.Resources.rel_contas_receber_tela)

            ' The report reads the grid's current DataSource under the name "datatable", so it
            ' prints the rows as they are currently loaded.
            Report.RegData("datatable", dgvGRADE.DataSource)
            Report.Dictionary.Variables("SubTitulo").Value = subtitulo

            ' Synchronize updates the report dictionary to the registered data and the variable
            ' set just before it.
            Report.Dictionary.Synchronize()

            ConfiguraRelatorio(Report, logo, DLLSessao.CaminhoApp, NomePrograma, Not DLLSessao.EhSistemaRegistrado)
            MsgTestaSistemaRegistrado()
            Cursor.Current = Cursors.Default
            Report.Show(True)
        End Using

        ' Runs after the Using block has disposed the report, so the button comes back only once
        ' the report shown above has returned.
        btnIMPRIMIR_RELATORIO.Enabled = True

    End Sub

    ''' <summary>
    ''' Print type 0 forces a single copy (index 0) and allows the receipt skip value. Any other
    ''' type allows choosing copies and disables the skip.
    ''' </summary>
    Private Sub cboTIPO_IMPRESSAO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_IMPRESSAO.SelectedIndexChanged

        If cboTIPO_IMPRESSAO.SelectedIndex = 0 Then
            cboVIAS.Enabled = False
            cboVIAS.SelectedIndex = 0
            nudSALTORECIBO.Enabled = True
        Else
            cboVIAS.Enabled = True
            nudSALTORECIBO.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Choosing a service clears the product fields. The service's list price fills the total only
    ''' for a new account (Tag 0), so an existing account keeps its stored value.
    ''' </summary>
    Private Sub cboSERVICO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSERVICO.SelectedIndexChanged
        alterou_conta = True
        txtPRODUTO_VALOR_UNITARIO.Text = ""
        txtPRODUTO_QUANTIDADE.Text = ""
        If cboSERVICO.SelectedIndex <> -1 Then
            If CInt(pnlCONTA.Tag) = 0 Then
                txtVALOR.Text = AcertaSeparador(CType(cboSERVICO.SelectedItem, DataRowView).Item("valor"))
            End If
        Else
            'Não grava nada porque assim ele vai testar depois se foi preenchido, gravando em banco, ou gerando 
            'mensagem de erro se um tipo de conta foi selecionada mas seu conteúdo ficou em branco.
        End If
    End Sub

    ''' <summary>
    ''' Together with the two handlers below, this marks the account as edited whenever date, value
    ''' or notes change.
    ''' </summary>
    Private Sub mskDATA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDATA.TextChanged
        alterou_conta = True
    End Sub

    Private Sub txtVALOR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVALOR.TextChanged
        alterou_conta = True
    End Sub

    Private Sub txtOBS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOBS.TextChanged
        alterou_conta = True
    End Sub

    ''' <summary>
    ''' After removing the payment, the status is recomputed from the due date: due today or later
    ''' shows "A Vencer", earlier shows "Em Atraso". The cast throws if mskDATA does not hold a
    ''' valid date.
    ''' </summary>
    Private Sub lnkDESQUITAR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDESQUITAR.LinkClicked
        If MsgBox(DLLSessao.TraduzPalavra("Tem certeza que deseja remover a quitação da conta selecionada?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            Dim ContasReceber As New ContasReceber(DLLSessao)

            ContasReceber.DesquitarConta(pnlCONTA.Tag)

            If CType(mskDATA.Text, Date) >= Now.Date Then txtQUITADO.Text = DLLSessao.TraduzPalavra("A Vencer") Else txtQUITADO.Text = DLLSessao.TraduzPalavra("Em Atraso")
            Call HabilitaCampos(True)
            Call CarregaDados(True)
            lnkDESQUITAR.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Applies Habilitar to the account fields, but for a non-administrator editing an existing
    ''' account (Tag not 0) missing rights override it. Without PermiteAlterarContas, the main
    ''' fields stay locked. Without PermiteAlterarPagtos, the payment OK button keeps whatever state
    ''' it had.
    ''' </summary>
    Private Sub HabilitaCampos(ByVal Habilitar As Boolean)
        Dim ForaAdm As Boolean = False
        Dim ForaAdmPagto As Boolean = False

        ' Notes are reset to editable on each call because only the restricted branch locks them,
        ' and Habilitar does not touch them.
        txtOBS.ReadOnly = False
        ' This And does not short-circuit, so both operands are always evaluated.
        If (Not DLLSessao.DadosUsuario.Administrador And CInt(pnlCONTA.Tag) <> 0) Then
            If Not DLLSessao.DadosUsuario.PermiteAlterarContas Then
                cboSERVICO.Enabled = False
                cboPRODUTO.Enabled = False
                mskDATA.ReadOnly = True
                btnDATA.Enabled = False
                txtVALOR.ReadOnly = True
                txtOBS.ReadOnly = True
                txtPRODUTO_VALOR_UNITARIO.ReadOnly = True
                txtPRODUTO_QUANTIDADE.ReadOnly = True

                ForaAdm = True
            End If

            If Not DLLSessao.DadosUsuario.PermiteAlterarPagtos Then
                ForaAdmPagto = True
            End If

        End If

        If Not ForaAdm Then
            cboSERVICO.Enabled = Habilitar
            cboPRODUTO.Enabled = Habilitar
            mskDATA.ReadOnly = Not Habilitar
            btnDATA.Enabled = Habilitar
            txtVALOR.ReadOnly = Not Habilitar
        End If
        If Not ForaAdmPagto Then btnPAGAMENTO_OK.Enabled = Habilitar
        ' These flags follow Habilitar even for restricted users. Only the payment OK button is
        ' guarded by PermiteAlterarPagtos.
        incluir_pagto_enabled = Habilitar
        excluir_pagto_enabled = Habilitar

        ' Background colors follow the final ReadOnly state, whichever branch set it: Control when
        ' read-only, Window when editable.
        If mskDATA.ReadOnly Then
            mskDATA.BackColor = Color.FromName("Control")
        Else
            mskDATA.BackColor = Color.FromName("Window")
        End If

        If txtVALOR.ReadOnly Then
            txtVALOR.BackColor = Color.FromName("Control")
        Else
            txtVALOR.BackColor = Color.FromName("Window")
        End If

        If txtOBS.ReadOnly Then
            txtOBS.BackColor = Color.FromName("Control")
        Else
            txtOBS.BackColor = Color.FromName("Window")
        End If

        ' The type stays locked with the item, as switching it re-enables the service or product combo.
        cboTIPO_CONTA.Enabled = Habilitar And Not ForaAdm

        ' Quantity and unit price follow Habilitar only for non-service types. For services (index
        ' 0) they always stay disabled.
        If Not (cboTIPO_CONTA.SelectedIndex = 0) Then
            txtPRODUTO_QUANTIDADE.Enabled = Habilitar
            txtPRODUTO_VALOR_UNITARIO.Enabled = Habilitar
        Else
            txtPRODUTO_QUANTIDADE.Enabled = False
            txtPRODUTO_VALOR_UNITARIO.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears the rate as well as disabling it, so a hidden rate is not kept for later.
    ''' </summary>
    Private Sub chkCALC_JUROS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCALC_JUROS.CheckedChanged

        If chkCALC_JUROS.Checked Then
            txtJUROS_TAXA.Enabled = True
            cboJUROS_TIPO.Enabled = True
        Else
            txtJUROS_TAXA.Enabled = False
            txtJUROS_TAXA.Clear()
            cboJUROS_TIPO.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The separator is normalized before the length check, because AcertaSeparador may change the
    ''' text's length.
    ''' </summary>
    Private Sub txtJUROS_TAXA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJUROS_TAXA.LostFocus

        With txtJUROS_TAXA
            .Text = AcertaSeparador(.Text)
            ' Setting Text in code skips MaxLength, so this keeps the leftmost characters. For
            ' example, "123,00" with MaxLength 5 becomes "123,0".
            If .Text.Length > .MaxLength Then .Text = .Text.Substring(0, .MaxLength)
        End With

    End Sub

    ''' <summary>
    ''' In split mode (Tag set), the total comes from the selected grid row instead of the service
    ''' price, so the split keeps the original account's value.
    ''' </summary>
    Private Sub cboPARCELA_SERVICO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPARCELA_SERVICO.SelectedIndexChanged

        If cboPARCELA_SERVICO.SelectedIndex <> -1 Then
            If lblVALOR_UNITARIO.Tag IsNot Nothing Then
                'Coloca o valor da conta original e impede que o usuário altere o valor total de cada parcela.
                lblVALOR_SERVICO.Text = AcertaSeparador(dgvGRADE.SelectedRows(0).Cells("valor").Value)
            Else
                lblVALOR_SERVICO.Text = AcertaSeparador(CType(cboPARCELA_SERVICO.SelectedItem, DataRowView).Item("valor"))
            End If
        Else
            'Não grava nada porque assim ele vai testar depois se foi preenchido, gravando em banco, ou gerando 
            'mensagem de erro se um tipo de conta foi selecionada mas seu conteúdo ficou em branco.
        End If

    End Sub

    ''' <summary>
    ''' Refuses splitting when nothing is selected, when the row has a product id, or when it is
    ''' already paid. Otherwise it sets Tag to 1 before AbreParcelamento, which reads that Tag.
    ''' </summary>
    Private Sub lnkPARCELAR_CONTA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPARCELAR_CONTA.LinkClicked
        If dgvGRADE.SelectedRows.Count = 0 Then
            Call MsgBox(DLLSessao.TraduzPalavra("Selecione uma conta corretamente"), MsgBoxStyle.Exclamation)
        ElseIf dgvGRADE.SelectedRows(0).Cells("produto_id").Value IsNot DBNull.Value Then
            Call MsgBox(DLLSessao.TraduzPalavra("Este tipo de conta não permite parcelamento"), MsgBoxStyle.Exclamation)
        ElseIf CType(dgvGRADE.SelectedRows(0).Cells("quitado").Value, Boolean) Then
            Call MsgBox(DLLSessao.TraduzPalavra("Não é possível parcelar uma conta já quitada"), MsgBoxStyle.Exclamation)
        Else
            lblVALOR_UNITARIO.Tag = 1
            AbreParcelamento()
        End If
    End Sub

    ''' <summary>
    ''' Stops early if the password check fails. Otherwise it clears previous installment rows and
    ''' inputs, shows the panel and disables the grid so the selection cannot change while the panel
    ''' is open. In split mode, a read-only summary of the row replaces the service combo.
    ''' </summary>
    Private Sub AbreParcelamento()
        If Testa_Senha(Usuarios.TipoSenha.IncluirConta) = False Then Exit Sub

        dtPARCELAS.Rows.Clear()
        ' Changing the index raises the combo's handler, which in split mode reads SelectedRows(0)
        ' from the grid.
        If cboPARCELA_SERVICO.Items.Count > 0 Then cboPARCELA_SERVICO.SelectedIndex = 0

        cboJUROS_TIPO.SelectedIndex = 0
        txtPARCELA_NUMERO.Text = ""
        txtPARCELA_DIA_VENCTO.Text = ""

        chkCALC_JUROS.Checked = False
        chkPARCELAS_ARREDONDAR.Checked = False

        lblVALOR_UNITARIO.BringToFront()
        lblVALOR_UNITARIO.Visible = True
        dgvGRADE.Enabled = False

        ' The zero total is written with a comma decimal separator, matching the format
        ' AcertaSeparador produces elsewhere here.
        lblPARCELA_TOTAL.Text = "0,00"

        If lblVALOR_UNITARIO.Tag IsNot Nothing Then
            Dim dadosContaReceber As New ContasReceber.stuCONTA_RECEBER
            Dim ContasReceber As New ContasReceber(DLLSessao)

            ' The located account record is not used further in this method.
            ContasReceber.LocalizarContaReceber(CType(dgvGRADE.SelectedRows(0).Cells("id").Value, Integer), dadosContaReceber)

            pnlCOMBO.Visible = False
            pnlTEXT.Visible = True
            pnlTEXT.Location = pnlCOMBO.Location
            txtSERVICO_DATA_VALOR.Text = dgvGRADE.SelectedRows(0).Cells("servico").Value.ToString & " - " &
                                         CType(dgvGRADE.SelectedRows(0).Cells("vencimento").Value, Date).ToString("dd/MM/yyyy") & " - R$ " &
                                         AcertaSeparador(dgvGRADE.SelectedRows(0).Cells("valor").Value)

            ' FindString matches the service name as a prefix and returns -1 when nothing matches,
            ' which clears the combo's selection.
            cboPARCELA_SERVICO.SelectedIndex = cboPARCELA_SERVICO.FindString(dgvGRADE.SelectedRows(0).Cells("servico").Value.ToString)
            txtPARCELA_NUMERO.Focus()
        Else
            cboPARCELA_SERVICO.Enabled = True
            pnlCOMBO.Visible = True
            pnlTEXT.Visible = False
            ' The handler is called directly because setting SelectedIndex to 0 when it is already
            ' 0 raises no event, and the total label would stay unset.
            cboPARCELA_SERVICO_SelectedIndexChanged(Nothing, Nothing)
            cboPARCELA_SERVICO.Focus()
        End If

        cboPARCELA_SERVICO.Focus()
    End Sub

    ''' <summary>
    ''' Only administrators can edit the payment date; other users see the field disabled and its
    ''' picker button hidden.
    ''' </summary>
    Private Sub TesteUsuarioDataPagto()
        mskDATA_PAGO.Enabled = DLLSessao.DadosUsuario.Administrador
        btnDATA_PAGO.Visible = DLLSessao.DadosUsuario.Administrador
    End Sub

    Public Sub ArrumaPropagandaContasReceber()
        ' Looks for an ad row for this screen in the session's ad table; -1 means none was found.
        Dim indice As Integer = Procura_Item_Datatable(DLLSessao.dtPropagandas, "tela", Propagandas.Tela.Contas_Receber)
        If indice <> -1 Then

            Dim dr As DataRow = DLLSessao.dtPropagandas.Rows(indice)
            ' Tag stores "id;link" for the click handler, which passes the whole string to
            ' ProcessaClickPropaganda.
            lblLINK_PROPAGANDA.Tag = CStr(dr("id")) & ";" & dr("link").ToString
            lblLINK_PROPAGANDA.Text = dr("texto").ToString
            lblLINK_PROPAGANDA.ForeColor = ServicosOnline.RetornaCorPropaganda(CInt(dr("cor_rgb")))
            dr = Nothing

            ' The grid gives up 13 pixels to make room for the ad label, and the grid is shrunk
            ' again on each call that finds an ad.
            dgvGRADE.Height = dgvGRADE.Height - 13
            lblLINK_PROPAGANDA.Visible = True

        Else
            lblLINK_PROPAGANDA.Visible = False
            lblLINK_PROPAGANDA.Tag = Nothing
        End If

    End Sub


    ''' <summary>
    ''' Relies on Tag being set by ArrumaPropagandaContasReceber; the label is visible only in that
    ''' case.
    ''' </summary>
    Private Sub lblLINK_PROPAGANDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLINK_PROPAGANDA.Click
        ProcessaClickPropaganda(lblLINK_PROPAGANDA.Tag.ToString)
    End Sub

    ''' <summary>
    ''' Index 1 (products) enables the quantity, unit price and product combo; index 0 shows the
    ''' service combo. Quantity and unit price are cleared on every switch.
    ''' </summary>
    Private Sub cboTIPO_CONTA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_CONTA.SelectedIndexChanged
        txtPRODUTO_VALOR_UNITARIO.Text = ""
        txtPRODUTO_VALOR_UNITARIO.Enabled = (cboTIPO_CONTA.SelectedIndex = 1)
        lblPRODUTO_VALOR_UNITARIO.Enabled = (cboTIPO_CONTA.SelectedIndex = 1)
        txtPRODUTO_QUANTIDADE.Text = ""
        txtPRODUTO_QUANTIDADE.Enabled = (cboTIPO_CONTA.SelectedIndex = 1)
        lblPRODUTO_QUANTIDADE.Enabled = (cboTIPO_CONTA.SelectedIndex = 1)
        cboPRODUTO.Visible = (cboTIPO_CONTA.SelectedIndex = 1)
        cboPRODUTO.Enabled = (cboTIPO_CONTA.SelectedIndex = 1)

        cboSERVICO.Visible = (cboTIPO_CONTA.SelectedIndex = 0)
        cboSERVICO.Enabled = (cboTIPO_CONTA.SelectedIndex = 0)

        ' The handler is also called explicitly so the prefill runs even when index 0 was already
        ' selected and no event fired.
        If cboSERVICO.Items.Count > 0 And cboTIPO_CONTA.SelectedIndex = 0 Then
            cboSERVICO.SelectedIndex = 0
            Call cboSERVICO_SelectedIndexChanged(sender, e)
        End If
        If cboPRODUTO.Items.Count > 0 And cboTIPO_CONTA.SelectedIndex = 1 Then
            cboPRODUTO.SelectedIndex = 0
            Call cboPRODUTO_SelectedIndexChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' For a new account, it fills the unit price from the product's valor_venda, sets quantity to
    ''' 1 and makes the total equal the unit price. For an existing account with both fields blank,
    ''' it sets quantity 1 and unit price equal to the current total, so 1 × unit price still
    ''' matches the stored total.
    ''' </summary>
    Private Sub cboPRODUTO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPRODUTO.SelectedIndexChanged
        alterou_conta = True
        If cboPRODUTO.SelectedIndex <> -1 Then
            If CInt(pnlCONTA.Tag) = 0 Then
                txtPRODUTO_VALOR_UNITARIO.Text = AcertaSeparador(CType(cboPRODUTO.SelectedItem, DataRowView).Item("valor_venda"))
                txtPRODUTO_QUANTIDADE.Text = AcertaSeparador("1")
                txtVALOR.Text = txtPRODUTO_VALOR_UNITARIO.Text
            ElseIf txtPRODUTO_QUANTIDADE.Text = String.Empty And txtPRODUTO_VALOR_UNITARIO.Text = String.Empty Then
                txtPRODUTO_QUANTIDADE.Text = AcertaSeparador("1")
                txtPRODUTO_VALOR_UNITARIO.Text = txtVALOR.Text
            End If
        Else
            'Não grava nada porque assim ele vai testar depois se foi preenchido, gravando em banco, ou gerando 
            'mensagem de erro se um tipo de conta foi selecionada mas seu conteúdo ficou em branco.
        End If
    End Sub

End Class
