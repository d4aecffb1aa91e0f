Imports System.Threading
Imports Galnelia.Comum

Partial Public Class frmMCANET_CONFIG
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The change flag is cleared once the form is shown, so the prompt in btnCONCLUIR_Click
    ''' appears only after an edit made on the open form.
    ''' </summary>
    Private Sub frmMCANET_CONFIG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CentralizaObjeto(pnlCOPIAR_ABRIR, Me)
        alterou_dados = False
    End Sub

    ''' <summary>
    ''' Each communication hides pnlPROCESSANDO when it ends, on success, on a device error and on
    ''' an exception. Until then this handler refuses to close the form.
    ''' </summary>
    Private Sub frmMCANET_CONFIG_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while a communication runs (its panel is showing).
        If pnlPROCESSANDO.Visible Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' This is called from the worker thread started by Executa, so the panel is always changed
    ''' through Invoke. Invoke waits until the UI thread has run pnlPROCESSANDO_Ativar.
    ''' </summary>
    Private Sub MensagemProcesso(ByVal visivel As Boolean, ByVal mensagem As String)
        Me.Invoke(New dlgPROCESSANDO_Ativar(AddressOf pnlPROCESSANDO_Ativar), {visivel, mensagem})
    End Sub

    ''' <summary>
    ''' The caller does not return until processo has finished. Callers such as btnCONCLUIR_Click
    ''' can therefore act on the result, for example closing the form after a send.
    ''' </summary>
    Private Sub Executa(ByVal processo As ThreadStart)
        ' A device class that throws (missing SDK) ends in a message, not in the worker thread.
        Dim th As New Thread(Sub()
                                 Try
                                     processo()
                                 Catch ex As Exception
                                     GravaErro(ex)
                                     ' processo may throw after it has shown the panel. Hiding the
                                     ' panel here keeps the form closable and the panel from
                                     ' staying on screen.
                                     MensagemProcesso(False, "")
                                     MsgBox(ex.Message, MsgBoxStyle.Critical)
                                 End Try
                             End Sub)
        th.Start()
        ' The UI thread keeps pumping messages while it waits. A plain Join would hang, because
        ' the worker's Me.Invoke calls need the UI thread to process them. The 50 ms sleep limits
        ' the polling rate.
        While th.IsAlive
            Application.DoEvents()
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' Only the port is checked, because PreparaEstrutura converts it with CShort. On failure the
    ''' user is taken to the peripherals tab with the cursor in the port box.
    ''' </summary>
    Private Function ConsisteDados() As Boolean
        If Not IsNumeric(txtPORTA.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a porta de comunicação corretamente", False, False), MsgBoxStyle.Exclamation)
            tbcGERAL.SelectedTab = tbpPERIFERICOS
            txtPORTA.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub btnENVIAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnENVIAR.Click
        If Not ConsisteDados() Then Exit Sub
        ' Config.Config is rebuilt from the controls here, on the UI thread, before the worker
        ' starts. The worker then reads only Config and never the controls.
        PreparaEstrutura()
        Executa(AddressOf ProcessaEnviar)
    End Sub

    Private Sub ProcessaEnviar()
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Enviando configurações", False, False))
        Dim resp As stuRESPOSTA_OFFLINE = objMCANET.EnviaConfiguracoes(Config)
        ' The panel is hidden before the result is shown, in both branches, so the form can be
        ' closed again.
        MensagemProcesso(False, "")

        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' The database keeps what the device accepted.
            Dim equipamento As New Equipamentos(DLLSessao)
            equipamento.SalvaConfig(Config.ID, Config.Config)
            ' The device and the stored settings now match the controls, so btnCONCLUIR_Click will
            ' not offer to send them again.
            alterou_dados = False
            MsgBox(DLLSessao.TraduzPalavra("Configurações enviadas com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnRECEBER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRECEBER.Click
        ' Nothing is validated or prepared here, because the settings come from the device.
        Executa(AddressOf ProcessaReceber)
    End Sub

    Private Sub ProcessaReceber()
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Recebendo configurações", False, False))
        Dim resp As stuRESPOSTA_OFFLINE = objMCANET.RecebeConfiguracoes(Config)
        MensagemProcesso(False, "")

        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' CarregaDados changes controls and this runs on the worker, so it goes through
            ' Invoke. CarregaDados reads Config.Config and ends by clearing alterou_dados, so the
            ' received settings count as unedited. Nothing is written to the database on this
            ' path.
            Me.Invoke(New dlgCHAMA_SUB_SIMPLES(AddressOf CarregaDados))
            MsgBox(DLLSessao.TraduzPalavra("Configurações recebidas com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnMSG_ENVIAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMSG_ENVIAR.Click
        If Not ConsisteDados() Then Exit Sub
        PreparaEstrutura()
        ' The full settings are prepared, not only the message fields, because SalvaConfig stores
        ' the whole Config.Config after a successful send.
        Executa(AddressOf EnviaMSGPadrao)
    End Sub

    Private Sub EnviaMSGPadrao()
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Enviando mensagem padrão", False, False))
        Dim resp As stuRESPOSTA_OFFLINE = objMCANET.EnviaMsgPadrao(Config)
        MensagemProcesso(False, "")

        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' The configuration is saved only after the device accepted the messages.
            Dim equipamento As New Equipamentos(DLLSessao)
            ' Unlike ProcessaEnviar, alterou_dados stays set here, so btnCONCLUIR_Click may still
            ' offer to send the full settings.
            equipamento.SalvaConfig(Config.ID, Config.Config)
            MsgBox(DLLSessao.TraduzPalavra("Comunicação concluída com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnMSG_RECEBER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMSG_RECEBER.Click
        Executa(AddressOf RecebeMSGPadrao)
    End Sub

    Private Sub RecebeMSGPadrao()
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Recebendo mensagem padrão", False, False))
        Dim resp As stuRESPOSTA_OFFLINE = objMCANET.RecebeMsgPadrao(Config)
        MensagemProcesso(False, "")

        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' This uses the same marshalled reload as ProcessaReceber, so the message boxes show
            ' what the device returned.
            Me.Invoke(New dlgCHAMA_SUB_SIMPLES(AddressOf CarregaDados))
            MsgBox(DLLSessao.TraduzPalavra("Comunicação concluída com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If Not ConsisteDados() Then Exit Sub

        ' AndAlso means the question is only asked when something changed. Answering Yes sends
        ' through btnENVIAR_Click, which validates and rebuilds again and blocks until the send
        ' ends.
        If alterou_dados AndAlso MsgBox(DLLSessao.TraduzPalavra("Algumas configurações foram alteradas, deseja envia-las para o equipamento agora?", False, False), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            btnENVIAR_Click(sender, e)
        Else
            ' Without a send, the current controls are only stored in the database and the device
            ' is not contacted.
            PreparaEstrutura()
            Dim equipamento As New Equipamentos(DLLSessao)
            If Not equipamento.SalvaConfig(Config.ID, Config.Config) Then
                MsgBox(DLLSessao.TraduzPalavra("Não foi possível salvar as configurações do equipamento no sistema", False, False), MsgBoxStyle.Information)
            End If
        End If
        ' This runs after any send has returned and hidden pnlPROCESSANDO, so FormClosing lets it
        ' through.
        Me.Close()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnRECUPERAR_REGISTROS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRECUPERAR_REGISTROS.Click
        Executa(AddressOf ProcessaRecuperarRegistros)
    End Sub

    Private Sub ProcessaRecuperarRegistros()
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Recuperando registros", False, False))
        ' PreparaEstrutura is not called on this path, so Config holds the settings last loaded or
        ' prepared, not unsaved edits on screen.
        Dim resp As stuRESPOSTA_OFFLINE = objMCANET.RecuperarRegistros(Config)
        MensagemProcesso(False, "")

        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            MsgBox(DLLSessao.TraduzPalavra("Comunicação concluída com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' ThreadStart takes no arguments, so the chosen file path reaches ProcessaEnviarFirmware
    ''' through this field. It is set before Executa starts the worker.
    ''' </summary>
    Private caminhoFirmware As String

    Private Sub btnENVIAR_FIRMWARE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnENVIAR_FIRMWARE.Click
        Using dlg As New OpenFileDialog
            ' Cancelling the dialog sends nothing and leaves the previous path in place.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            caminhoFirmware = dlg.FileName
        End Using
        Executa(AddressOf ProcessaEnviarFirmware)
    End Sub

    Private Sub ProcessaEnviarFirmware()
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Enviando firmware", False, False))
        Dim resp As stuRESPOSTA_OFFLINE = objMCANET.EnviaFirmware(Config, caminhoFirmware)
        MensagemProcesso(False, "")

        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            MsgBox(DLLSessao.TraduzPalavra("Comunicação concluída com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub txtVERSAO_FIRM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVERSAO_FIRM.Click
        Executa(AddressOf ProcessaVersaoFirmware)
    End Sub

    Private Sub ProcessaVersaoFirmware()
        Dim versao As String = ""
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Verificando versão", False, False))
        Dim resp As stuRESPOSTA_OFFLINE = objMCANET.RecebeVersaoFirmware(Config, versao)
        MensagemProcesso(False, "")

        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' This goes through ControleSetaTexto, because the worker thread cannot set the text
            ' box directly.
            ControleSetaTexto(txtVERSAO_FIRM, versao)
        End If
    End Sub

    Private Sub txtBIO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBIO_TIPO.Click, txtBIO_QTD_USERS.Click
        Executa(AddressOf ProcessaVerificarInformacoesBiometria)
    End Sub

    Private Sub chkSENHA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSENHA.CheckedChanged
        ' When the option is off, the box is locked, and PreparaEstrutura ignores its text.
        txtSENHA.Enabled = chkSENHA.Checked
        alterou_dados = True
    End Sub

    Private Sub Campo_Alterado(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMODO.SelectedIndexChanged,
        cboTECLADO.SelectedIndexChanged, cboBARRAS.SelectedIndexChanged, cboPROXIMIDADE.SelectedIndexChanged,
        cboMIFARE.SelectedIndexChanged, cboBIOMETRIA.SelectedIndexChanged, cboESTADO_ACI1.SelectedIndexChanged,
        cboESTADO_ACI2.SelectedIndexChanged, cboESTADO_RELE.SelectedIndexChanged, cboESTADO_SENSOR1.SelectedIndexChanged,
        cboESTADO_SENSOR2.SelectedIndexChanged, nudTEMPOR1.ValueChanged, nudTEMPOR2.ValueChanged, nudTEMPOR3.ValueChanged,
        txtPORTA.TextChanged, txtSENHA.TextChanged, chkUSA_LISTA.CheckedChanged
        ' Any edit here marks the form as changed for the prompt in btnCONCLUIR_Click. The output,
        ' relay and sensor combos set the same flag in their own handlers.
        alterou_dados = True
    End Sub

#Region "Copiar configurações"

    Private Sub cmdABRIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdABRIR.Click
        Dim clsCON As New Consultas(DLLSessao)
        ' Type 8 limits the list to devices of the same kind. The @id filter leaves out the device
        ' being edited, so it cannot be copied onto itself.
        clsCON.PreparaSelectComando("select id, descricao from equipamentos where tipo = 8 and id <> @id order by descricao")
        clsCON.Insere_Parametro("@id", Config.ID, Galnelia.DBA.TiposCampos.Inteiro)
        cboEQUIPAMENTO.DisplayMember = "descricao"
        ' DisplayMember and ValueMember are set before DataSource, so the bound rows show
        ' descricao and give id as SelectedValue.
        cboEQUIPAMENTO.ValueMember = "id"
        cboEQUIPAMENTO.DataSource = clsCON.RetornaSelectComando
        ' Nothing is preselected, which forces an explicit choice that btnCOPIAR_OK_Click checks
        ' for -1.
        cboEQUIPAMENTO.SelectedIndex = -1
        ' BringToFront keeps the panel above the tab pages it overlaps.
        pnlCOPIAR_ABRIR.BringToFront()
        pnlCOPIAR_ABRIR.Visible = True
    End Sub

    Private Sub btnCOPIAR_CANC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOPIAR_CANC.Click
        ' Cancelling only hides the panel, and no settings are loaded.
        pnlCOPIAR_ABRIR.Visible = False
    End Sub

    Private Sub btnCOPIAR_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOPIAR_OK.Click
        If cboEQUIPAMENTO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um equipamento", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The other device's settings are loaded; saving and sending still target this device.
        Config.Config = New Equipamentos(DLLSessao).RetornaConfig(CInt(cboEQUIPAMENTO.SelectedValue))
        ' CarregaDados clears alterou_dados at its end. The flag must therefore be set after this
        ' call, or the copied settings would not prompt a send on close.
        CarregaDados()
        pnlCOPIAR_ABRIR.Visible = False
        alterou_dados = True
    End Sub

#End Region

End Class
