' Loads, edits and saves the settings of one piece of equipment held as a single configuration
' string. AbreConfiguracoes must run first: it stores the equipment id, fetches the equipment
' record and parses its string into stuConfig. When the form is saved, RetornaConfiguracoes builds
' a new settings structure from the controls, and SalvaConfigs turns it back into a string and
' writes it under the same id. Values the form does not edit pass through from the stuConfig
' loaded earlier, such as the MSG texts, or from the equipment record, such as Online.
Partial Public Class frmCONFIG_MAXTEL_UTRM
    Inherits System.Windows.Forms.Form

    Public Sub AbreConfiguracoes(ByVal xID As Integer)
        Dim objDll As New Galnelia.Comum.Equipamentos(DLLSessao)
        Dim objMaxtel As New Galnelia.Comum.MaxtelUTRM(DLLSessao)

        ' A fresh record is created so the lookup fills an empty structure, with no fields left
        ' over from an earlier call.
        stuEquip = New Galnelia.Comum.Equipamentos.stuEQUIPAMENTO
        idEquip = xID

        objDll.LocalizarEquipamento(idEquip, stuEquip)
        ' The parsed result is kept in stuConfig because RetornaConfiguracoes later copies the
        ' message texts out of it.
        stuConfig = objMaxtel.StringToConfigs(stuEquip.Config)
    End Sub

    Private Sub SalvaConfigs()
        Dim objDll As New Galnelia.Comum.Equipamentos(DLLSessao)

        ' stuConfig and stuEquip.Config are overwritten before the save is attempted. If the save
        ' fails, the in-memory state still holds the form's values, not the stored ones.
        stuConfig = RetornaConfiguracoes()
        stuEquip.Config = Galnelia.Comum.MaxtelUTRM.ConfigsToString(stuConfig)

        If objDll.SalvaConfig(idEquip, stuEquip.Config) = False Then
            MsgBox("Não foi possível salvar as configurações do equipamento no sistema. Verifique as configurações escolhidas antes de salvar.", MsgBoxStyle.Information)
            Exit Sub

        End If
    End Sub

    Private Function RetornaConfiguracoes() As Galnelia.Comum.MaxtelUTRM.Configs
        Dim stu As New Galnelia.Comum.MaxtelUTRM.Configs
        ' Label23 is cleared each time the structure is rebuilt.
        Label23.Text = ""

        ' If a combo has no selection, SelectedValue is Nothing, and CType turns it into the
        ' enum's zero value instead of failing.
        stu.Aplicativo = CType(cboAPLICATIVO.SelectedValue, Galnelia.Comum.MaxtelUTRM.TipoAplicativo)
        ' The turnstile side is derived from position alone: the first item (index 0) gives True.
        ' Any other index, including -1 for no selection, gives False.
        stu.CatracaDireita = cboCATRACA_POSICAO.SelectedIndex = 0
        stu.ConfiguracaoPorta = CType(cboPORTA_CONFIG.SelectedValue, Galnelia.Comum.MaxtelUTRM.ConfigPorta)
        Net.IPAddress.TryParse(txtFILTRO_IP1.Text, stu.FiltroIP1)
        If stu.FiltroIP1 Is Nothing Then stu.FiltroIP1 = New Net.IPAddress(0)
        Net.IPAddress.TryParse(txtFILTRO_IP2.Text, stu.FiltroIP2)
        If stu.FiltroIP2 Is Nothing Then stu.FiltroIP2 = New Net.IPAddress(0)
        Net.IPAddress.TryParse(txtFILTRO_IP3.Text, stu.FiltroIP3)
        If stu.FiltroIP3 Is Nothing Then stu.FiltroIP3 = New Net.IPAddress(0)
        Net.IPAddress.TryParse(txtFILTRO_IP4.Text, stu.FiltroIP4)
        If stu.FiltroIP4 Is Nothing Then stu.FiltroIP4 = New Net.IPAddress(0)
        Net.IPAddress.TryParse(txtFILTRO_IP5.Text, stu.FiltroIP5)
        If stu.FiltroIP5 Is Nothing Then stu.FiltroIP5 = New Net.IPAddress(0)
        stu.FluxoCatracaEntrada = CType(cboCATRACA_FLUXO_ENTRADA.SelectedValue, Galnelia.Comum.MaxtelUTRM.TipoFluxoCatraca)
        stu.FluxoCatracaSaida = CType(cboCATRACA_FLUXO_SAIDA.SelectedValue, Galnelia.Comum.MaxtelUTRM.TipoFluxoCatraca)
        stu.FluxoPorta = CType(cboPORTA_FLUXO.SelectedValue, Galnelia.Comum.MaxtelUTRM.TipoFluxoPorta)
        Net.IPAddress.TryParse(txtGATEWAY.Text, stu.Gateway)
        If stu.Gateway Is Nothing Then stu.Gateway = New Net.IPAddress(0)
        stu.Leitora1 = CType(cboLEITORA1.SelectedValue, Galnelia.Comum.MaxtelUTRM.TipoLeitora)
        stu.Leitora2 = CType(cboLEITORA2.SelectedValue, Galnelia.Comum.MaxtelUTRM.TipoLeitora)
        Net.IPAddress.TryParse(txtMASCARA_REDE.Text, stu.MascaraRede)
        If stu.MascaraRede Is Nothing Then stu.MascaraRede = New Net.IPAddress(0)
        stu.MensagemInicial = txtMENSAGEM_INICIAL.Text
        stu.Online = stuEquip.Online
        Net.IPAddress.TryParse(txtIP_SERVIDOR.Text, stu.ServidorIP)
        If stu.ServidorIP Is Nothing Then stu.ServidorIP = New Net.IPAddress(0)
        stu.ServidorPorta = 2552
        ' Convert.ToByte rounds the decimal to the nearest whole number and throws
        ' OverflowException if the result is outside 0–255.
        stu.TempoAcionamentoPorta = Convert.ToByte(nudTEMPO_PORTA.Value)
        stu.TempoAntiPassBack = Convert.ToByte(nudANTI_PASSBACK.Value)
        stu.TempoEnvioEventos = 4
        stu.TempoPassagem = Convert.ToByte(nudTEMPO_PASSAGEM.Value)
        ' The message texts are not edited on this form. They are carried over from the loaded
        ' stuConfig unchanged, so they stay empty if AbreConfiguracoes was never called.
        stu.MSG01EntradaPermitida = stuConfig.MSG01EntradaPermitida
        stu.MSG02SaidaPermitida = stuConfig.MSG02SaidaPermitida
        stu.MSG03AcessoPermitido = stuConfig.MSG03AcessoPermitido
        stu.MSG04AcessoBloqueado = stuConfig.MSG04AcessoBloqueado
        stu.MSG05DepositeCartao = stuConfig.MSG05DepositeCartao
        stu.MSG06CartaoNaoEncontrado = stuConfig.MSG06CartaoNaoEncontrado
        stu.MSG07MemoriaVazia = stuConfig.MSG07MemoriaVazia
        stu.MSG08BloqueioForaTurno = stuConfig.MSG08BloqueioForaTurno
        stu.MSG09BloqueioFeriado = stuConfig.MSG09BloqueioFeriado
        stu.MSG0ABloqueioSabado = stuConfig.MSG0ABloqueioSabado
        stu.MSG0BBloqueioDomingo = stuConfig.MSG0BBloqueioDomingo
        stu.MSG0CBloqueioAntiPassback = stuConfig.MSG0CBloqueioAntiPassback
        stu.MSG0DBloqueioSenhaInvalida = stuConfig.MSG0DBloqueioSenhaInvalida
        stu.MSG0EDigiteSenha = stuConfig.MSG0EDigiteSenha
        stu.TempoMensagens = Convert.ToByte(nudTEMPO_MENSAGEM.Value)
        stu.SentidoLeitora1 = CType(cboSENTIDO_LEITORA1.SelectedValue, Galnelia.Comum.MaxtelUTRM.Sentido)
        stu.SentidoLeitora2 = CType(cboSENTIDO_LEITORA2.SelectedValue, Galnelia.Comum.MaxtelUTRM.Sentido)

        Return stu
    End Function

    Private Sub frmCONFIG_MAXTEL_UTRM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call AjustaTela()
        Call EncheCombos()
        Call CarregaDados()
        ' The change flag is cleared after the screen is laid out and filled, so the form opens as
        ' unchanged whatever filling the controls did.
        alterou_dados = False
    End Sub

    Private Sub AjustaTela()
        ' Each of the three panels is centred on the form.
        CentralizaObjeto(pnlENVIANDO, Me)
        CentralizaObjeto(pnlCOPIAR_ABRIR, Me)
        CentralizaObjeto(pnlALTERAR_IP, Me)
    End Sub
End Class
