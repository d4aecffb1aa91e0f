' Fills the option lists of a device configuration form, shows a stored configuration in its
' controls, and sends that configuration to the device. EncheCombos must run before CarregaDados,
' because CarregaDados selects entries by matching stored values against the bound lists. The
' stored settings live in the shared stuConfig and stuEquip. CarregaDados reads them, and the copy
' panel can replace them with another equipment's configuration. Edits set the shared
' alterou_dados flag, which EnviarConfigs clears and btnCONCLUIR_Click checks before offering a
' send. Sending runs on a worker thread while the UI thread pumps messages until that thread ends.
Imports Galnelia.Comum
Imports Galnelia.Comum.MaxtelUTRM
Imports Galnelia.AcademiaWinforms.modPRINCIPAL

Partial Public Class frmCONFIG_MAXTEL_UTRM
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Binds each option combo to an in-memory DataTable of id/name pairs, showing the name and
  ''' returning the id as SelectedValue, and starts each combo on its first row. Rows are added in
  ''' display order rather than id order, so index and id differ: in the application list, index 2
  ''' is id 5 and index 4 is id 9.
  ''' </summary>
  Private Sub EncheCombos()
    Dim tabCombo As New DataTable
    tabCombo.Columns.Add("id", GetType(Byte))
    tabCombo.Columns.Add("nome", GetType(String))

    tabCombo.Rows.Add(0, "Inativo")
    tabCombo.Rows.Add(1, "Porta Sem Sensor")
    tabCombo.Rows.Add(5, "Porta Com Sensor")
    tabCombo.Rows.Add(10, "Porta Com Cofre Coletor")
    tabCombo.Rows.Add(9, "Catraca Alianza")
    tabCombo.Rows.Add(7, "Catraca Blantech")
    tabCombo.Rows.Add(8, "Catraca Digicon")
    tabCombo.Rows.Add(4, "Catraca Western")
    tabCombo.Rows.Add(3, "Catraca Wolpac")
    cboAPLICATIVO.DataSource = tabCombo
    cboAPLICATIVO.DisplayMember = "nome"
    cboAPLICATIVO.ValueMember = "id"
    cboAPLICATIVO.SelectedIndex = 0

    Dim tabCombo2 As New DataTable
    tabCombo2.Columns.Add("id", GetType(Byte))
    tabCombo2.Columns.Add("nome", GetType(String))
    tabCombo2.Rows.Add(0, "Nenhuma")
    tabCombo2.Rows.Add(1, "Aba Track II")
    tabCombo2.Rows.Add(3, "Aba Track HID")
    tabCombo2.Rows.Add(2, "Wiegand 26 Bits")
    ' Each reader combo gets its own Copy of the table. In WinForms, combos bound to the same
    ' DataSource share one currency manager, so picking a reader type in one combo would also move
    ' the other.
    cboLEITORA1.DataSource = tabCombo2.Copy
    cboLEITORA1.DisplayMember = "nome"
    cboLEITORA1.ValueMember = "id"
    cboLEITORA1.SelectedIndex = 0

    cboLEITORA2.DataSource = tabCombo2.Copy
    cboLEITORA2.DisplayMember = "nome"
    cboLEITORA2.ValueMember = "id"
    cboLEITORA2.SelectedIndex = 0

    Dim tabCdados As New DataTable
    ' The value column holds whole ConfigPorta objects, so with ValueMember "dados" the
    ' SelectedValue of cboPORTA_CONFIG is the preset object itself rather than a numeric code.
    tabCdados.Columns.Add("dados", GetType(Comum.MaxtelUTRM.ConfigPorta))
    tabCdados.Columns.Add("nome", GetType(String))
    ' Six presets combine one or two doors with the event direction of L1 and L2. In every preset
    ' the BT1/BT2 events mirror L1/L2 and both BT accesses are Liberado. CarregaDados can only
    ' show a stored configuration that equals one of these rows in all seven fields.
    tabCdados.Rows.Add(New Object() {New Comum.MaxtelUTRM.ConfigPorta() _
                            With {.NPortas = NumeroPortas.UmaPorta,
                            .EventoL1 = Sentido.Entrada,
                            .EventoL2 = Sentido.Saida,
                            .AcessoBT1 = Liberacao.Liberado,
                            .AcessoBT2 = Liberacao.Liberado,
                            .EventoBT1 = Sentido.Entrada,
                            .EventoBT2 = Sentido.Saida}, "1 Porta / L1 = Entrada / L2 = Saída"})
    tabCdados.Rows.Add(New Object() {New Comum.MaxtelUTRM.ConfigPorta() _
                            With {.NPortas = NumeroPortas.UmaPorta,
                            .EventoL1 = Sentido.Saida,
                            .EventoL2 = Sentido.Entrada,
                            .AcessoBT1 = Liberacao.Liberado,
                            .AcessoBT2 = Liberacao.Liberado,
                            .EventoBT1 = Sentido.Saida,
                            .EventoBT2 = Sentido.Entrada}, "1 Porta / L1 = Saída / L2 = Entrada"})
    tabCdados.Rows.Add(New Object() {New Comum.MaxtelUTRM.ConfigPorta() _
                            With {.NPortas = NumeroPortas.DuasPortas,
                            .EventoL1 = Sentido.Entrada,
                            .EventoL2 = Sentido.Saida,
                            .AcessoBT1 = Liberacao.Liberado,
                            .AcessoBT2 = Liberacao.Liberado,
                            .EventoBT1 = Sentido.Entrada,
                            .EventoBT2 = Sentido.Saida}, "2 Portas / L1 = Entrada / L2 = Saída"})
    tabCdados.Rows.Add(New Object() {New Comum.MaxtelUTRM.ConfigPorta() _
                            With {.NPortas = NumeroPortas.DuasPortas,
                            .EventoL1 = Sentido.Entrada,
                            .EventoL2 = Sentido.Entrada,
                            .AcessoBT1 = Liberacao.Liberado,
                            .AcessoBT2 = Liberacao.Liberado,
                            .EventoBT1 = Sentido.Entrada,
                            .EventoBT2 = Sentido.Entrada}, "2 Portas / L1 = Entrada / L2 = Entrada"})
    tabCdados.Rows.Add(New Object() {New Comum.MaxtelUTRM.ConfigPorta() _
                            With {.NPortas = NumeroPortas.DuasPortas,
                            .EventoL1 = Sentido.Saida,
                            .EventoL2 = Sentido.Saida,
                            .AcessoBT1 = Liberacao.Liberado,
                            .AcessoBT2 = Liberacao.Liberado,
                            .EventoBT1 = Sentido.Saida,
                            .EventoBT2 = Sentido.Saida}, "2 Portas / L1 = Saída / L2 = Saída"})
    tabCdados.Rows.Add(New Object() {New Comum.MaxtelUTRM.ConfigPorta() _
                            With {.NPortas = NumeroPortas.DuasPortas,
                            .EventoL1 = Sentido.Saida,
                            .EventoL2 = Sentido.Entrada,
                            .AcessoBT1 = Liberacao.Liberado,
                            .AcessoBT2 = Liberacao.Liberado,
                            .EventoBT1 = Sentido.Saida,
                            .EventoBT2 = Sentido.Entrada}, "2 Portas / L1 = Saída / L2 = Entrada"})
    cboPORTA_CONFIG.DataSource = tabCdados
    cboPORTA_CONFIG.DisplayMember = "nome"
    cboPORTA_CONFIG.ValueMember = "dados"
    cboPORTA_CONFIG.SelectedIndex = 0

    Dim tabPfluxo As New DataTable
    tabPfluxo.Columns.Add("id", GetType(Byte))
    tabPfluxo.Columns.Add("nome", GetType(String))
    tabPfluxo.Rows.Add(0, "Funcionamento Normal")
    tabPfluxo.Rows.Add(1, "Sempre Fechada")
    tabPfluxo.Rows.Add(2, "Sempre Aberta")
    cboPORTA_FLUXO.DataSource = tabPfluxo
    cboPORTA_FLUXO.DisplayMember = "nome"
    cboPORTA_FLUXO.ValueMember = "id"
    cboPORTA_FLUXO.SelectedIndex = 0

    Dim tabAcatraca As New DataTable
    tabAcatraca.Columns.Add("id", GetType(Byte))
    tabAcatraca.Columns.Add("nome", GetType(String))
    tabAcatraca.Rows.Add(0, "Com Cartão")
    tabAcatraca.Rows.Add(1, "Sempre Bloqueada")
    tabAcatraca.Rows.Add(2, "Sempre Liberada")
    ' The entry and exit turnstile combos get separate copies for the same shared-currency reason
    ' as the reader lists.
    cboCATRACA_FLUXO_ENTRADA.DataSource = tabAcatraca.Copy
    cboCATRACA_FLUXO_ENTRADA.DisplayMember = "nome"
    cboCATRACA_FLUXO_ENTRADA.ValueMember = "id"
    cboCATRACA_FLUXO_ENTRADA.SelectedIndex = 0

    cboCATRACA_FLUXO_SAIDA.DataSource = tabAcatraca.Copy
    cboCATRACA_FLUXO_SAIDA.DisplayMember = "nome"
    cboCATRACA_FLUXO_SAIDA.ValueMember = "id"
    cboCATRACA_FLUXO_SAIDA.SelectedIndex = 0

    ' A plain string array has no value column, so this combo works by index only: 0 is "Direita"
    ' and 1 is "Esquerda", which is how CarregaDados maps CatracaDireita.
    cboCATRACA_POSICAO.DataSource = New String() {"Direita", "Esquerda"}
    cboCATRACA_POSICAO.SelectedIndex = 0

    Dim tabTipoMsg As New DataTable
    ' The ids here are single bits from 1 up to 8192, beyond the 255 limit of Byte, so this table
    ' uses an Integer column where the others use Byte.
    tabTipoMsg.Columns.Add("id", GetType(Integer))
    tabTipoMsg.Columns.Add("nome", GetType(String))
    tabTipoMsg.Rows.Add(1, "Entrada Permitida")
    tabTipoMsg.Rows.Add(2, "Saída Permitida")
    tabTipoMsg.Rows.Add(4, "Acesso Permitido")
    tabTipoMsg.Rows.Add(8, "Acesso Bloqueado")
    tabTipoMsg.Rows.Add(16, "Deposite o Cartão no Cofre")
    tabTipoMsg.Rows.Add(32, "Cartão Não Encontrado")
    tabTipoMsg.Rows.Add(64, "Memória Vazia")
    tabTipoMsg.Rows.Add(128, "Bloqueio (Fora Turno)")
    tabTipoMsg.Rows.Add(256, "Bloqueio (Feriado)")
    tabTipoMsg.Rows.Add(512, "Bloqueio (Sábado)")
    tabTipoMsg.Rows.Add(1024, "Bloqueio (Domingo)")
    tabTipoMsg.Rows.Add(2048, "Bloqueio (Anti-Passback)")
    tabTipoMsg.Rows.Add(4096, "Senha Inválida")
    tabTipoMsg.Rows.Add(8192, "Digite a Senha")
    cboTIPO_MENSAGEM.DisplayMember = "nome"
    cboTIPO_MENSAGEM.ValueMember = "id"
    cboTIPO_MENSAGEM.DataSource = tabTipoMsg
    cboTIPO_MENSAGEM.SelectedIndex = 0

    Dim tabSent As New DataTable
    tabSent.Columns.Add("id", GetType(Byte))
    tabSent.Columns.Add("nome", GetType(String))
    tabSent.Rows.Add(0, "Entrada")
    tabSent.Rows.Add(1, "Saída")
    ' Both reader-direction combos get separate copies, so choosing Entrada or Saída for one
    ' reader leaves the other unchanged.
    cboSENTIDO_LEITORA1.DataSource = tabSent.Copy
    cboSENTIDO_LEITORA1.DisplayMember = "nome"
    cboSENTIDO_LEITORA1.ValueMember = "id"
    cboSENTIDO_LEITORA1.SelectedIndex = 0

    cboSENTIDO_LEITORA2.DataSource = tabSent.Copy
    cboSENTIDO_LEITORA2.DisplayMember = "nome"
    cboSENTIDO_LEITORA2.ValueMember = "id"
    cboSENTIDO_LEITORA2.SelectedIndex = 0

  End Sub

  ''' <summary>
  ''' Pushes the values in stuConfig into the controls. It relies on EncheCombos having bound the
  ''' lists, since coded values are located among the bound rows through Procura_Item_Combo and the
  ''' preset loop. Control changes made here can raise the change handlers below, which set
  ''' alterou_dados.
  ''' </summary>
  Private Sub CarregaDados()
    Procura_Item_Combo(cboAPLICATIVO, stuConfig.Aplicativo)
    If stuConfig.CatracaDireita Then
      cboCATRACA_POSICAO.SelectedIndex = 0
    Else
      cboCATRACA_POSICAO.SelectedIndex = 1
    End If
    ' Presets are compared on all seven members and the first equal row is selected. With no
    ' match, the loop ends and the combo keeps its current selection, which after EncheCombos is
    ' the first preset.
    With cboPORTA_CONFIG
      For i As Integer = 0 To .Items.Count - 1
        Dim cfg As Comum.MaxtelUTRM.ConfigPorta = CType(CType(.Items(i), DataRowView)("dados"), Comum.MaxtelUTRM.ConfigPorta)
        If cfg.AcessoBT1 = stuConfig.ConfiguracaoPorta.AcessoBT1 And _
           cfg.AcessoBT2 = stuConfig.ConfiguracaoPorta.AcessoBT2 And _
           cfg.EventoBT1 = stuConfig.ConfiguracaoPorta.EventoBT1 And _
           cfg.EventoBT2 = stuConfig.ConfiguracaoPorta.EventoBT2 And _
           cfg.EventoL1 = stuConfig.ConfiguracaoPorta.EventoL1 And _
           cfg.EventoL2 = stuConfig.ConfiguracaoPorta.EventoL2 And _
           cfg.NPortas = stuConfig.ConfiguracaoPorta.NPortas Then
          .SelectedIndex = i
          Exit For
        End If
      Next
    End With

    If stuConfig.FiltroIP1.Equals(New Net.IPAddress(0)) Then txtFILTRO_IP1.Text = "" Else txtFILTRO_IP1.Text = stuConfig.FiltroIP1.ToString
    If stuConfig.FiltroIP2.Equals(New Net.IPAddress(0)) Then txtFILTRO_IP2.Text = "" Else txtFILTRO_IP2.Text = stuConfig.FiltroIP2.ToString
    If stuConfig.FiltroIP3.Equals(New Net.IPAddress(0)) Then txtFILTRO_IP3.Text = "" Else txtFILTRO_IP3.Text = stuConfig.FiltroIP3.ToString
    If stuConfig.FiltroIP4.Equals(New Net.IPAddress(0)) Then txtFILTRO_IP4.Text = "" Else txtFILTRO_IP4.Text = stuConfig.FiltroIP4.ToString
    If stuConfig.FiltroIP5.Equals(New Net.IPAddress(0)) Then txtFILTRO_IP5.Text = "" Else txtFILTRO_IP5.Text = stuConfig.FiltroIP5.ToString
    Procura_Item_Combo(cboCATRACA_FLUXO_ENTRADA, stuConfig.FluxoCatracaEntrada)
    Procura_Item_Combo(cboCATRACA_FLUXO_SAIDA, stuConfig.FluxoCatracaSaida)
    Procura_Item_Combo(cboPORTA_FLUXO, stuConfig.FluxoPorta)
    If stuConfig.Gateway.Equals(New Net.IPAddress(0)) Then txtGATEWAY.Text = "" Else txtGATEWAY.Text = stuConfig.Gateway.ToString
    Procura_Item_Combo(cboLEITORA1, stuConfig.Leitora1)
    Procura_Item_Combo(cboLEITORA2, stuConfig.Leitora2)
    If stuConfig.MascaraRede.Equals(New Net.IPAddress(0)) Then txtMASCARA_REDE.Text = "" Else txtMASCARA_REDE.Text = stuConfig.MascaraRede.ToString
    txtMENSAGEM_INICIAL.Text = stuConfig.MensagemInicial
    If stuConfig.ServidorIP.Equals(New Net.IPAddress(0)) Then txtIP_SERVIDOR.Text = "" Else txtIP_SERVIDOR.Text = stuConfig.ServidorIP.ToString
    ' A blank server address ticks automatic broadcast. A filled one leaves the checkbox as it
    ' was, since nothing here clears it.
    If txtIP_SERVIDOR.Text = "" Then chkBROADCAST_AUTOMATICO.Checked = True
    ' NumericUpDown.Value throws ArgumentOutOfRangeException for a value outside the control's
    ' Minimum..Maximum, so the stored times must fit the ranges set on these four controls.
    nudTEMPO_PORTA.Value = stuConfig.TempoAcionamentoPorta
    nudANTI_PASSBACK.Value = stuConfig.TempoAntiPassBack
    nudTEMPO_PASSAGEM.Value = stuConfig.TempoPassagem
    nudTEMPO_MENSAGEM.Value = stuConfig.TempoMensagens
    Procura_Item_Combo(cboSENTIDO_LEITORA1, stuConfig.SentidoLeitora1)
    Procura_Item_Combo(cboSENTIDO_LEITORA2, stuConfig.SentidoLeitora2)
  End Sub

  ''' <summary>
  ''' Closes without calling SalvaConfigs or sending, unlike btnCONCLUIR_Click.
  ''' </summary>
  Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
    Me.Close()
  End Sub

  Private Sub btnENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENVIAR.Click
    EnviarConfigs()
  End Sub

  Private Sub btnABRIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABRIR.Click
    OutrasConfigs()
  End Sub

  ''' <summary>
  ''' Lists the other equipments whose tipo is 15, leaving out the one identified by idEquip, and
  ''' shows the copy panel above the form. SelectedIndex -1 leaves nothing picked, so the user must
  ''' choose one before btnCOPIAR_OK_Click will proceed.
  ''' </summary>
  Private Sub OutrasConfigs()
    Dim cconsulta As New Comum.Consultas(DLLSessao)
    cboOUTRASCFGS.DataSource = cconsulta.RetornaTabela("select id, descricao from equipamentos where tipo = 15 and id <> " & idEquip.ToString & " order by descricao", 0, False)
    cboOUTRASCFGS.DisplayMember = "descricao"
    cboOUTRASCFGS.ValueMember = "id"
    cboOUTRASCFGS.SelectedIndex = -1
    pnlCOPIAR_ABRIR.Visible = True
    pnlCOPIAR_ABRIR.BringToFront()
  End Sub

  Private Sub btnCOPIAR_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOPIAR_CANCELAR.Click
    pnlCOPIAR_ABRIR.Visible = False
  End Sub

  ''' <summary>
  ''' Copies another equipment's stored configuration onto this one. The raw Config string goes into
  ''' stuEquip, its parsed form goes into stuConfig through StringToConfigs, and then CarregaDados
  ''' refreshes the controls. If LocalizarEquipamento returns False, nothing is copied and the panel
  ''' simply closes.
  ''' </summary>
  Private Sub btnCOPIAR_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOPIAR_OK.Click
    If cboOUTRASCFGS.SelectedIndex = -1 Then
      MsgBox("Selecione um equipamento corretamente", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    ' The OK button stays disabled during the lookup, so a second click cannot start another copy.
    btnCOPIAR_OK.Enabled = False
    Dim cequip As New Comum.Equipamentos(DLLSessao)
    Dim mservice As New Comum.MaxtelUTRM(DLLSessao)
    Dim stuOutroEquip As New Comum.Equipamentos.stuEQUIPAMENTO
    If cequip.LocalizarEquipamento(cboOUTRASCFGS.SelectedValue, stuOutroEquip) Then
      stuEquip.Config = stuOutroEquip.Config
      stuConfig = mservice.StringToConfigs(stuOutroEquip.Config)
      CarregaDados()
      ' Marked as changed so that btnCONCLUIR_Click offers to send the copied settings to the
      ' device.
      alterou_dados = True
    End If
    btnCOPIAR_OK.Enabled = True
    pnlCOPIAR_ABRIR.Visible = False
  End Sub

  ''' <summary>
  ''' Sends the configuration while keeping the window responsive. SalvaConfigs runs first on the UI
  ''' thread, then ProcessoEnviar runs on a worker thread and this method waits for it. Callers such
  ''' as btnCONCLUIR_Click therefore continue only after the send is over.
  ''' </summary>
  Private Sub EnviarConfigs()
    ' These buttons are disabled before the wait loop because DoEvents processes clicks. Otherwise
    ' Enviar or Concluir could start a second send while the first one is running.
    btnENVIAR.Enabled = False
    btnCONCLUIR.Enabled = False
    SalvaConfigs()
    pnlENVIANDO.Visible = True
    pnlENVIANDO.BringToFront()
    Dim nthread As New System.Threading.Thread(AddressOf ProcessoEnviar)
    nthread.Start()
    ' Polls every 50 ms and pumps window messages in between, so the sending panel gets painted
    ' and the form keeps responding.
    While nthread.IsAlive
      System.Windows.Forms.Application.DoEvents()
      System.Threading.Thread.Sleep(50)
    End While
    ' The flag is cleared once the worker has ended, so closing right after a send does not prompt
    ' again.
    alterou_dados = False
    pnlENVIANDO.Visible = False
    btnENVIAR.Enabled = True
    btnCONCLUIR.Enabled = True
  End Sub

  ''' <summary>
  ''' Runs on the worker thread started by EnviarConfigs. It reads the shared stuEquip and reports
  ''' the outcome in a message box, using the response's MensagemErro when ErroComunicacao is set.
  ''' </summary>
  Private Sub ProcessoEnviar()
    Dim mservice As New Comum.MaxtelUTRM(DLLSessao)
    Dim resp As stuRESPOSTA_OFFLINE = mservice.EnviaConfiguracoes(stuEquip)
    If resp.ErroComunicacao Then
      MsgBox(resp.MensagemErro, MsgBoxStyle.Exclamation)
      Exit Sub
    Else
      MsgBox("Configurações enviadas com êxito.", MsgBoxStyle.Information)
    End If
  End Sub

  Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
    ' AndAlso keeps the question from appearing when alterou_dados is False. SalvaConfigs then
    ' runs whether the answer was yes or no, before the form closes.
    If alterou_dados AndAlso MsgBox("Algumas configurações foram alteradas, deseja envia-las para o equipamento agora?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then EnviarConfigs()
    SalvaConfigs()
    Me.Close()
  End Sub

  ''' <summary>
  ''' Each change handler below only sets alterou_dados, which btnCONCLUIR_Click reads to offer a
  ''' send before closing.
  ''' </summary>
  Private Sub cboAPLICATIVO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAPLICATIVO.SelectedIndexChanged
    alterou_dados = True
  End Sub

  Private Sub chkONLINE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    alterou_dados = True
  End Sub

  Private Sub cboLEITORA1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLEITORA1.SelectedIndexChanged
    alterou_dados = True
  End Sub
  Private Sub cboLEITORA2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLEITORA2.SelectedIndexChanged
    alterou_dados = True
  End Sub

  Private Sub txtMENSAGEM_INICIAL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMENSAGEM_INICIAL.TextChanged
    alterou_dados = True
  End Sub

  ''' <summary>
  ''' The five IP filter boxes, like the server, mask and gateway boxes, mark the form as changed on
  ''' any text change, including text set by CarregaDados.
  ''' </summary>
  Private Sub txtFILTRO_IP1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFILTRO_IP1.TextChanged
    alterou_dados = True
  End Sub

  Private Sub txtFILTRO_IP2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFILTRO_IP2.TextChanged
    alterou_dados = True
  End Sub

  Private Sub txtFILTRO_IP3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFILTRO_IP3.TextChanged
    alterou_dados = True
  End Sub

  Private Sub txtFILTRO_IP4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFILTRO_IP4.TextChanged
    alterou_dados = True
  End Sub

  Private Sub txtFILTRO_IP5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFILTRO_IP5.TextChanged
    alterou_dados = True
  End Sub

  Private Sub txtIP_SERVIDOR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIP_SERVIDOR.TextChanged
    alterou_dados = True
  End Sub

  Private Sub txtMASCARA_REDE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMASCARA_REDE.TextChanged
    alterou_dados = True
  End Sub

  Private Sub txtGATEWAY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGATEWAY.TextChanged
    alterou_dados = True
  End Sub

  ''' <summary>
  ''' Choosing another door preset or door mode counts as a change to be sent.
  ''' </summary>
  Private Sub cboPORTA_CONFIG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPORTA_CONFIG.SelectedIndexChanged
    alterou_dados = True
  End Sub

  Private Sub cboPORTA_FLUXO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPORTA_FLUXO.SelectedIndexChanged
    alterou_dados = True
  End Sub
End Class
