' Drives the device configuration form's editing and its exchange with the device. Control event
' handlers set alterou_dados on every edit and keep dependent fields consistent. The receive and
' send buttons first serialize the form into stEQUIP.Config. They then run ProcessoReceber or
' ProcessoEnviar on a worker thread while the UI thread keeps pumping messages. Both workers read
' the device's record count before receiving or sending, and report progress through
' MensagemProcessando, which marshals onto the UI thread. Concluir chooses between sending, saving
' locally or staying open, based on alterou_dados.
Imports System.Threading
Imports Galnelia.Comum

Partial Public Class frmH6XCONFIG
    Inherits System.Windows.Forms.Form

    Private Delegate Sub dlgAvisoExistemRegistros(ByVal Existe As Boolean)
    ''' <summary>
    ''' MensagemProcessando uses this delegate to call itself again through Invoke when it is
    ''' reached from the worker thread.
    ''' </summary>
    Private Delegate Sub dlgMensagemProcessando(ByVal Mostrar As Boolean, ByVal Mensagem As String)

    ''' <summary>
    ''' Shows or hides the processing panel with its notice; calls from the communication thread
    ''' are re-invoked on the UI thread.
    ''' </summary>
    Private Sub MensagemProcessando(ByVal Mostrar As Boolean, ByVal Mensagem As String)
        ' Invoke is synchronous, so the worker waits until the panel is updated. The re-entered
        ' call then finds InvokeRequired False and takes the Else branch.
        If Me.InvokeRequired Then
            Me.Invoke(New dlgMensagemProcessando(AddressOf MensagemProcessando), New Object() {Mostrar, Mensagem})
        Else
            lblPROC_AVISO.Text = Mensagem
            pnlPROCESSANDO.Visible = Mostrar
            If Mostrar Then pnlPROCESSANDO.BringToFront()
            ' Refresh repaints at once, so the notice appears even though the UI thread is
            ' spending its time in the click handler's polling loop.
            pnlPROCESSANDO.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Selects the item of a bound combo whose value (the "id" column) is Valor.
    ''' </summary>
    Private Sub ProcuraItem(ByVal Combo As Galnelia.ControlsNet.secCOMBOBOX, ByVal Valor As Object)
        ' Each item must be a DataRowView with an "id" column. Both sides go through CInt, so a
        ' Valor of 7L or "7" matches id 7. If no item matches, the current selection is left
        ' unchanged.
        For i As Integer = 0 To Combo.Items.Count - 1
            If CInt(CType(Combo.Items(i), DataRowView)("id")) = CInt(Valor) Then
                Combo.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub

    Private Sub optDIGITOS_AUTOMATICOS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDIGITOS_AUTOMATICOS.CheckedChanged
        alterou_dados = True
        ' Before the combo is filled, for example while the form is loading, setting SelectedIndex
        ' would throw. Only the flag is set in that case.
        If cboDIGITOS.Items.Count = 0 Then Exit Sub

        If optDIGITOS_AUTOMATICOS.Checked Then
            ' The fixed index depends on the order of the combo's items, so the list needs at
            ' least 18 entries. Reordering the list changes which entry this option selects.
            cboDIGITOS.SelectedIndex = 17
            pnlDIGITOS.Visible = False
        End If
    End Sub

    Private Sub optPADRAO_HENRY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPADRAO_HENRY.CheckedChanged
        alterou_dados = True
        If cboDIGITOS.Items.Count = 0 Then Exit Sub

        If optPADRAO_HENRY.Checked Then
            ' Same fixed-position rule as the automatic option, here index 11. The digit panel
            ' stays hidden for both preset options.
            cboDIGITOS.SelectedIndex = 11
            pnlDIGITOS.Visible = False
        End If
    End Sub

    Private Sub optDIGITOS_MANUAL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDIGITOS_MANUAL.CheckedChanged
        alterou_dados = True
        If cboDIGITOS.Items.Count = 0 Then Exit Sub

        If optDIGITOS_MANUAL.Checked Then
            ' Only the manual option shows pnlDIGITOS, so the user can pick a digit count from it.
            cboDIGITOS.SelectedIndex = 5
            pnlDIGITOS.Visible = True
        End If
    End Sub

    Private Sub chkSENHA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSENHA.CheckedChanged
        alterou_dados = True
        If chkSENHA.Checked Then
            txtSENHA.Visible = True
        Else
            txtSENHA.Visible = False
            ' Clearing the text raises txtSENHA_TextChanged, which sets the flag again. The
            ' password is therefore never kept once the box is unchecked.
            txtSENHA.Clear()
        End If
    End Sub

    Private Sub cboMENSPADRAO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMENSPADRAO.SelectedIndexChanged
        alterou_dados = True

        txtPADRAOLINHA1.Enabled = False
        txtPADRAOLINHA1.Clear()
        txtPADRAOLINHA2.Enabled = True
        txtPADRAOLINHA2.Clear()

        Dim padrao As Henry6x.TipoMensagemPadrao = CType(cboMENSPADRAO.SelectedValue, Henry6x.TipoMensagemPadrao)

        If padrao = Henry6x.TipoMensagemPadrao.Desativada Then
            txtPADRAOLINHA2.Enabled = False
        ElseIf padrao = Henry6x.TipoMensagemPadrao.DataHora Then
            ' A read-only preview in the pattern hour:minute, two spaces, abbreviated weekday,
            ' then day/month. The weekday abbreviation follows the current culture.
            txtPADRAOLINHA1.Text = Now.ToString("HH:mm  ddd dd/MM")
        ElseIf padrao = Henry6x.TipoMensagemPadrao.Matricula Then
            ' A 16-character preview, "0000000000000001", showing the width used for the
            ' registration number.
            txtPADRAOLINHA1.Text = "1".PadLeft(16, "0"c)
        ElseIf padrao = Henry6x.TipoMensagemPadrao.Personalizada Then
            txtPADRAOLINHA1.Enabled = True
        End If
    End Sub

    Private Sub cboMENSENTRADA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMENSENTRADA.SelectedIndexChanged
        alterou_dados = True

        ' Same reset-then-apply rules as cboMENSPADRAO_SelectedIndexChanged, applied to the entry
        ' message lines.
        txtENTRADALINHA1.Enabled = False
        txtENTRADALINHA1.Clear()
        txtENTRADALINHA2.Enabled = True
        txtENTRADALINHA2.Clear()

        Dim padrao As Henry6x.TipoMensagemPadrao = CType(cboMENSENTRADA.SelectedValue, Henry6x.TipoMensagemPadrao)

        If padrao = Henry6x.TipoMensagemPadrao.Desativada Then
            txtENTRADALINHA2.Enabled = False
        ElseIf padrao = Henry6x.TipoMensagemPadrao.DataHora Then
            txtENTRADALINHA1.Text = Now.ToString("HH:mm  ddd dd/MM")
        ElseIf padrao = Henry6x.TipoMensagemPadrao.Matricula Then
            txtENTRADALINHA1.Text = "1".PadLeft(16, "0"c)
        ElseIf padrao = Henry6x.TipoMensagemPadrao.Personalizada Then
            txtENTRADALINHA1.Enabled = True
        End If
    End Sub

    Private Sub cboMENSSAIDA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMENSSAIDA.SelectedIndexChanged
        alterou_dados = True

        ' Same reset-then-apply rules as cboMENSPADRAO_SelectedIndexChanged, applied to the exit
        ' message lines.
        txtSAIDALINHA1.Enabled = False
        txtSAIDALINHA1.Clear()
        txtSAIDALINHA2.Enabled = True
        txtSAIDALINHA2.Clear()

        Dim padrao As Henry6x.TipoMensagemPadrao = CType(cboMENSSAIDA.SelectedValue, Henry6x.TipoMensagemPadrao)

        If padrao = Henry6x.TipoMensagemPadrao.Desativada Then
            txtSAIDALINHA2.Enabled = False
        ElseIf padrao = Henry6x.TipoMensagemPadrao.DataHora Then
            txtSAIDALINHA1.Text = Now.ToString("HH:mm  ddd dd/MM")
        ElseIf padrao = Henry6x.TipoMensagemPadrao.Matricula Then
            txtSAIDALINHA1.Text = "1".PadLeft(16, "0"c)
        ElseIf padrao = Henry6x.TipoMensagemPadrao.Personalizada Then
            txtSAIDALINHA1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Disables every action that starts a communication, opens another configuration or closes the
    ''' form. While DoEvents runs, the user cannot start a second thread or close mid-transfer.
    ''' </summary>
    Private Sub HabilitaBotoes(ByVal Habilitar As Boolean)
        btnRECEBER.Enabled = Habilitar
        btnENVIAR.Enabled = Habilitar
        cmdABRIR.Enabled = Habilitar
        btnCONCLUIR.Enabled = Habilitar
    End Sub

    Private Sub btnRECEBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRECEBER.Click
        HabilitaBotoes(False)

        ' The settings are serialized on the UI thread before the worker starts. The worker
        ' therefore reads only stEQUIP.Config and never the controls.
        stEQUIP.Config = objHENRY6x.ConfiguracoesParaString(RetornaConfigs())

        thrCOMU = New Thread(AddressOf ProcessoReceber)
        thrCOMU.Start()
        ' Polls every 50 ms and pumps messages between checks. A blocking Join here would keep the
        ' UI thread from serving the worker's Invoke calls to MensagemProcessando.
        While thrCOMU.IsAlive
            Thread.Sleep(50)
            Application.DoEvents()
        End While
        thrCOMU = Nothing

        HabilitaBotoes(True)
    End Sub

    ''' <summary>
    ''' Runs on thrCOMU. If the record-count request fails, the error is shown, the panel is hidden
    ''' and nothing is received. On success the received configuration is loaded into the form, and
    ''' the existing-records notice is set from whether the count is nonzero.
    ''' </summary>
    Private Sub ProcessoReceber()
        MensagemProcessando(True, DLLSessao.TraduzPalavra("Verificando registros offline", False, False))

        Dim qtd_registros As UInt16
        Dim resp As stuRESPOSTA_OFFLINE

        resp = objHENRY6x.RecebeQuantidadeRegistros(stEQUIP, qtd_registros)
        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
            MensagemProcessando(False, "")
            Exit Sub
        End If

        MensagemProcessando(True, DLLSessao.TraduzPalavra("Recebendo configurações", False, False))

        resp = objHENRY6x.RecebeConfiguracoes(stEQUIP)
        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            CarregaConfigs()
            AvisoExistemRegistros(qtd_registros <> 0)

            MsgBox(DLLSessao.TraduzPalavra("Configurações recebidas com êxito", False, False), MsgBoxStyle.Information)
        End If

        ' Reached after both the error and the success branch, so the panel is always hidden when
        ' the receive ends.
        MensagemProcessando(False, "")
    End Sub

    Private Sub btnENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENVIAR.Click
        HabilitaBotoes(False)

        stEQUIP.Config = objHENRY6x.ConfiguracoesParaString(RetornaConfigs())

        thrCOMU = New Thread(AddressOf ProcessoEnviar)
        thrCOMU.Start()
        While thrCOMU.IsAlive
            Thread.Sleep(50)
            Application.DoEvents()
        End While
        thrCOMU = Nothing

        HabilitaBotoes(True)
    End Sub

    ''' <summary>
    ''' Runs on thrCOMU. The record count is read first because digit settings must not change while
    ''' the device still holds records.
    ''' </summary>
    Private Sub ProcessoEnviar()
        MensagemProcessando(True, DLLSessao.TraduzPalavra("Verificando registros offline", False, False))

        Dim qtd_registros As UInt16
        Dim resp As stuRESPOSTA_OFFLINE

        resp = objHENRY6x.RecebeQuantidadeRegistros(stEQUIP, qtd_registros)
        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
            MensagemProcessando(False, "")
            Exit Sub
        End If

        ' When records exist and the form's barcode pattern or digit count differs from
        ' ult_padrao_barras and ult_qtd_digitos, those two fields are put back before sending.
        ' Example: ult_qtd_digitos is 8, the user chose 12, and the device holds 3 records. The
        ' config is sent with 8 and the form is reloaded to show 8. The rest of the settings are
        ' still sent.
        If qtd_registros > 0 Then
            'Carrega as configurações da Classe para não enviar as configurações de digitos se existir registros no equipamento
            Dim stH6X As Henry6x.stuConfig = objHENRY6x.StringParaConfiguracoes(stEQUIP.Config)

            If ult_padrao_barras <> stH6X.PadraoCodigoBarras OrElse ult_qtd_digitos <> stH6X.QuantidadeDigitos Then
                stH6X.PadraoCodigoBarras = ult_padrao_barras
                stH6X.QuantidadeDigitos = ult_qtd_digitos

                stEQUIP.Config = objHENRY6x.ConfiguracoesParaString(stH6X)

                CarregaConfigs()

                AvisoExistemRegistros(True)

                MsgBox(DLLSessao.TraduzPalavra("As configurações de dígitos não serão enviadas pois existem registros na memória do equipamento", False, False), MsgBoxStyle.Exclamation)
            End If
        End If

        MensagemProcessando(True, DLLSessao.TraduzPalavra("Enviando configurações", False, False))

        resp = objHENRY6x.EnviaConfiguracoes(stEQUIP)

        If resp.ErroComunicacao Then
            MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' Saved locally only after a successful send. SalvaConfigs clears alterou_dados, and
            ' btnCONCLUIR_Click relies on that flag to tell whether the send went through.
            SalvaConfigs()

            MsgBox(DLLSessao.TraduzPalavra("Configurações enviadas com êxito", False, False), MsgBoxStyle.Information)
        End If

        MensagemProcessando(False, "")
    End Sub

    ''' <summary>
    ''' Stores stEQUIP.Config under stEQUIP.ID through Comum.Equipamentos. alterou_dados is cleared
    ''' whether or not the save succeeds.
    ''' </summary>
    Private Sub SalvaConfigs()
        'Salva as configurações na Tabela EQUIPAMENTOS
        Dim obj As New Comum.Equipamentos(DLLSessao)

        If obj.SalvaConfig(stEQUIP.ID, stEQUIP.Config) = False Then
            MsgBox(DLLSessao.TraduzPalavra("Não foi possível salvar as configurações do equipamento no sistema", False, False) & ". " & DLLSessao.TraduzPalavra("Verifique as configurações escolhidas antes de salvar", False, False) & ".", MsgBoxStyle.Information)
        End If

        alterou_dados = False
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        HabilitaBotoes(False)

        ' Serialized here as well, so the local save below stores what the form currently shows.
        stEQUIP.Config = objHENRY6x.ConfiguracoesParaString(RetornaConfigs())

        If alterou_dados Then
            ' The flag is reused to hold the answer. Answering No turns it False, which leads to a
            ' local save and close with no send.
            alterou_dados = (MsgBox(DLLSessao.TraduzPalavra("Algumas configurações foram alteradas, deseja envia-las para o equipamento agora?", False, False), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
        End If

        If alterou_dados Then
            ' The send handler runs its own disable, wait and re-enable cycle and returns only
            ' after the worker finishes. At that point alterou_dados tells whether SalvaConfigs
            ' ran.
            btnENVIAR_Click(sender, e)
            ' The flag stays set when the send did not complete. The form stays open so the edits
            ' are kept.
            If alterou_dados Then
                HabilitaBotoes(True)
                Exit Sub
            End If
        Else
            ' Either nothing was edited or the user declined to send. The current settings are
            ' stored locally only.
            SalvaConfigs()
        End If

        ' The form closes right after a completed send or the save. The buttons are enabled again only
        ' after Close returns.
        Me.Close()

        HabilitaBotoes(True)
    End Sub

    ''' <summary>
    ''' This handler and the similar ones below only mark an unsaved edit. btnCONCLUIR_Click uses
    ''' that flag to decide whether to offer a send.
    ''' </summary>
    Private Sub chkCONTROLAR_OFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCONTROLAR_OFF.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub cboLEITOR1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLEITOR1.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub cboLEITOR2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLEITOR2.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub cboTECLADO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTECLADO.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub nudTEMPOR1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTEMPOR1.ValueChanged
        alterou_dados = True
    End Sub

    Private Sub nudTEMPOR2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTEMPOR2.ValueChanged
        alterou_dados = True
    End Sub

    Private Sub cboLIBERACAO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLIBERACAO.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub cboGRAVACAO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGRAVACAO.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub nudREVISTA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudREVISTA.ValueChanged
        alterou_dados = True
    End Sub

    Private Sub lstDIGITOS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDIGITOS.SelectedIndexChanged
        alterou_dados = True
    End Sub

    Private Sub txtSENHA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSENHA.TextChanged
        alterou_dados = True
    End Sub

    Private Sub chkMASTER_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMASTER.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub chkSINALIZAR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSINALIZAR.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub chkINVERTIDA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkINVERTIDA.CheckedChanged
        alterou_dados = True
    End Sub

    Private Sub txtPADRAOLINHA1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPADRAOLINHA1.TextChanged
        alterou_dados = True
    End Sub

    Private Sub txtPADRAOLINHA2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPADRAOLINHA2.TextChanged
        alterou_dados = True
    End Sub

    Private Sub nudMENSENTRADA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMENSENTRADA.ValueChanged
        alterou_dados = True
    End Sub

    Private Sub txtENTRADALINHA1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtENTRADALINHA1.TextChanged
        alterou_dados = True
    End Sub

    Private Sub txtENTRADALINHA2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtENTRADALINHA2.TextChanged
        alterou_dados = True
    End Sub

    Private Sub nudMENSSAIDA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMENSSAIDA.ValueChanged
        alterou_dados = True
    End Sub

    Private Sub txtSAIDALINHA1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSAIDALINHA1.TextChanged
        alterou_dados = True
    End Sub

    Private Sub txtSAIDALINHA2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSAIDALINHA2.TextChanged
        alterou_dados = True
    End Sub

    Private Sub btnCOPIAR_CANC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOPIAR_CANC.Click
        pnlCOPIAR_ABRIR.Visible = False
    End Sub

    Private Sub cmdABRIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdABRIR.Click
        ' The selection is cleared, so OK requires an explicit choice each time the panel opens.
        cboEQUIPAMENTO.SelectedIndex = -1
        pnlCOPIAR_ABRIR.BringToFront()
        pnlCOPIAR_ABRIR.Visible = True
    End Sub

    Private Sub btnCOPIAR_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOPIAR_OK.Click
        ' With no equipment chosen, a warning is shown and the panel stays open.
        If cboEQUIPAMENTO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione", False, False) & " " & DLLSessao.TraduzPalavra("um", False, False).ToLower & " '" & DLLSessao.TraduzPalavra("Equipamento", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim obj As New Consultas(DLLSessao)

        ' CLng turns the selected value into a number before it is concatenated into the query.
        Dim dt As DataTable = obj.RetornaTabela("select config from equipamentos where id = " & CLng(cboEQUIPAMENTO.SelectedValue).ToString(), 0, False)

        Try
            If dt.Rows.Count > 0 Then
                ' A DBNull config becomes an empty string. Only stEQUIP.Config is replaced;
                ' stEQUIP.ID still names the current equipment, so a later send or save targets it
                ' and not the one copied from.
                stEQUIP.Config = If(dt.Rows(0)("config") Is DBNull.Value, "", dt.Rows(0)("config").ToString())

                CarregaConfigs()
            End If
        Finally
            ' The table is disposed even if CarregaConfigs throws.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
        End Try

        pnlCOPIAR_ABRIR.Visible = False

        ' Set even when no row was found, so Concluir still asks whether to send the
        ' configuration.
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Like the other change handlers, editing the TCP port only marks the form as changed.
    ''' </summary>
    Private Sub txtPORTA_TCP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPORTA_TCP.TextChanged
        alterou_dados = True
    End Sub

End Class
