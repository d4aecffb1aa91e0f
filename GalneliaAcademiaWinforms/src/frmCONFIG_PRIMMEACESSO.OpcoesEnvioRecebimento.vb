' Edits, validates and exchanges the configuration of an access-control device from the form's
' controls. Change handlers for the relay, sensor, biometric, access and message controls keep
' dependent controls consistent and set alterou_dados, which later decides whether Concluir offers
' to send. The send, receive, message and status actions disable the buttons through
' HabilitaCampos and start a worker thread that talks to the device through primme. While the
' worker runs, the UI thread pumps messages with DoEvents. Workers reach the controls through
' Me.Invoke with the two delegates below and read btnCANCELAR_OP.Enabled to learn whether the user
' aborted. Configurations that are sent or concluded are stored through SalvaDados.
#Region " Imports "

Imports Galnelia.Comum
Imports System.Text.RegularExpressions

#End Region

Partial Public Class frmCONFIG_PRIMMEACESSO
    Inherits System.Windows.Forms.Form

    ' Run through Me.Invoke by the communication threads below.
    Private Delegate Sub GenericCallBack()
    ''' <summary>
    ''' Used when the worker needs a value built on the UI thread. Invoke returns Object, so callers
    ''' DirectCast the result back to T.
    ''' </summary>
    Private Delegate Function GenericCallBackComRetorno(Of T)() As T

#Region " Relés "

    ''' <summary>
    ''' A selected value of 0 locks the timer at 1. Writing Value raises nudTEMPOR1_ValueChanged,
    ''' which sets alterou_dados as well.
    ''' </summary>
    Private Sub cboRELE1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRELE1.SelectedIndexChanged
        'Se o relé for tipo pulso OU seja desconectado
        If CByte(cboRELE1.SelectedValue) = 0 Then
            nudTEMPOR1.Enabled = False
            nudTEMPOR1.Value = 1
        Else
            nudTEMPOR1.Enabled = True
        End If

        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Same rule as relay 1: a value of 0 disables the timer and resets it to 1.
    ''' </summary>
    Private Sub cboRELE2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRELE2.SelectedIndexChanged
        'Se o relé for tipo pulso OU seja desconectado
        If CByte(cboRELE2.SelectedValue) = 0 Then
            nudTEMPOR2.Enabled = False
            nudTEMPOR2.Value = 1
        Else
            nudTEMPOR2.Enabled = True
        End If

        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Same rule as relay 1: a value of 0 disables the timer and resets it to 1.
    ''' </summary>
    Private Sub cboRELE3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRELE3.SelectedIndexChanged
        'Se o relé for tipo pulso OU seja desconectado
        If CByte(cboRELE3.SelectedValue) = 0 Then
            nudTEMPOR3.Enabled = False
            nudTEMPOR3.Value = 1
        Else
            nudTEMPOR3.Enabled = True
        End If

        alterou_dados = True
    End Sub

    Private Sub nudTEMPOR1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTEMPOR1.ValueChanged
        alterou_dados = True
    End Sub

    Private Sub nudTEMPOR2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTEMPOR2.ValueChanged
        alterou_dados = True
    End Sub

    Private Sub nudTEMPOR3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTEMPOR3.ValueChanged
        alterou_dados = True
    End Sub

#End Region

#Region " Sensores "

    ''' <summary>
    ''' A value of 0 disables the option list and unchecks its items. Each SetItemChecked call
    ''' raises clstSENSOR1_ItemCheck, which marks the form as changed.
    ''' </summary>
    Private Sub cboSENSOR1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSENSOR1.SelectedIndexChanged
        'Se o sensor estiver desconectado
        If CByte(cboSENSOR1.SelectedValue) = 0 Then
            clstSENSOR1.Enabled = False
            clstSENSOR1.SetItemChecked(0, False)

            ' Items 1 and 2 are cleared only when the list holds more than one item. A single-item
            ' list only has item 0 reset.
            If clstSENSOR1.Items.Count > 1 Then
                clstSENSOR1.SetItemChecked(1, False)
                clstSENSOR1.SetItemChecked(2, False)
            End If
        Else
            clstSENSOR1.Enabled = True
        End If

        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Same rule as sensor 1, applied to the second sensor's option list.
    ''' </summary>
    Private Sub cboSENSOR2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSENSOR2.SelectedIndexChanged
        'Se o sensor estiver desconectado
        If CByte(cboSENSOR2.SelectedValue) = 0 Then
            clstSENSOR2.Enabled = False
            clstSENSOR2.SetItemChecked(0, False)

            If clstSENSOR2.Items.Count > 1 Then
                clstSENSOR2.SetItemChecked(1, False)
                clstSENSOR2.SetItemChecked(2, False)
            End If
        Else
            clstSENSOR2.Enabled = True
        End If

        alterou_dados = True
    End Sub

    Private Sub clstSENSOR1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clstSENSOR1.ItemCheck
        alterou_dados = True
    End Sub

    Private Sub clstSENSOR2_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clstSENSOR2.ItemCheck
        alterou_dados = True
    End Sub

#End Region

#Region " Biometria "

    Private Sub trkBIO_SENSIBILIDADE_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkBIO_SENSIBILIDADE.Scroll
        ' The label mirrors the bar's numeric value. For example, moving the bar to 60 shows "60".
        lblBIO_SENSIBILIDADE.Text = trkBIO_SENSIBILIDADE.Value.ToString
        alterou_dados = True
    End Sub

    Private Sub trkBIO_SEGURANCA_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkBIO_SEGURANCA.Scroll
        lblBIO_SEGURANCA.Text = trkBIO_SEGURANCA.Value.ToString
        alterou_dados = True
    End Sub

    Private Sub trkBIO_QUALIDADE_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkBIO_QUALIDADE.Scroll
        lblBIO_QUALIDADE.Text = trkBIO_QUALIDADE.Value.ToString
        alterou_dados = True
    End Sub

    Private Sub trkBIO_MIN_QUALIDADE_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkBIO_MIN_QUALIDADE.Scroll
        lblBIO_MIN_QUALIDADE.Text = trkBIO_MIN_QUALIDADE.Value.ToString
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Restores the four biometric defaults of 55, 54, 49 and 70.
    ''' </summary>
    Private Sub btnBIO_PADRAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBIO_PADRAO.Click
        trkBIO_SENSIBILIDADE.Value = 55
        trkBIO_SEGURANCA.Value = 54
        trkBIO_QUALIDADE.Value = 49
        trkBIO_MIN_QUALIDADE.Value = 70

        ' Setting Value in code does not raise Scroll, which fires only on user movement. The
        ' handlers are called directly so that the labels show the new numbers and the form is
        ' marked as changed.
        trkBIO_SENSIBILIDADE_Scroll(sender, e)
        trkBIO_SEGURANCA_Scroll(sender, e)
        trkBIO_QUALIDADE_Scroll(sender, e)
        trkBIO_MIN_QUALIDADE_Scroll(sender, e)

    End Sub

    Private Sub radBIO_EXTERNO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radBIO_EXTERNO.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub radBIO_INTERNO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radBIO_INTERNO.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub chkBIO_AUTO_ON_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBIO_AUTO_ON.CheckedChanged
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' The auto-on option can only be chosen while 1:N is checked.
    ''' </summary>
    Private Sub chkBIO_1N_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBIO_1N.CheckedChanged
        alterou_dados = True

        chkBIO_AUTO_ON.Enabled = chkBIO_1N.Checked
        ' Auto-on is cleared on every toggle, in either direction, so the user must check it again
        ' after turning 1:N back on.
        chkBIO_AUTO_ON.Checked = False
    End Sub

    Private Sub chkLEITORAS_DIGITAIS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLEITORAS_DIGITAIS.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub cboGERENCIAMENTO_ACESSO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGERENCIAMENTO_ACESSO.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub chkCONTROLAR_HORARIOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCONTROLAR_HORARIOS.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub chkCONTROLAR_VALIDADE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCONTROLAR_VALIDADE.CheckedChanged
        alterou_dados = True
    End Sub

#End Region

#Region " Acesso "

    Private Sub cboMODO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMODO.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub cboTIPO_GRAVACAO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTIPO_GRAVACAO.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub chkREPORTA_OFFLINE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkREPORTA_OFFLINE.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub nupTIMEOUT_ONLINE_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTIMEOUT_ONLINE.ValueChanged
        alterou_dados = True
        ' The warning label appears under 2000, the same limit that ConsisteDados questions in
        ' mode 2. For example, 1500 shows it and 2000 hides it.
        If nudTIMEOUT_ONLINE.Value < 2000 Then
            lblTIMEOUTON.Visible = True
        Else
            lblTIMEOUTON.Visible = False
        End If
    End Sub

    Private Sub nupLATENCIA_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLATENCIA.ValueChanged
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Turning the option off also resets the time to 0 and unchecks the direction, so disabled
    ''' controls never keep stale values.
    ''' </summary>
    Private Sub chkHABILITAR_PASS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHABILITAR_PASS.CheckedChanged
        If chkHABILITAR_PASS.Checked Then
            nudTEMPO_PASS.Enabled = True
            chkDIRECAO_PASS.Enabled = True
        Else
            nudTEMPO_PASS.Enabled = False
            nudTEMPO_PASS.Value = 0
            chkDIRECAO_PASS.Enabled = False
            chkDIRECAO_PASS.Checked = False
        End If
        alterou_dados = True
    End Sub

    Private Sub nudTEMPO_PASS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTEMPO_PASS.ValueChanged
        alterou_dados = True
    End Sub

    Private Sub chkDIRECAO_PASS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDIRECAO_PASS.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub btnFECHAR_AVISO_PRIMEIRA_VEZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR_AVISO_PRIMEIRA_VEZ.Click
        pnlAVISO_PRIMEIRA_VEZ.Visible = False
    End Sub

#End Region

#Region " Enviar \ Receber "

    ''' <summary>
    ''' Enables or disables the four main buttons together and shows the communicating panel in the
    ''' opposite state. The abort button is enabled exactly while that panel is visible, and the
    ''' workers read that state as "not cancelled".
    ''' </summary>
    Private Sub HabilitaCampos(ByVal habilitar As Boolean)
        btnENVIAR.Enabled = habilitar
        btnRECEBER.Enabled = habilitar
        btnCONCLUIR.Enabled = habilitar
        btnCANCELAR.Enabled = habilitar

        pnlCOMUNICANDO.Visible = Not habilitar
        btnCANCELAR_OP.Enabled = pnlCOMUNICANDO.Visible
    End Sub

    ''' <summary>
    ''' Checks the form before any exchange with the device. It stops at the first failure, shows a
    ''' translated message, moves to the tab that holds the field and returns False.
    ''' </summary>
    Private Function ConsisteDados() As Boolean
        Dim prt As UInt16
        ' Match starts at position 0 and takes the longest run of digits and uppercase A–F. The
        ' key is valid only if that run is the whole text: "1A2B" passes, but "1a2B" matches only
        ' "1" and is rejected.
        Dim Legenda As New Regex("([0-9]|[A-F])*")
        Dim ResultadoOp As Boolean
        Dim Erro As String
        ' The model stored in the current configuration string decides whether the password rule
        ' applies.
        Dim Config As HenryPrimmeAcesso.sDadosConfigs = primme.RetornaConfig(dadosEquipamento.Config)

        'Se a senha não tiver 9 digitos
        If Config.Modelo = HenryPrimmeAcesso.TiposModelo.ARGOS AndAlso (chkMENU.Checked And txtSENHA.Text.Length < 9) Then
            MsgBox(DLLSessao.TraduzPalavra("A Senha de Acesso deve ter 9 dígitos.", False, False), MsgBoxStyle.Exclamation)
            tcCONFIGS.SelectedTab = tabCOMUNICACAO
            Return False
        End If

        'Se a chave criptografia tiver caracteres diferentes de números e letras de A a F
        If Legenda.Match(txtCHAVE_CRIPTOGRAFIA.Text).Value <> txtCHAVE_CRIPTOGRAFIA.Text Then
            Erro = DLLSessao.TraduzPalavra("Preencha a", False, False) + " " + DLLSessao.TraduzPalavra("chave criptografia", False, False).ToLower + " " + DLLSessao.TraduzPalavra("corretamente", False, False).ToLower

            MsgBox(Erro, MsgBoxStyle.Exclamation)
            tcCONFIGS.SelectedTab = tabCOMUNICACAO
            txtCHAVE_CRIPTOGRAFIA.Focus()
            Return False

        End If

        'Se a porta estiver vazia ou NAO conter numeros 
        If Not UInt16.TryParse(txtPORTA.Text, prt) Then
            Erro = DLLSessao.TraduzPalavra("Preencha a", False, False) + " " + DLLSessao.TraduzPalavra("porta", False, False).ToLower + " " + DLLSessao.TraduzPalavra("de", False, False).ToLower + " " + DLLSessao.TraduzPalavra("comunicação", False, False).ToLower + " " + DLLSessao.TraduzPalavra("corretamente", False, False).ToLower

            MsgBox(Erro, MsgBoxStyle.Exclamation)
            tcCONFIGS.SelectedTab = tabCOMUNICACAO
            txtPORTA.Focus()
            Return False
        End If

        'Se o último índice estiver preenchido E não for um número válido
        If txtULTIMOINDICE.Text <> String.Empty AndAlso (Not IsNumeric(txtULTIMOINDICE.Text) OrElse CLng(txtULTIMOINDICE.Text) < 0) Then
            MsgBox(DLLSessao.TraduzPalavra("Último índice inválido", False, False), MsgBoxStyle.Exclamation)
            tcCONFIGS.SelectedTab = tabINDICE
            txtULTIMOINDICE.Focus()
            Return False
        End If

        ' In mode 2, a timeout under 2000 asks for confirmation. Only a "No" answer stops
        ' validation and focuses the field.
        If CByte(cboMODO.SelectedValue) = 2 AndAlso nudTIMEOUT_ONLINE.Value < 2000 Then
            ResultadoOp = MsgBox(DLLSessao.TraduzPalavra("Não é recomendado utilizar timeout online com valor menor que 2 segundos", False, False) + "." + vbNewLine + DLLSessao.TraduzPalavra("Tem certeza que deseja continuar?", False, False), vbQuestion + vbYesNo) = vbNo

            If ResultadoOp Then
                tcCONFIGS.SelectedTab = tabACESSO
                nudTIMEOUT_ONLINE.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Stores the current configuration string of dadosEquipamento under its ID through the
    ''' Equipamentos class built on the session.
    ''' </summary>
    Private Sub SalvaDados()
        Dim Equip As New Galnelia.Comum.Equipamentos(DLLSessao)
        Equip.SalvaConfig(dadosEquipamento.ID, dadosEquipamento.Config)
    End Sub

#Region " Receber "

    ''' <summary>
    ''' Runs on the worker thread. The device call happens off the UI thread, and every control or
    ''' message box is reached through Me.Invoke.
    ''' </summary>
    Private Sub Receber()
        Dim ct As New stuRESPOSTA_OFFLINE

        ct = primme.RecebeConfiguracoes(dadosEquipamento)

        If ct.ErroComunicacao Then
            ' The error is shown only if the user has not pressed abort, since
            ' btnCANCELAR_OP_Click disables the button.
            If btnCANCELAR_OP.Enabled Then Me.Invoke(New GenericCallBack(Sub() MsgBox(ct.MensagemErro, MsgBoxStyle.Critical)))
        Else
            Me.Invoke(New GenericCallBack(
                Sub()
                    ' After the call, dadosEquipamento.Config is parsed again and loaded into the
                    ' controls, all on the UI thread.
                    CarregaDadosConfig(primme.RetornaConfig(dadosEquipamento.Config))
                    MsgBox(DLLSessao.TraduzPalavra("As configurações foram recebidas com êxito", False, False), MsgBoxStyle.Information)
                End Sub))
        End If
    End Sub

    ''' <summary>
    ''' The UI thread stays in this handler until the worker ends. DoEvents lets the worker's
    ''' synchronous Me.Invoke calls and the abort button's click be processed meanwhile. Without it,
    ''' Invoke would block while the UI thread waits.
    ''' </summary>
    Private Sub btnRECEBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRECEBER.Click
        If Not ConsisteDados() Then Exit Sub

        ' The first-time notice panel is hidden before communication starts.
        pnlAVISO_PRIMEIRA_VEZ.Visible = False
        HabilitaCampos(False)

        Dim ThreadReceber As New System.Threading.Thread(AddressOf Receber)
        ThreadReceber.Start()

        While ThreadReceber.IsAlive
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        End While
        HabilitaCampos(True)

        ' Loading received values into the controls can raise their change handlers, so the flag
        ' is cleared afterwards and the loaded state counts as unchanged. It is cleared even when
        ' the receive failed.
        alterou_dados = False
    End Sub

#End Region

#Region " Enviar "

    ''' <summary>
    ''' Runs on the worker thread. It builds the configuration structure on the UI thread, turns it
    ''' into a string stored in dadosEquipamento.Config, and sends that string.
    ''' </summary>
    Private Sub Enviar()
        Dim Config As HenryPrimmeAcesso.sDadosConfigs
        Dim ct As New stuRESPOSTA_OFFLINE

        ' Invoke blocks until RetornaEstruturaConfig returns on the UI thread. That return is
        ' possible only because btnENVIAR_Click keeps pumping with DoEvents.
        Config = DirectCast(Me.Invoke(New GenericCallBackComRetorno(Of HenryPrimmeAcesso.sDadosConfigs)(
            Function() RetornaEstruturaConfig())), HenryPrimmeAcesso.sDadosConfigs)

        dadosEquipamento.Config = primme.RetornaStringConfig(Config)

        ct = primme.EnviaConfiguracoes(dadosEquipamento)

        If ct.ErroComunicacao Then
            If btnCANCELAR_OP.Enabled Then MsgBox(ct.MensagemErro, MsgBoxStyle.Critical)
        Else
            MsgBox(DLLSessao.TraduzPalavra("As configurações foram enviadas com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as btnRECEBER_Click.
    ''' </summary>
    Private Sub btnENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENVIAR.Click
        If Not ConsisteDados() Then Exit Sub
        HabilitaCampos(False)

        Dim ThreadEnviar As New System.Threading.Thread(AddressOf Enviar)
        ThreadEnviar.Start()

        While ThreadEnviar.IsAlive
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        End While
        HabilitaCampos(True)

        alterou_dados = False

        ' Runs whether or not the send succeeded, so the stored record gets the configuration
        ' string that Enviar built.
        SalvaDados()
    End Sub

#End Region

#Region " Concluir "

    ''' <summary>
    ''' Validates, then either sends the changes or only rebuilds the configuration string, and
    ''' finally stores the record and closes the form.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim Config As HenryPrimmeAcesso.sDadosConfigs
        If Not ConsisteDados() Then Exit Sub

        ' The question is asked only when alterou_dados is set. If the user answers "Yes",
        ' btnENVIAR_Click validates again, sends and saves, so SalvaDados runs twice on that path.
        If alterou_dados AndAlso MsgBox(DLLSessao.TraduzPalavra("Algumas configurações foram alteradas. Deseja enviá-las agora ao equipamento?", False, False), vbQuestion + vbYesNo) = vbYes Then
            btnENVIAR_Click(sender, e)
        Else
            ' Here the call is already on the UI thread, so Invoke runs the function directly. The
            ' string is rebuilt from the controls without contacting the device.
            Config = DirectCast(Me.Invoke(New GenericCallBackComRetorno(Of HenryPrimmeAcesso.sDadosConfigs)(
                Function() RetornaEstruturaConfig())), HenryPrimmeAcesso.sDadosConfigs)

            dadosEquipamento.Config = primme.RetornaStringConfig(Config)

        End If

        SalvaDados()
        Me.Close()
    End Sub

#End Region

#Region " Cancelar "

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

#End Region

#Region " Cancelar Operação "

    ''' <summary>
    ''' Asks primme to abort the running exchange. Disabling the button is the signal the workers
    ''' check to suppress error messages and skip the remaining status queries.
    ''' </summary>
    Private Sub btnCANCELAR_OP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR_OP.Click
        primme.AbortaOperacaoCorrente()
        btnCANCELAR_OP.Enabled = False

    End Sub

#End Region

    ''' <summary>
    ''' An unchecked menu clears and locks the password, so the 9-digit check in ConsisteDados never
    ''' sees a leftover value.
    ''' </summary>
    Private Sub chkMENU_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMENU.CheckedChanged
        If chkMENU.Checked Then
            txtSENHA.Enabled = True
        Else
            txtSENHA.Text = ""
            txtSENHA.Enabled = False
        End If

        alterou_dados = True
    End Sub

#End Region

#Region " Mensagens Padrão "

#Region " Campos "

    Private Sub cboMEN_ENT_L1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMEN_ENT_L1.SelectedIndexChanged
        ' The text box is usable only when the selection is Personalizada. For entry lines, the
        ' text is also cleared when the box is disabled.
        txtMEN_ENT_L1.Enabled = CByte(cboMEN_ENT_L1.SelectedValue) = HenryPrimmeAcesso.TipoMensagensPadrao.Personalizada
        If Not txtMEN_ENT_L1.Enabled Then txtMEN_ENT_L1.Text = String.Empty
        alterou_dados = True
    End Sub

    Private Sub cboMEN_ENT_L2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMEN_ENT_L2.SelectedIndexChanged
        txtMEN_ENT_L2.Enabled = CByte(cboMEN_ENT_L2.SelectedValue) = HenryPrimmeAcesso.TipoMensagensPadrao.Personalizada
        If Not txtMEN_ENT_L2.Enabled Then txtMEN_ENT_L2.Text = String.Empty
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Exit lines only toggle the text box. Any text already in it is kept when the box is
    ''' disabled.
    ''' </summary>
    Private Sub cboMEN_SAI_L1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMEN_SAI_L1.SelectedIndexChanged
        txtMEN_SAI_L1.Enabled = CByte(cboMEN_SAI_L1.SelectedValue) = HenryPrimmeAcesso.TipoMensagensPadrao.Personalizada
        alterou_dados = True
    End Sub

    Private Sub cboMEN_SAI_L2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMEN_SAI_L2.SelectedIndexChanged
        txtMEN_SAI_L2.Enabled = CByte(cboMEN_SAI_L2.SelectedValue) = HenryPrimmeAcesso.TipoMensagensPadrao.Personalizada
        alterou_dados = True
    End Sub

#End Region

#Region " Enviar  "

    ''' <summary>
    ''' The message exchange runs with the same thread and DoEvents pattern, but without
    ''' ConsisteDados and without touching alterou_dados.
    ''' </summary>
    Private Sub btnMSG_ENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMSG_ENVIAR.Click
        HabilitaCampos(False)

        Dim Thread As New System.Threading.Thread(AddressOf EnviarMSGPadrao)
        Thread.Start()

        While Thread.IsAlive
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        End While
        HabilitaCampos(True)
    End Sub

    ''' <summary>
    ''' Builds the configuration string from the controls through Invoke, as Enviar does, then sends
    ''' only the standard messages.
    ''' </summary>
    Private Sub EnviarMSGPadrao()

        Dim Config As HenryPrimmeAcesso.sDadosConfigs
        Dim ct As New stuRESPOSTA_OFFLINE

        Config = DirectCast(Me.Invoke(New GenericCallBackComRetorno(Of HenryPrimmeAcesso.sDadosConfigs)(
                Function() RetornaEstruturaConfig())), HenryPrimmeAcesso.sDadosConfigs)

        dadosEquipamento.Config = primme.RetornaStringConfig(Config)
        ct = primme.EnviaMensagensPadrao(dadosEquipamento)

        If ct.ErroComunicacao Then
            If btnCANCELAR_OP.Enabled Then MsgBox(ct.MensagemErro, MsgBoxStyle.Critical)
        Else
            MsgBox(DLLSessao.TraduzPalavra("Comunicação concluída com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

#End Region

#Region " Receber "

    Private Sub btnMSG_RECEBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMSG_RECEBER.Click
        HabilitaCampos(False)

        Dim Thread As New System.Threading.Thread(AddressOf ReceberMSGPadrao)
        Thread.Start()

        While Thread.IsAlive
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        End While
        HabilitaCampos(True)
    End Sub

    ''' <summary>
    ''' On success, parses dadosEquipamento.Config and loads it into the controls on the UI thread,
    ''' as Receber does.
    ''' </summary>
    Private Sub ReceberMSGPadrao()
        Dim ct As New stuRESPOSTA_OFFLINE

        ct = primme.RecebeMensagensPadrao(dadosEquipamento)

        If ct.ErroComunicacao Then
            If btnCANCELAR_OP.Enabled Then Me.Invoke(New GenericCallBack(Sub() MsgBox(ct.MensagemErro, MsgBoxStyle.Critical)))
        Else
            Me.Invoke(New GenericCallBack(
                Sub()
                    CarregaDadosConfig(primme.RetornaConfig(dadosEquipamento.Config))
                    MsgBox(DLLSessao.TraduzPalavra("Comunicação concluída com êxito", False, False), MsgBoxStyle.Information)
                End Sub))
        End If
    End Sub

#End Region

#End Region

#Region " Status "

    Private Sub btnRECEBER_STATUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRECEBER_STATUS.Click
        HabilitaCampos(False)

        Dim Thread As New System.Threading.Thread(AddressOf ReceberStatus)
        Thread.Start()

        While Thread.IsAlive
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        End While
        HabilitaCampos(True)
    End Sub

    ''' <summary>
    ''' Runs up to five status queries and adds one row to dtStatus for each query that succeeds.
    ''' Each query after the first runs only while the abort button is still enabled.
    ''' </summary>
    Private Sub ReceberStatus()
        Dim ct As New stuRESPOSTA_OFFLINE
        Dim Valor As String = ""
        Dim Config As HenryPrimmeAcesso.sDadosConfigs = primme.RetornaConfig(dadosEquipamento.Config)
        ' ARGOS is handled as the SP3 here, so the user-count and uncollected-record queries are
        ' skipped for it.
        Dim Modelo_SP3 As Boolean = Config.Modelo = HenryPrimmeAcesso.TiposModelo.ARGOS

        ' Rows are cleared and added through Invoke because dtStatus may be bound to the grid on
        ' the UI thread.
        Me.Invoke(New GenericCallBack(Sub() dtStatus.Rows.Clear()))

        ct = primme.RecebeStatus(dadosEquipamento, HenryPrimmeAcesso.TiposStatus.QtdeDigitais, Valor)
        ' Invoke is synchronous, so the closure reads Valor before the next query overwrites it.
        If Not ct.ErroComunicacao Then Me.Invoke(New GenericCallBack(Sub() dtStatus.Rows.Add(DLLSessao.TraduzPalavra("Quantidade de Digitais", False, False), Valor)))

        ' Se o leitor foi configurado para SP3, não consulta quantidade de 
        ' usuários pois a SP3 não tem suporte a este comando
        If btnCANCELAR_OP.Enabled And Not Modelo_SP3 Then
            ct = primme.RecebeStatus(dadosEquipamento, HenryPrimmeAcesso.TiposStatus.QtdeUsuarios, Valor)
            If Not ct.ErroComunicacao Then Me.Invoke(New GenericCallBack(Sub() dtStatus.Rows.Add(DLLSessao.TraduzPalavra("Quantidade de Usuários", False, False), Valor)))
        End If

        If btnCANCELAR_OP.Enabled Then
            ct = primme.RecebeStatus(dadosEquipamento, HenryPrimmeAcesso.TiposStatus.QtdeRegistrosTotais, Valor)
            If Not ct.ErroComunicacao Then Me.Invoke(New GenericCallBack(Sub() dtStatus.Rows.Add(DLLSessao.TraduzPalavra("Quantidade de Registros", False, False), Valor)))
        End If

        ' Se o leitor foi configurado para SP3, não consulta a quantidade
        ' de registros não coletados pois a SP3 não tem suporte a este comando
        If btnCANCELAR_OP.Enabled And Not Modelo_SP3 Then
            ct = primme.RecebeStatus(dadosEquipamento, HenryPrimmeAcesso.TiposStatus.QtdeRegistrosNaoColetados, Valor)
            If Not ct.ErroComunicacao Then Me.Invoke(New GenericCallBack(Sub() dtStatus.Rows.Add(DLLSessao.TraduzPalavra("Registros não coletados", False, False), Valor)))
        End If

        If btnCANCELAR_OP.Enabled Then
            ct = primme.RecebeStatus(dadosEquipamento, HenryPrimmeAcesso.TiposStatus.QtdeCartoesCadastrados, Valor)
            If Not ct.ErroComunicacao Then Me.Invoke(New GenericCallBack(Sub() dtStatus.Rows.Add(DLLSessao.TraduzPalavra("Quantidade de cartões", False, False), Valor)))
        End If

        ' ct holds only the result of the last query that ran. If an earlier query failed but the
        ' last one succeeded, the success path is taken and the grid shows only the rows that were
        ' added.
        If ct.ErroComunicacao Then
            If btnCANCELAR_OP.Enabled = True Then Me.Invoke(New GenericCallBack(Sub() MsgBox(ct.MensagemErro, MsgBoxStyle.Critical)))
        Else
            Me.Invoke(New GenericCallBack(
                Sub()
                    AtualizaGradeStatus()
                    MsgBox(DLLSessao.TraduzPalavra("Comunicação concluída com êxito", False, False), MsgBoxStyle.Information)
                End Sub))
        End If
    End Sub

    ''' <summary>
    ''' Setting DataSource to Nothing first forces the grid to rebind and regenerate its columns
    ''' from dtStatus. The two columns are then given translated headers and a width of 200 each.
    ''' </summary>
    Private Sub AtualizaGradeStatus()
        With dgvGRADE
            .DataSource = Nothing
            .DataSource = dtStatus
            .Columns(0).HeaderText = DLLSessao.TraduzPalavra("Informação", False, False)
            .Columns(1).HeaderText = DLLSessao.TraduzPalavra("Valor", False, False)
            .Columns(0).Width = 200
            .Columns(1).Width = 200
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Handling the event replaces the grid's default data-error dialog.
    ''' </summary>
    Private Sub dgvGRADE_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvGRADE.DataError
        e.Cancel = False
    End Sub

#End Region

    Private Sub cboTAMPER_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTAMPER.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub chkDESATIVAR_ICMP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDESATIVAR_ICMP.CheckedChanged
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Setting Handled drops the key, so only digits and the characters CharsPermitidos accepts
    ''' reach the box.
    ''' </summary>
    Private Sub txtULTIMOINDICE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtULTIMOINDICE.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not CharsPermitidos(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtULTIMOINDICE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtULTIMOINDICE.TextChanged
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Rewrites the display text in row 1, column 1 of the combo's DataTable: "Ambos" for ARGOS and
    ''' "Pergunta E/S" for other models.
    ''' </summary>
    Private Sub TrocaPerguntaES_Ambos(ByVal combo As ControlsNet.secCOMBOBOX, ByVal EhArgos As Boolean)
        ' Any failure is ignored and the combo is left as it was, for example when the data source
        ' is not a DataTable or has fewer than two rows.
        Try
            Dim dt As DataTable = combo.DataSource
            dt.Rows(1)(1) = If(EhArgos, DLLSessao.TraduzPalavra("Ambos", False, False), DLLSessao.TraduzPalavra("Pergunta E/S", False, False))
        Catch ex As Exception
        End Try
    End Sub

End Class
