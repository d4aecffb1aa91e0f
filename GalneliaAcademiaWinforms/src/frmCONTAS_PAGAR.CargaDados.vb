' Runs the accounts-payable form: on Load, AjustaTela sizes the screen, applies menu restrictions
' and restores the last period, then EncheCombos fills every combo and ends in EncheComboCredor,
' which triggers the first silent data load. CarregaDados is the single load path: it validates
' the period, sends the selected creditor (company or person) to the report query, rebuilds the
' grid, then enables actions, recalculates the totals and saves the period to settings. The
' creditor combo's Tag and the shared calendar's Tag are state that the handlers read: the first
' suppresses reloads while rebinding, the second routes a picked date to the right field.
Imports Galnelia.ControlsNet
Imports Galnelia.Comum.modPUBLICO
Imports Galnelia.Comum.modSISTEMA
Imports Galnelia.AcademiaWinforms.modPRINCIPAL
Partial Public Class frmCONTAS_PAGAR
  Inherits System.Windows.Forms.Form

  Private Sub frmCONTAS_PAGAR_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    GC.Collect()
  End Sub

  Private Sub frmCONTAS_PAGAR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    AjustaTela()
    EncheCombos()
  End Sub

  Private Sub frmCONTAS_PAGAR_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    CentralizaObjeto(pnlVAZIO, Me)
    CentralizaObjeto(pnlCONTA, Me)
    CentralizaObjeto(pnlCOPIAR_CONTAS, Me)
    CentralizaObjeto(pnlRECIBO, Me)
  End Sub

  Private Sub AjustaTela()
    Me.Location = New Point(0, 0)
    Me.Size = New Size(frmPRINCIPAL.Width - 30, frmPRINCIPAL.Height - 130)

    pnlPESSOA.Location = New Point(cboEMPRESA.Left - 3, cboEMPRESA.Top - 3)

    ' VB copies a ByRef property argument back after the call, so SelectedIndex receives the
    ' parsed number, or 0 when the stored text doesn't parse.
    Integer.TryParse(DLLSessao.LerConfig(ULTIMA_IMPRESSAO_VIAS), cboVIAS.SelectedIndex)

	  'Tradução automática
	  DLLSessao.TraduzTela(Me)

    '-----------------------------
    ' verifica restrição de menus
    Dim Usuarios As New Comum.Usuarios(DLLSessao)
    If Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1RELATORIO") Or _
       Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2REL_FINANCEIRO") Or _
       Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu3REL_CONTAS_PAGAR") Then
      btnIMPRIMIR_RELATORIO.Visible = False
    End If
    If Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2PESSOA") OrElse
       Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2EMPRESA") OrElse
       Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1CADASTRO") Then
      lnkCONSULTA_CADASTRO.Visible = False
    End If

    ' The setting is stored as "start;end" by CarregaDados. An empty or malformed value makes
    ' DadosP(1) throw, which is swallowed, so the masks keep what was set before the failure.
    Try
      'busca ultimo periodo usado
      Dim P As String = My.Settings.UltimoPeriodoContasPagar
      Dim DadosP() As String = P.Split(";"c)
      Me.mskDATA_INI.Text = DadosP(0)
      Me.mskDATA_FIM.Text = DadosP(1)
    Catch ex As Exception
    End Try
  End Sub

  Private Sub EncheCombos()
    Dim CondicaoUsuario As String
    Dim Consultas As New Comum.Consultas(DLLSessao)
    Dim Usuarios As New Comum.Usuarios(DLLSessao)
    Dim Combo As DataTable

    ' cboTIPO_PERIODO
    Me.cboTIPO_PERIODO.DataSource = New String() {DLLSessao.TraduzPalavra("Vencimento"), DLLSessao.TraduzPalavra("Pagamento")}
    cboTIPO_PERIODO.SelectedIndex = 0

    CondicaoUsuario = Usuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
    ' The restriction text goes straight after "where id in", so it must already be a
    ' parenthesised list; empty means the user sees every company.
    If Not String.IsNullOrEmpty(CondicaoUsuario) Then CondicaoUsuario = " where id in " & CondicaoUsuario
    Combo = Consultas.RetornaTabela("select id, nome from empresas" & CondicaoUsuario & " order by nome")
    ' A copy is bound, so this combo does not share its table with other bindings.
    cboEMPRESA.DataSource = Combo.Copy
    cboEMPRESA.DisplayMember = "nome"
    cboEMPRESA.ValueMember = "id"
    If cboEMPRESA.Items.Count > 0 Then cboEMPRESA.SelectedIndex = 0

    Combo = New DataTable
    ' The ids are Byte, so SelectedValue on this combo comes back as a Byte and not an Integer.
    Combo.Columns.Add("id", GetType(Byte))
    Combo.Columns.Add("descricao", GetType(String))
    Combo.Rows.Add(CByte(0), DLLSessao.TraduzPalavra("Dinheiro"))
    Combo.Rows.Add(CByte(1), DLLSessao.TraduzPalavra("Cheque"))
    Combo.Rows.Add(CByte(2), DLLSessao.TraduzPalavra("Cartão de Crédito"))
    Combo.Rows.Add(CByte(3), DLLSessao.TraduzPalavra("Cartão de Débito"))
    Combo.Rows.Add(CByte(4), DLLSessao.TraduzPalavra("Tranferência Bancária"))
    Combo.Rows.Add(CByte(5), DLLSessao.TraduzPalavra("Outro"))

    Me.cboTIPO_PAGTO.DataSource = Combo
    Me.cboTIPO_PAGTO.DisplayMember = "descricao"
    Me.cboTIPO_PAGTO.ValueMember = "id"
    Me.cboTIPO_PAGTO.SelectedIndex = 0

    ' conta corrente
    Combo = Consultas.RetornaTabela("select id, descricao from contas_correntes order by descricao")
    Me.cboCONTA_CORRENTE.DataSource = Combo
    Me.cboCONTA_CORRENTE.DisplayMember = "descricao"
    Me.cboCONTA_CORRENTE.ValueMember = "id"
    If Me.cboCONTA_CORRENTE.Items.Count > 0 Then Me.cboCONTA_CORRENTE.SelectedIndex = 0

    ' tipo credor
    cboTIPO_CREDOR.Items.Clear()
    cboTIPO_CREDOR.Items.Add(DLLSessao.TraduzPalavra("Empresa"))
    cboTIPO_CREDOR.Items.Add(DLLSessao.TraduzPalavra("Pessoa"))
    cboTIPO_CREDOR.SelectedIndex = 0

    ' This fills the creditor combo and also runs the first silent CarregaDados, so the date masks
    ' restored in AjustaTela are already in place.
    EncheComboCredor()

    ' tipo impressão
    cboTIPO_IMPRESSAO_RECIBO.Items.Clear()
    cboTIPO_IMPRESSAO_RECIBO.Items.Add(DLLSessao.TraduzPalavra("Matricial"))
    cboTIPO_IMPRESSAO_RECIBO.Items.Add(DLLSessao.TraduzPalavra("Convencional"))
    cboTIPO_IMPRESSAO_RECIBO.SelectedIndex = 0

    ' The fallback for when no vias index is selected after the saved-config read in AjustaTela.
    If cboVIAS.SelectedIndex = -1 Then cboVIAS.SelectedIndex = 0
    cboTIPO_IMPRESSAO_RECIBO.SelectedIndex = 0

    ' print type of the Imprimir Recibo panel
    cboTIPO_IMPRESSAO.Items.Clear()
    cboTIPO_IMPRESSAO.Items.Add(DLLSessao.TraduzPalavra("Matricial"))
    cboTIPO_IMPRESSAO.Items.Add(DLLSessao.TraduzPalavra("Convencional"))
    cboTIPO_IMPRESSAO.SelectedIndex = 0
  End Sub

  Private Sub EncheComboCredor()
    Dim Rst, CondicaoUsuario, strSQLPessoas, strSQLEmpresas As String
    Dim Consultas As New Comum.Consultas(DLLSessao)
    Dim Usuarios As New Comum.Usuarios(DLLSessao)
    Dim Combo As DataTable
    Dim Linha As DataRow

    CondicaoUsuario = Usuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)

    If Not String.IsNullOrEmpty(CondicaoUsuario) Then CondicaoUsuario = " where id in " & CondicaoUsuario
    strSQLEmpresas = "select id, nome, 0 as tipo from empresas" & CondicaoUsuario
    ' Companies are listed whether or not they have accounts, but people only if at least one
    ' contas_pagar row points to them. The constant tipo column (0 company, 1 person) is what
    ' later code reads to tell the two apart.
    strSQLPessoas = "select distinct pessoas.id, nome, 1 as tipo from pessoas inner join contas_pagar on contas_pagar.pessoa_id = pessoas.id"

    Rst = "select credores.* from (" &
          strSQLEmpresas &
          " union all " &
          strSQLPessoas &
          ") credores order by credores.nome"
    Combo = Consultas.RetornaTabela(Rst)
    Linha = Combo.NewRow
    Linha("id") = 0
    Linha("nome") = DLLSessao.TraduzPalavra("Todos")
    Linha("tipo") = 0
    Combo.Rows.InsertAt(Linha, 0)

    ' The variable is reused to remember the name shown before rebinding, so the same creditor can
    ' be reselected by text.
    CondicaoUsuario = cboNOME.Text
    ' While Tag is "at", the SelectedIndexChanged handler skips loading, so rebinding and
    ' restoring do not trigger queries. After Tag is cleared, the handler is called once by hand
    ' to do a single silent load.
    cboNOME.Tag = "at"
    cboNOME.DataSource = Combo
    cboNOME.DisplayMember = "nome"
    cboNOME.ValueMember = "id"
    'recupera anterior
    cboNOME.SelectedIndex = cboNOME.FindStringExact(CondicaoUsuario)
    If cboNOME.SelectedIndex = -1 Then cboNOME.SelectedIndex = 0
    cboNOME.Tag = Nothing
    cboNOME_SelectedIndexChanged(Nothing, Nothing)
  End Sub

  Private Sub btnDATA_INI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
    ' The period calendar opens at fixed form coordinates, unlike the panel-relative placement
    ' used for the account fields.
    mc.Location = New Point(230, 78)
    mc.Tag = "ini"
    If IsDate(mskDATA_INI.Text) Then mc.SetDate(CDate(mskDATA_INI.Text))
    mc.BringToFront()
    mc.Visible = True
  End Sub

  Private Sub btnDATA_FIM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
    mc.Location = New Point(367, 78)
    mc.Tag = "fim"
    If IsDate(mskDATA_FIM.Text) Then mc.SetDate(CDate(mskDATA_FIM.Text))
    mc.BringToFront()
    mc.Visible = True
  End Sub

  Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
    ' One calendar serves five date fields. The Tag set by the button that opened it decides which
    ' mask gets the chosen date.
    Select Case mc.Tag.ToString
      Case "ini"
        ' The date is written as dd/MM/yyyy, while IsDate and CDate elsewhere parse by the current
        ' culture.
        mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
      Case "fim"
        mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
      Case "data"
        mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
      Case "pago"
        mskDATA_PAGO.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
      Case "parcela"
        mskDATA_PARCELA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
    End Select
    mc.Visible = False
  End Sub

  ''' <summary>
  ''' With Silencioso set, a failed check exits without a message or focus change, leaving the
  ''' previous grid as it was; the combo-change reload uses this.
  ''' </summary>
  Private Sub CarregaDados(ByVal Silencioso As Boolean)
    If Not IsDate(mskDATA_INI.Text) Then
      If Not Silencioso Then
        MsgBox("Você deve informar a data de início corretamente", MsgBoxStyle.Exclamation)
        mskDATA_INI.Focus()
      End If
      Exit Sub
    End If
    If Not IsDate(mskDATA_FIM.Text) Then
      If Not Silencioso Then
        MsgBox("Você deve informar a data final corretamente", MsgBoxStyle.Exclamation)
        mskDATA_FIM.Focus()
      End If
      Exit Sub
    End If

    ' Equal start and end dates pass, so a single-day period is allowed.
    If CDate(mskDATA_INI.Text) > CDate(mskDATA_FIM.Text) Then
      If Not Silencioso Then
        MsgBox("A data inicial deve ser menor que a data final", MsgBoxStyle.Exclamation)
        mskDATA_INI.Focus()
      End If
      Exit Sub
    End If

    ' buscar dados
    Dim Retorno As Academia.Relatorios.stuRELATORIO
    Dim PessoaID, EmpresaID As Integer
    Dim Relatorios As New Academia.Relatorios(DLLSessao)

    PessoaID = 0
    EmpresaID = 0

    pnlRECIBO.Visible = False
    If CInt(DirectCast(cboNOME.SelectedItem, DataRowView)("tipo")) = 0 Then
      EmpresaID = cboNOME.SelectedValue
    Else
      PessoaID = cboNOME.SelectedValue
    End If

    ' The period-type index goes through as is: 0 filters by due date, 1 by payment date, matching
    ' the order of the cboTIPO_PERIODO items.
    Retorno = Relatorios.DtContasPagar(CDate(mskDATA_INI.Text), CDate(mskDATA_FIM.Text), EmpresaID,
                                        PessoaID, cboTIPO_PERIODO.SelectedIndex, 0, 0, False, False)

    Dim gv As DataGridView

    gv = dgvGRADE
    '_______________________________________________________________________
    'Limpa o grid
    gv.Columns.Clear()
    gv.DataSource = Retorno.DT
    If gv.Rows.Count = 0 Then
      pnlVAZIO.Visible = True
    Else
      pnlVAZIO.Visible = False
    End If

    gv.Columns("id").Visible = False
    ' The creditor column only matters when all creditors are listed. With a single creditor it is
    ' hidden, and observacao widens from 170 to 330 to take the freed space.
    If cboNOME.SelectedIndex = 0 Then
      gv.Columns("credor").HeaderText = DLLSessao.TraduzPalavra("Credor")
      gv.Columns("credor").Width = 200
      gv.Columns("credor").Visible = True
    Else
      gv.Columns("credor").Visible = False
    End If
    gv.Columns("previsao_data").HeaderText = DLLSessao.TraduzPalavra("Vencimento")
    gv.Columns("previsao_data").Width = 90
    gv.Columns("previsao_valor").HeaderText = DLLSessao.TraduzPalavra("Pre. Valor")
    gv.Columns("previsao_valor").Width = 100
    gv.Columns("previsao_valor").DefaultCellStyle.Format = "0.00"
    gv.Columns("observacao").HeaderText = DLLSessao.TraduzPalavra("Observação")
    If cboNOME.SelectedIndex = 0 Then
      gv.Columns("observacao").Width = 170
    Else
      gv.Columns("observacao").Width = 330
    End If
    gv.Columns("vencimento").HeaderText = DLLSessao.TraduzPalavra("Pagamento")
    gv.Columns("vencimento").Width = 90
    gv.Columns("valor_total").HeaderText = DLLSessao.TraduzPalavra("Valor")
    gv.Columns("valor_total").Width = 100
    gv.Columns("valor_total").DefaultCellStyle.Format = "0.00"

    gv = Nothing

    '_______________________________________________________________________
    AtivarDados(True)
    ' CalculaTotais reads dgvGRADE.DataSource, so it must run after the new table is bound.
    CalculaTotais()
    MsgTestaSistemaRegistrado()

    'grava ultimo periodo completo usado
    Try
      ' Saved as "start;end" only after a successful load; AjustaTela splits on the semicolon.
      My.Settings.UltimoPeriodoContasPagar = mskDATA_INI.Text & ";" & mskDATA_FIM.Text
      My.Settings.Save()
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Every row counts as predicted. A row with a valor_total counts as paid with that value;
  ''' otherwise it counts as late with its predicted value. Example: rows (100, paid 105) and (50,
  ''' none) give predicted 2/150, paid 1/105, late 1/50.
  ''' </summary>
  Private Sub CalculaTotais()
    Dim Linha As DataRow
    Dim PrevNUM As Integer = 0
    Dim PrevVALOR As Double = 0
    Dim RealNUM As Integer = 0
    Dim RealVALOR As Double = 0
    Dim AtrasoNUM As Integer = 0
    Dim AtrasoVALOR As Double = 0

    ' Before the first successful load there is no DataSource, and all six labels show zero.
    If dgvGRADE.DataSource IsNot Nothing Then
      For Each Linha In CType(dgvGRADE.DataSource, DataTable).Rows
        PrevNUM += 1
        PrevVALOR += CType(Linha("previsao_valor"), Double)
        If Linha("valor_total") IsNot DBNull.Value Then
          RealNUM += 1
          RealVALOR += CType(Linha("valor_total"), Double)
        Else
          AtrasoNUM += 1
          AtrasoVALOR += CType(Linha("previsao_valor"), Double)
        End If
      Next
    End If

    Me.lblPREV_NUM.Text = PrevNUM.ToString
    Me.lblPREV_VALOR.Text = AcertaSeparador(PrevVALOR)
    Me.lblREAL_NUM.Text = RealNUM.ToString
    Me.lblREAL_VALOR.Text = AcertaSeparador(RealVALOR)
    Me.lblATRASO_NUM.Text = AtrasoNUM.ToString
    Me.lblATRASO_VALOR.Text = AcertaSeparador(AtrasoVALOR)
  End Sub

  Private Sub AtivarDados(ByVal acao As Boolean)
    btnIMPRIMIR_RELATORIO.Enabled = acao
    btnIMPRIMIR.Enabled = acao
    If cboNOME.SelectedIndex = 0 Then
      lnkCONSULTA_CADASTRO.Enabled = False
    Else
      lnkCONSULTA_CADASTRO.Enabled = acao
    End If
    lnkINCLUIR.Enabled = acao
    lnkALTERAR.Enabled = acao
    lnkEXCLUIR.Enabled = acao
    lnkCOPIAR_CONTAS.Enabled = acao
    lnkPARCELAR_CONTA.Enabled = acao
  End Sub

  Private Sub btnATUALIZAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnATUALIZAR.Click
    ' The button is disabled during the load so that a message box shown by CarregaDados cannot
    ' let a second click start a nested load.
    btnATUALIZAR.Enabled = False
    CarregaDados(False)
    btnATUALIZAR.Enabled = True
  End Sub

  Private Sub lnkCONSULTA_CADASTRO_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCONSULTA_CADASTRO.LinkClicked
    If cboNOME.SelectedIndex <= 0 Then Exit Sub
    If CInt(DirectCast(cboNOME.SelectedItem, DataRowView)("tipo")) = 0 Then
      ' Companies open in a new form instance; people use the default frmPESSOA_DADOS instance.
      Dim Frm As New frmEMPRESA_DADOS
      Abre_Form(Frm)
      Frm.Carrega_dados(cboNOME.SelectedValue)
    Else
      Abre_Form(frmPESSOA_DADOS)
      frmPESSOA_DADOS.Carrega_dados(cboNOME.SelectedValue)
    End If
  End Sub

  Private Sub cboNOME_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNOME.SelectedIndexChanged
    ' Reloads only when the Tag guard set by EncheComboCredor is clear and something is selected.
    If cboNOME.Tag Is Nothing AndAlso cboNOME.SelectedIndex > -1 Then
      CarregaDados(True)
    End If
  End Sub

  Private Sub lnkINCLUIR_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkINCLUIR.LinkClicked
    cboTIPO_CREDOR.SelectedIndex = 0
    ' No company is preselected unless MostraPanelConta picks the filtered one.
    cboEMPRESA.SelectedIndex = -1
    mskDATA.Text = ""
    txtVALOR.Text = ""
    chkAUTO_QUITAR.Checked = True
    mskDATA_PAGO.Text = ""
    txtVALOR_PAGO.Text = ""
    txtMULTA.Text = ""
    txtJUROS.Text = ""
    txtDESCONTO.Text = ""
    cboTIPO_PAGTO.SelectedIndex = 0
    cboCONTA_CORRENTE.SelectedIndex = 0
    txtOBS.Text = ""
    txtALTERACAO.Text = ""

    pnlCONTA.Tag = Nothing

    MostraPanelConta()
  End Sub

  Private Sub MostraPanelConta()
    cboTIPO_CREDOR.Enabled = True
    cboEMPRESA.Enabled = True
    btnPROCURAR.Enabled = True
    btnREMOVER_PESSOA.Enabled = True

    ' When a specific creditor is filtered, the new account is locked to it. A company is selected
    ' in cboEMPRESA and disabled; a person's name and id go to txtNOME and its Tag, with the
    ' search and remove buttons off. The creditor type combo is locked in both cases.
    If cboNOME.SelectedIndex > 0 Then
      If CInt(DirectCast(cboNOME.SelectedItem, DataRowView)("tipo")) = 0 Then
        cboTIPO_CREDOR.SelectedIndex = 0
        Procura_Item_Combo(cboEMPRESA, cboNOME.SelectedValue.ToString)
        cboEMPRESA.Enabled = False
      Else
        cboTIPO_CREDOR.SelectedIndex = 1
        Dim FuncionarioNome As New Academia.Pessoas(DLLSessao)
        Me.txtNOME.Text = FuncionarioNome.RetornaNome(cboNOME.SelectedValue)
        Me.txtNOME.Tag = cboNOME.SelectedValue
        btnPROCURAR.Enabled = False
        btnREMOVER_PESSOA.Enabled = False
      End If
      cboTIPO_CREDOR.Enabled = False
    End If

    pnlCONTA.BringToFront()
    pnlCONTA.Visible = True
    ' Focus goes to the company combo only when it can still be chosen, otherwise straight to the
    ' due date.
    If cboTIPO_CREDOR.SelectedIndex = 0 And cboEMPRESA.Enabled Then
      cboEMPRESA.Focus()
    Else
      mskDATA.Focus()
    End If
  End Sub

  Private Sub btnDATA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA.Click
    ' The button's position is relative to pnlCONTA, so the panel offset is added to place the
    ' calendar in form coordinates.
    mc.Left = btnDATA.Left + pnlCONTA.Left
    mc.Top = btnDATA.Top + pnlCONTA.Top
    mc.Tag = "data"
    If IsDate(mskDATA.Text) Then mc.SetDate(CDate(mskDATA.Text))
    mc.BringToFront()
    mc.Visible = True
  End Sub

  Private Sub btnDATA_PAGO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA_PAGO.Click
    mc.Left = btnDATA_PAGO.Left + pnlCONTA.Left
    mc.Top = btnDATA_PAGO.Top + pnlCONTA.Top
    mc.Tag = "pago"
    If IsDate(mskDATA_PAGO.Text) Then mc.SetDate(CDate(mskDATA_PAGO.Text))
    mc.BringToFront()
    mc.Visible = True
  End Sub

  Private Sub mskDATA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDATA.TextChanged
    ' While auto-settle is checked, each edit of the due date is copied into the paid date;
    ' unchecking it later does not clear what was copied.
    If chkAUTO_QUITAR.Checked Then mskDATA_PAGO.Text = mskDATA.Text
  End Sub

End Class
