' Moves device settings between a HenryPrimmeAcesso.sDadosConfigs structure and this form's
' controls, in both directions. CarregaDadosConfig copies every field into a control, then adjusts
' which controls, tabs and relay items are available depending on whether the model is ARGOS.
' RetornaEstruturaConfig goes the other way: it starts from
' primme.RetornaConfig(dadosEquipamento.Config) and overwrites only the fields that have a
' control. The event handlers below set alterou_dados on user edits and enable or clear dependent
' controls; because assigning control values in CarregaDadosConfig can raise those same handlers,
' loading can also set alterou_dados.
Imports Galnelia.Comum
Imports Galnelia.Comum.HenryPrimmeAcesso
Imports Galnelia.ComponentesVisuais

Partial Public Class frmCONFIG_PRIMMEACESSO
    Inherits Form

#Region "Rotinas Auxiliares do Form"

    Private Sub CarregaDadosConfig(configs As HenryPrimmeAcesso.sDadosConfigs)
        ' The translated word labels the relay items in both sensor check lists. The lists are
        ' cleared and rebuilt with three items on every load, because an ARGOS load removes items
        ' 1 and 2, and the SetItemChecked calls for index 2 further down need all three items
        ' present.
        Dim reletext As String = modPRINCIPAL.DLLSessao.TraduzPalavra("Relé", False, False)

        With Me.clstSENSOR1.Items
            .Clear()
            .Add(reletext + " 1")
            .Add(reletext + " 2")
            .Add(reletext + " 3")
        End With

        With Me.clstSENSOR2.Items
            .Clear()
            .Add(reletext + " 1")
            .Add(reletext + " 2")
            .Add(reletext + " 3")
        End With

        ' Modelo e Versao
        Me.txtMODELO.Text = dicionarioModelo(configs.Modelo) + " - " + configs.VersaoProduto

        ' Mensagem de Display
        Me.txtMSG_DISPLAY.Text = configs.MensagemDisplay

        ' Senha
        Me.txtSENHA.Text = configs.SenhaMenu
        ' The menu checkbox is derived from the password: any non-empty password checks it.
        Me.chkMENU.Checked = Not Me.txtSENHA.Text = ""
        ' The handler is called directly because assigning Checked its current value raises no
        ' CheckedChanged event, and the controls that depend on the checkbox must still be
        ' updated.
        Me.chkMENU_CheckedChanged(Nothing, Nothing)

        ' VOlume
        Me.nudVOLUME.Value = configs.Volume

        ' Layout
        modPRINCIPAL.Procura_Item_Combo(Me.cboLAYOUT_TECLADO, CByte(configs.LayoutTeclado).ToString())

        ' Gerenciamento Inteligente
        Me.chkGER_INTELIGENTE.Checked = configs.GerenciamentoInteligente

        ' Armazenamento Ciclico
        Me.chkARMAZENAMENTO_CICLICO.Checked = configs.GravacaoCiclica

        ' Porta TCP
        Me.txtPORTA.Text = configs.PortaTCP.ToString()

        ' Gateway, Mascara e Dns
        Me.txtMASCARA.Text = configs.MascaraSubRede
        Me.txtGATEWAY.Text = configs.GateWay
        Me.txtDNS.Text = configs.DNS

        ' Mac
        Me.txtMAC.Text = configs.MAC

        ' Conexao Segura
        Me.chkCONEXAO_SEGURA.Checked = configs.ConexaoSegura
        Me.txtIP_CONEXAO_SEGURA.Text = configs.IPConexaoSegura

        ' Criptografaia e Chave
        Me.chkCRIPTOGRAFIA.Checked = configs.CriptografiaAtivida
        Me.txtCHAVE_CRIPTOGRAFIA.Text = configs.CriptografiaChave

        ' Desativar Icmp
        Me.chkDESATIVAR_ICMP.Checked = configs.DesativarICMP

        ' Leitor 1
        modPRINCIPAL.Procura_Item_Combo(Me.cboTIPO_LEITORA1, CByte(configs.Leitor1.Configuracao).ToString())
        ' The type combo is set before the direction combo. If the type lookup changes the
        ' selection to code 0, cboTIPO_LEITORA1_SelectedIndexChanged resets the direction to index
        ' 0, and the next line then restores the stored direction.
        modPRINCIPAL.Procura_Item_Combo(Me.cboSENTIDO1, CByte(configs.Leitor1.Direcao).ToString())

        ' Leitor 2
        modPRINCIPAL.Procura_Item_Combo(Me.cboTIPO_LEITORA2, CByte(configs.Leitor2.Configuracao).ToString())
        modPRINCIPAL.Procura_Item_Combo(Me.cboSENTIDO2, CByte(configs.Leitor2.Direcao).ToString())

        ' Modulo e Leitor Biometrico
        modPRINCIPAL.Procura_Item_Combo(Me.cboMODULO_BIOMETRICO, configs.LeitorBiometria.ModuloBiometrico.ToString())

        modPRINCIPAL.Procura_Item_Combo(Me.cboSENTIDO_BIOMETRICO, CByte(configs.LeitorBiometria.Direcao).ToString())

        ' Teclado e Direcao
        modPRINCIPAL.Procura_Item_Combo(Me.cboTIPO_TECLADO, configs.DirecaoTeclado.Habilitado.ToString())

        modPRINCIPAL.Procura_Item_Combo(Me.cboSENTIDO_TECLADO, CByte(configs.DirecaoTeclado.Direcao).ToString())

        Me.chkBEEP_TECLADO.Checked = configs.BeepTeclado

        ' Rele 1
        modPRINCIPAL.Procura_Item_Combo(Me.cboRELE1, CByte(configs.Rele1.Configuracao).ToString())
        Me.nudTEMPOR1.Value = configs.Rele1.Tempo

        ' Rele 2
        modPRINCIPAL.Procura_Item_Combo(Me.cboRELE2, CByte(configs.Rele2.Configuracao).ToString())
        Me.nudTEMPOR2.Value = configs.Rele2.Tempo
        ' Rele 3
        modPRINCIPAL.Procura_Item_Combo(Me.cboRELE3, CByte(configs.Rele3.Configuracao).ToString())
        Me.nudTEMPOR3.Value = configs.Rele3.Tempo
        ' Sensor 1
        modPRINCIPAL.Procura_Item_Combo(Me.cboSENSOR1, CByte(configs.ConfigEntradaDigital1.Configuracao).ToString())
        ' Check-list indices 0, 1 and 2 map to Rele1, Rele2 and Rele3. This relies on the three
        ' items added at the top of this method.
        Me.clstSENSOR1.SetItemChecked(0, configs.ConfigEntradaDigital1.Rele1)
        Me.clstSENSOR1.SetItemChecked(1, configs.ConfigEntradaDigital1.Rele2)
        Me.clstSENSOR1.SetItemChecked(2, configs.ConfigEntradaDigital1.Rele3)

        ' Sensor 2
        modPRINCIPAL.Procura_Item_Combo(Me.cboSENSOR2, CByte(configs.ConfigEntradaDigital2.Configuracao).ToString())
        Me.clstSENSOR2.SetItemChecked(0, configs.ConfigEntradaDigital2.Rele1)
        Me.clstSENSOR2.SetItemChecked(1, configs.ConfigEntradaDigital2.Rele2)
        Me.clstSENSOR2.SetItemChecked(2, configs.ConfigEntradaDigital2.Rele3)
        ' Sensilibidade, Seguranca, Resolução, Qualidade
        Me.trkBIO_SENSIBILIDADE.Value = CInt(configs.DSPSensibilidade)
        Me.trkBIO_SEGURANCA.Value = CInt(configs.DSPSeguranca)
        Me.trkBIO_MIN_QUALIDADE.Value = CInt(configs.QualidadeMinimaCadastro)
        Me.trkBIO_QUALIDADE.Value = CInt(configs.DSPQualidadeImagem)

        ' A TrackBar raises Scroll only when the user moves it, not when Value is set in code. The
        ' four Scroll handlers are therefore called by hand so their dependent display reflects
        ' the loaded values.
        Me.trkBIO_SENSIBILIDADE_Scroll(Nothing, Nothing)
        Me.trkBIO_SEGURANCA_Scroll(Nothing, Nothing)
        Me.trkBIO_MIN_QUALIDADE_Scroll(Nothing, Nothing)
        Me.trkBIO_QUALIDADE_Scroll(Nothing, Nothing)

        ' Luminosidade

        If configs.Luminosidade = 1 Then
            Me.radBIO_EXTERNO.Checked = True
            Me.radBIO_INTERNO.Checked = False
        Else
            Me.radBIO_EXTERNO.Checked = False
            Me.radBIO_INTERNO.Checked = True
        End If

        ' Auto On
        Me.chkBIO_AUTO_ON.Checked = configs.AutoOn

        ' Bio 1N
        Me.chkBIO_1N.Checked = configs.Bio1N

        ' Leitora de Digitais
        Me.chkLEITORAS_DIGITAIS.Checked = configs.LeitorVerificaBiometria

        ' Gerenciamento de Acesso
        modPRINCIPAL.Procura_Item_Combo(Me.cboGERENCIAMENTO_ACESSO, CByte(configs.AcessoUsuario).ToString())

        ' Ativa Master
        Me.chkMASTER.Checked = configs.AtivaMaster

        ' Verifica Horários
        Me.chkCONTROLAR_HORARIOS.Checked = configs.VerificaHorarios

        ' Verifica Validade
        Me.chkCONTROLAR_VALIDADE.Checked = configs.VerificaValidade

        ' Modo de Validação
        modPRINCIPAL.Procura_Item_Combo(Me.cboMODO, CByte(configs.TipoValida).ToString())

        ' Tipo Gravação
        modPRINCIPAL.Procura_Item_Combo(Me.cboTIPO_GRAVACAO, CByte(configs.RegistrosGravados).ToString())

        ' Timeout Online
        Me.chkREPORTA_OFFLINE.Checked = configs.ValidacaoOff
        Me.nudTIMEOUT_ONLINE.Value = configs.TimeoutOn
        Me.nudLATENCIA.Value = configs.LatenciaOff

        ' Passback
        Me.nudTEMPO_PASS.Value = configs.TempoPassBack
        Me.chkDIRECAO_PASS.Checked = configs.DirecaoPassBack

        ' Passback has no field of its own and is derived here. For example, TempoPassBack 0 with
        ' DirecaoPassBack False gives unchecked, while TempoPassBack 5 gives checked.
        ' RetornaEstruturaConfig does not read chkHABILITAR_PASS.
        If (Me.nudTEMPO_PASS.Value <> 0) Or (Me.chkDIRECAO_PASS.Checked = True) Then
            Me.chkHABILITAR_PASS.Checked = True
        Else
            Me.chkHABILITAR_PASS.Checked = False
        End If

        ' Tamper
        modPRINCIPAL.Procura_Item_Combo(Me.cboTAMPER, CByte(configs.TamperExterno).ToString())

        ' Dhcp
        Me.chkDHCP.Checked = configs.DHCP

        ' Cadastro Automático
        Me.chkCADASTRO_AUTOMATICO.Checked = configs.CadastroAutomatico

        ' Mensagem de Entrada e Saida
        modPRINCIPAL.Procura_Item_Combo(Me.cboMEN_ENT_L1, CByte(configs.MensagemEntradaLinha1).ToString())
        Me.txtMEN_ENT_L1.Text = configs.MensagemEntradaLinha1Personalizada
        modPRINCIPAL.Procura_Item_Combo(Me.cboMEN_ENT_L2, CByte(configs.MensagemEntradaLinha2).ToString())
        Me.txtMEN_ENT_L2.Text = configs.MensagemEntradaLinha2Personalizada
        modPRINCIPAL.Procura_Item_Combo(Me.cboMEN_SAI_L1, CByte(configs.MensagemSaidaLinha1).ToString())
        Me.txtMEN_SAI_L1.Text = configs.MensagemSaidaLinha1Personalizada
        modPRINCIPAL.Procura_Item_Combo(Me.cboMEN_SAI_L2, CByte(configs.MensagemSaidaLinha2).ToString())
        Me.txtMEN_SAI_L2.Text = configs.MensagemSaidaLinha2Personalizada

        ' Ultimo Indice
        Me.txtULTIMOINDICE.Text = CStr(configs.UltimoIndiceBatidas)

        ' Visibilidade de cada aba conforme o modelo
        Dim modeloPrimme As Boolean = (configs.Modelo <> HenryPrimmeAcesso.TiposModelo.ARGOS)

        ' These controls are disabled only for ARGOS, while their loaded values stay in place and
        ' are still read back by RetornaEstruturaConfig.
        Me.nudVOLUME.Enabled = modeloPrimme
        Me.chkBEEP_TECLADO.Enabled = modeloPrimme
        Me.txtMSG_DISPLAY.Enabled = modeloPrimme
        Me.cboLAYOUT_TECLADO.Enabled = modeloPrimme
        Me.chkCADASTRO_AUTOMATICO.Enabled = modeloPrimme
        Me.chkCONTROLAR_HORARIOS.Enabled = modeloPrimme
        Me.chkCRIPTOGRAFIA.Enabled = modeloPrimme
        Me.cboTIPO_TECLADO.Enabled = modeloPrimme
        Me.cboRELE2.Enabled = modeloPrimme
        Me.cboRELE3.Enabled = modeloPrimme
        Me.btnMSG_ENVIAR.Enabled = modeloPrimme
        Me.btnMSG_RECEBER.Enabled = modeloPrimme
        Me.chkMASTER.Enabled = modeloPrimme
        Me.chkCONTROLAR_VALIDADE.Enabled = modeloPrimme

        ' The index tab is shown only for ARGOS. The Contains check stops a second ARGOS load from
        ' adding the page twice.
        If modeloPrimme Then
            Me.tcCONFIGS.TabPages.Remove(Me.tabINDICE)
        ElseIf Not Me.tcCONFIGS.TabPages.Contains(Me.tabINDICE) Then
            Me.tcCONFIGS.TabPages.Add(Me.tabINDICE)
        End If

        Me.chkDIRECAO_PASS.Visible = modeloPrimme
        Me.cboRELE1.Enabled = modeloPrimme

        ' NOVO: Esconde rele2 e rele3 se for Novo Primme
        If modeloPrimme Then

            ' Re-adds pages that an earlier ARGOS load removed; IndexOf returns -1 when a page is
            ' absent. Add appends at the end, so a restored page can end up in a different
            ' position than in the designer layout.
            If Me.tbcRELE.TabPages.IndexOf(tbpRELE2) = -1 Then Me.tbcRELE.TabPages.Add(tbpRELE2)

            If Me.tbcRELE.TabPages.IndexOf(tbpRELE3) = -1 Then Me.tbcRELE.TabPages.Add(tbpRELE3)

            If Me.tcCONFIGS.TabPages.IndexOf(tabMENSAGENS) = -1 Then Me.tcCONFIGS.TabPages.Add(tabMENSAGENS)
        Else
            ' Para Novo Primme: Configura BIO 1N e Auto ON
            Me.chkBIO_1N.Checked = Not modeloPrimme
            Me.chkBIO_1N.Enabled = modeloPrimme
            Me.chkBIO_AUTO_ON.Checked = Not modeloPrimme
            Me.chkBIO_AUTO_ON.Enabled = modeloPrimme

            ' Tira as outras abas de rele e sensor para Novo Primme
            Me.tbcRELE.TabPages.RemoveByKey("tbpRELE2")
            Me.tbcRELE.TabPages.RemoveByKey("tbpRELE3")
            Me.tcCONFIGS.TabPages.RemoveByKey("tabMENSAGENS")

            ' Remove o terceiro e o segundo item do clstSENSOR1
            Me.clstSENSOR1.Items.RemoveAt(2)
            Me.clstSENSOR1.Items.RemoveAt(1)
            ' Remove o terceiro e o segundo item do clstSENSOR2
            Me.clstSENSOR2.Items.RemoveAt(2)
            Me.clstSENSOR2.Items.RemoveAt(1)
        End If

        ' Reconfigura os leitores e teclado
        TrocaPerguntaES_Ambos(Me.cboSENTIDO1, Not modeloPrimme)
        TrocaPerguntaES_Ambos(Me.cboSENTIDO2, Not modeloPrimme)
        TrocaPerguntaES_Ambos(Me.cboSENTIDO_BIOMETRICO, Not modeloPrimme)
        TrocaPerguntaES_Ambos(Me.cboSENTIDO_TECLADO, Not modeloPrimme)
    End Sub

    Private Function RetornaEstruturaConfig() As HenryPrimmeAcesso.sDadosConfigs
        ' The new instance is immediately replaced by the result of RetornaConfig. Any field not
        ' assigned below, such as Modelo, VersaoProduto and UltimoIndiceBatidas's siblings without
        ' controls, keeps the value RetornaConfig returned.
        Dim configs As New HenryPrimmeAcesso.sDadosConfigs()

        ' Chamada para garantir que, caso seja um novo Dll, inclua todos os elementos da própria
        configs = primme.RetornaConfig(dadosEquipamento.Config)

        ' Mensagem de Display
        configs.MensagemDisplay = Me.txtMSG_DISPLAY.Text

        ' Senha
        configs.SenhaMenu = Me.txtSENHA.Text

        ' VOlume
        configs.Volume = Convert.ToByte(Me.nudVOLUME.Value)

        ' Layout
        configs.LayoutTeclado = CByte(Me.cboLAYOUT_TECLADO.SelectedValue)

        ' Gerenciamento Inteligente
        configs.GerenciamentoInteligente = Me.chkGER_INTELIGENTE.Checked

        ' Armazenamento Ciclico
        configs.GravacaoCiclica = Me.chkARMAZENAMENTO_CICLICO.Checked

        ' Porta TCP
        ' Keeps the stored port when the text is not a valid port number.
        Dim porta As UInt16
        If UInt16.TryParse(Me.txtPORTA.Text, porta) Then configs.PortaTCP = porta

        ' Gateway, Mascara e Dns
        configs.MascaraSubRede = Me.txtMASCARA.Text
        configs.GateWay = Me.txtGATEWAY.Text
        configs.DNS = Me.txtDNS.Text

        ' Mac
        configs.MAC = Me.txtMAC.Text

        ' Conexao Segura
        configs.ConexaoSegura = Me.chkCONEXAO_SEGURA.Checked
        configs.IPConexaoSegura = Me.txtIP_CONEXAO_SEGURA.Text

        ' Criptografaia e Chave
        configs.CriptografiaAtivida = Me.chkCRIPTOGRAFIA.Checked
        configs.CriptografiaChave = Me.txtCHAVE_CRIPTOGRAFIA.Text

        ' Leitor 1
        configs.Leitor1.Configuracao = CByte(Me.cboTIPO_LEITORA1.SelectedValue)
        configs.Leitor1.Direcao = CByte(Me.cboSENTIDO1.SelectedValue)

        ' Leitor 2
        configs.Leitor2.Configuracao = CByte(Me.cboTIPO_LEITORA2.SelectedValue)
        configs.Leitor2.Direcao = CByte(Me.cboSENTIDO2.SelectedValue)

        ' Modulo e Leitor Biometrico
        configs.LeitorBiometria.ModuloBiometrico = Me.cboMODULO_BIOMETRICO.SelectedValue
        configs.LeitorBiometria.Direcao = CByte(Me.cboSENTIDO_BIOMETRICO.SelectedValue)

        ' Teclado e Direcao
        configs.DirecaoTeclado.Habilitado = Me.cboTIPO_TECLADO.SelectedValue
        configs.DirecaoTeclado.Direcao = CByte(Me.cboSENTIDO_TECLADO.SelectedValue)
        configs.BeepTeclado = Me.chkBEEP_TECLADO.Checked

        ' Rele 1
        configs.Rele1.Configuracao = CByte(Me.cboRELE1.SelectedValue)
        configs.Rele1.Tempo = Convert.ToByte(Me.nudTEMPOR1.Value)

        ' Rele 2
        configs.Rele2.Configuracao = CByte(Me.cboRELE2.SelectedValue)
        configs.Rele2.Tempo = Convert.ToByte(Me.nudTEMPOR2.Value)

        ' Rele 3
        configs.Rele3.Configuracao = CByte(Me.cboRELE3.SelectedValue)
        configs.Rele3.Tempo = Convert.ToByte(Me.nudTEMPOR3.Value)

        ' Sensor 1
        configs.ConfigEntradaDigital1.Configuracao = CByte(Me.cboSENSOR1.SelectedValue)
        configs.ConfigEntradaDigital1.Rele1 = Me.clstSENSOR1.GetItemChecked(0)
        ' For ARGOS the lists hold only relay 1, so Rele2 and Rele3 are left at whatever
        ' RetornaConfig returned.
        If (Me.clstSENSOR1.Items.Count > 1) Then
            configs.ConfigEntradaDigital1.Rele2 = Me.clstSENSOR1.GetItemChecked(1)
        End If
        If (Me.clstSENSOR1.Items.Count > 1) Then
            configs.ConfigEntradaDigital1.Rele3 = Me.clstSENSOR1.GetItemChecked(2)
        End If

        ' Sensor 2 - ATENÇÃO SCROLL
        configs.ConfigEntradaDigital2.Configuracao = CByte(Me.cboSENSOR2.SelectedValue)
        configs.ConfigEntradaDigital2.Rele1 = Me.clstSENSOR2.GetItemChecked(0)
        If (Me.clstSENSOR2.Items.Count > 1) Then
            configs.ConfigEntradaDigital2.Rele2 = Me.clstSENSOR2.GetItemChecked(1)
        End If
        If (Me.clstSENSOR2.Items.Count > 1) Then
            configs.ConfigEntradaDigital2.Rele3 = Me.clstSENSOR2.GetItemChecked(2)
        End If
        ' Sensilibidade, Seguranca, Resolução, Qualidade
        configs.DSPSensibilidade = CType(Me.trkBIO_SENSIBILIDADE.Value, Byte)
        configs.DSPSeguranca = CType(Me.trkBIO_SEGURANCA.Value, Byte)
        configs.DSPQualidadeImagem = CType(Me.trkBIO_QUALIDADE.Value, Byte)
        configs.QualidadeMinimaCadastro = CType(Me.trkBIO_MIN_QUALIDADE.Value, Byte)

        ' Luminosidade
        configs.Luminosidade = If(Me.radBIO_EXTERNO.Checked, HenryPrimmeAcesso.TiposLuminosidade.Externa, HenryPrimmeAcesso.TiposLuminosidade.Interna)

        ' Auto On
        configs.AutoOn = Me.chkBIO_AUTO_ON.Checked

        ' Bio 1N
        configs.Bio1N = Me.chkBIO_1N.Checked

        ' Leitora de Digitais
        configs.LeitorVerificaBiometria = Me.chkLEITORAS_DIGITAIS.Checked

        ' Gerenciamento de Acesso
        configs.AcessoUsuario = CByte(Me.cboGERENCIAMENTO_ACESSO.SelectedValue)

        ' Ativa Master
        configs.AtivaMaster = Me.chkMASTER.Checked

        ' Verifica Horários
        configs.VerificaHorarios = Me.chkCONTROLAR_HORARIOS.Checked

        ' Verifica Validade
        configs.VerificaValidade = Me.chkCONTROLAR_VALIDADE.Checked

        ' Modo de Validação
        configs.TipoValida = CByte(Me.cboMODO.SelectedValue)

        ' Tipo Gravação
        configs.RegistrosGravados = CByte(Me.cboTIPO_GRAVACAO.SelectedValue)

        ' Timeout Online
        configs.ValidacaoOff = Me.chkREPORTA_OFFLINE.Checked
        ' Each field has its own width (UInt16, Int32, UInt32). The unsigned conversions throw
        ' OverflowException on negative values or values too large for the type.
        configs.LatenciaOff = Convert.ToUInt16(Me.nudLATENCIA.Value)
        configs.TimeoutOn = Convert.ToInt32(Me.nudTIMEOUT_ONLINE.Value)

        ' Passback
        configs.DirecaoPassBack = Me.chkDIRECAO_PASS.Checked
        configs.TempoPassBack = Convert.ToUInt32(Me.nudTEMPO_PASS.Value)

        ' Tamper
        configs.TamperExterno = CByte(Me.cboTAMPER.SelectedValue)

        ' Dhcp
        configs.DHCP = Me.chkDHCP.Checked

        ' Cadastro Automático
        configs.CadastroAutomatico = Me.chkCADASTRO_AUTOMATICO.Checked

        ' Ultimo Indice de Batidas
        configs.UltimoIndiceBatidas = If(Me.txtULTIMOINDICE.Text <> String.Empty, CLng(Me.txtULTIMOINDICE.Text), 0)

        ' Mensagem de Entrada e Saida
        configs.MensagemEntradaLinha1 = CByte(Me.cboMEN_ENT_L1.SelectedValue)
        configs.MensagemEntradaLinha1Personalizada = Me.txtMEN_ENT_L1.Text
        configs.MensagemEntradaLinha2 = CByte(Me.cboMEN_ENT_L2.SelectedValue)
        configs.MensagemEntradaLinha2Personalizada = Me.txtMEN_ENT_L2.Text
        configs.MensagemSaidaLinha1 = CByte(Me.cboMEN_SAI_L1.SelectedValue)
        configs.MensagemSaidaLinha1Personalizada = Me.txtMEN_SAI_L1.Text
        configs.MensagemSaidaLinha2 = CByte(Me.cboMEN_SAI_L2.SelectedValue)
        configs.MensagemSaidaLinha2Personalizada = Me.txtMEN_SAI_L2.Text

        ' Desativar Icmp
        configs.DesativarICMP = Me.chkDESATIVAR_ICMP.Checked

        Return configs
    End Function

    ''' <summary>
    ''' Every edit handler in this region only raises alterou_dados, so edits are noticed regardless
    ''' of which control changed.
    ''' </summary>
    Private Sub txtMSG_DISPLAY_TextChanged(sender As Object, e As EventArgs) Handles txtMSG_DISPLAY.TextChanged
        alterou_dados = True
    End Sub

    Private Sub txtSENHA_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSENHA.KeyPress
        ' Rejects any key that is neither a digit nor accepted by CharsPermitidos. KeyPress does
        ' not see pasted text, so pasted characters are not filtered here.
        If (Char.IsDigit(e.KeyChar) = False And modPRINCIPAL.CharsPermitidos(e.KeyChar) = False) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSENHA_TextChanged(sender As Object, e As EventArgs) Handles txtSENHA.TextChanged
        alterou_dados = True
    End Sub

    Private Sub nudVOLUME_ValueChanged(sender As Object, e As EventArgs) Handles nudVOLUME.ValueChanged
        alterou_dados = True
    End Sub

    Private Sub cboLAYOUT_TECLADO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLAYOUT_TECLADO.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub chkGER_INTELIGENTE_CheckedChanged(sender As Object, e As EventArgs) Handles chkGER_INTELIGENTE.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub chkARMAZENAMENTO_CICLICO_CheckedChanged(sender As Object, e As EventArgs) Handles chkARMAZENAMENTO_CICLICO.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub chkCONEXAO_SEGURA_CheckedChanged(sender As Object, e As EventArgs) Handles chkCONEXAO_SEGURA.CheckedChanged
        ' Unchecking clears the IP and disables the box, so RetornaEstruturaConfig then saves an
        ' empty IPConexaoSegura. Clearing the text also raises txtIP_CONEXAO_SEGURA_TextChanged.
        If (Me.chkCONEXAO_SEGURA.Checked) Then
            Me.txtIP_CONEXAO_SEGURA.Enabled = True
        Else
            Me.txtIP_CONEXAO_SEGURA.Text = ""
            Me.txtIP_CONEXAO_SEGURA.Enabled = False
        End If
        alterou_dados = True
    End Sub

    Private Sub txtIP_CONEXAO_SEGURA_TextChanged(sender As Object, e As EventArgs) Handles txtIP_CONEXAO_SEGURA.TextChanged
        alterou_dados = True
    End Sub

    Private Sub chkCRIPTOGRAFIA_CheckedChanged(sender As Object, e As EventArgs) Handles chkCRIPTOGRAFIA.CheckedChanged
        ' Same pattern as secure connection: turning encryption off empties the key, so an empty
        ' CriptografiaChave is saved.
        If (Me.chkCRIPTOGRAFIA.Checked) Then
            Me.txtCHAVE_CRIPTOGRAFIA.Enabled = True
        Else
            Me.txtCHAVE_CRIPTOGRAFIA.Text = ""
            Me.txtCHAVE_CRIPTOGRAFIA.Enabled = False
        End If
        alterou_dados = True
    End Sub

    Private Sub txtCHAVE_CRIPTOGRAFIA_LostFocus(sender As Object, e As EventArgs) Handles txtCHAVE_CRIPTOGRAFIA.LostFocus
        ' The key is upper-cased when focus leaves the box. If this changes the text, TextChanged
        ' fires and sets alterou_dados even though the key is otherwise the same.
        Me.txtCHAVE_CRIPTOGRAFIA.Text = Me.txtCHAVE_CRIPTOGRAFIA.Text.ToUpper()
    End Sub

    Private Sub txtCHAVE_CRIPTOGRAFIA_TextChanged(sender As Object, e As EventArgs) Handles txtCHAVE_CRIPTOGRAFIA.TextChanged
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Code 0 disables the direction combo and resets it to index 0, so a reader with no type is
    ''' saved with the first direction option. Setting SelectedIndex also raises
    ''' cboSENTIDO1_SelectedIndexChanged.
    ''' </summary>
    Private Sub cboTIPO_LEITORA1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTIPO_LEITORA1.SelectedIndexChanged
        ' Selecionado Nenhuma
        If (CByte(Me.cboTIPO_LEITORA1.SelectedValue) = 0) Then
            Me.cboSENTIDO1.Enabled = False
            Me.cboSENTIDO1.SelectedIndex = 0
            ' Selecionado alguma opção
        Else
            Me.cboSENTIDO1.Enabled = True
        End If
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Mirrors reader 1 for the second reader and its direction combo.
    ''' </summary>
    Private Sub cboTIPO_LEITORA2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTIPO_LEITORA2.SelectedIndexChanged
        ' Selecionado Nenhuma
        If (CByte(Me.cboTIPO_LEITORA2.SelectedValue) = 0) Then
            Me.cboSENTIDO2.Enabled = False
            Me.cboSENTIDO2.SelectedIndex = 0
            ' Selecionado alguma opção
        Else
            Me.cboSENTIDO2.Enabled = True
        End If
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Same rule for the biometric module: code 0 locks its direction at index 0.
    ''' </summary>
    Private Sub cboMODULO_BIOMETRICO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMODULO_BIOMETRICO.SelectedIndexChanged
        ' Selecionado Nenhuma
        If (CByte(Me.cboMODULO_BIOMETRICO.SelectedValue) = 0) Then
            Me.cboSENTIDO_BIOMETRICO.Enabled = False
            Me.cboSENTIDO_BIOMETRICO.SelectedIndex = 0
            ' Selecionado alguma opção
        Else
            Me.cboSENTIDO_BIOMETRICO.Enabled = True
        End If
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Same rule for the keyboard: code 0 locks its direction at index 0.
    ''' </summary>
    Private Sub cboTIPO_TECLADO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTIPO_TECLADO.SelectedIndexChanged
        ' Selecionado Nenhuma
        If (CByte(Me.cboTIPO_TECLADO.SelectedValue) = 0) Then
            Me.cboSENTIDO_TECLADO.Enabled = False
            Me.cboSENTIDO_TECLADO.SelectedIndex = 0
            ' Selecionado alguma opção
        Else
            Me.cboSENTIDO_TECLADO.Enabled = True
        End If
        alterou_dados = True
    End Sub

    Private Sub cboSENTIDO_TECLADO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSENTIDO_TECLADO.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub cboSENTIDO1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSENTIDO1.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub cboSENTIDO2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSENTIDO2.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub cboSENTIDO_BIOMETRICO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSENTIDO_BIOMETRICO.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub chkBEEP_TECLADO_CheckedChanged(sender As Object, e As EventArgs) Handles chkBEEP_TECLADO.CheckedChanged
        alterou_dados = True
    End Sub

#End Region

End Class
