' Runs device operations on the equipment object objH7X: sending the memory formatting, sending
' and receiving the standard message, and disconnecting the cartridge. The message and cartridge
' operations run on threads started by their button handlers. Those threads change controls only
' through Me.Invoke and the delegates below. Each operation passes Config to objH7X and shows the
' result in a message box. Communication errors are reported only while cmdCANCELAR is enabled.
' Clicking it aborts the operation and disables it, so a cancelled operation ends without an error
' box.
Imports System.Threading
Imports Galnelia.Comum
Imports Galnelia.Comum.Capabilities
Imports Galnelia.Comum.Compatibilidade
Imports Galnelia.Comum.EquipamentosDLL
Imports Galnelia.Utils

Partial Public Class frmH7XCONFIG
    Inherits System.Windows.Forms.Form

    'Propiedades
#Region "Dialogs Invoke"
    ''' <summary>
    ''' Signatures match the UI helpers called through Me.Invoke, so code on a worker thread can run
    ''' them on the form's thread.
    ''' </summary>
    Private Delegate Sub dlgCHAMA_SUB_SIMPLES()
    Private Delegate Sub dlgCONTROLE_Ativar(Controle As Control, acao As Boolean)
    Private Delegate Sub dlgPROCESSANDO_Ativar(visivel As Boolean, mensagem As String)
    Private Delegate Sub dlgREGISTROSOFF_Visible(acao As Boolean)
    Private Delegate Sub dlgEXIBE_FORMAT(texto As String)
#End Region

    'Funções de comunicação
    Private Sub FazFormatacao()
        ' Holds the capacity for each memory table, read from the numeric controls below and sent
        ' to the device as one formatting request.
        Dim Memorias As Henry7x.MemoriaHenry7x
        Dim Formatado As stuRESPOSTA_OFFLINE

        'Ajeita o Mouse para o Desenho do Relógio Oficina
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        MensagemProcesso(True, DLLSessao.TraduzPalavra("Enviando formatação"))

        ' Going through Invoke lets this work whether or not the caller is on the UI thread. The
        ' button is re-enabled at the end on both success and error.
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), {btnFORMATACAO, False})

        Memorias = New Henry7x.MemoriaHenry7x

        ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with ties going to even, so
        ' 2.5 becomes 2 and 3.5 becomes 4.
        Memorias.Funcoes = Convert.ToInt32(nudFUNCOES.Value)
        Memorias.Feriados = Convert.ToInt32(nudFERIADOS.Value)
        Memorias.Acionamentos = Convert.ToInt32(nudACIONAMENTOS.Value)
        Memorias.ListaAcesso = Convert.ToInt32(nudCOLABORADORES.Value)
        Memorias.Periodos = Convert.ToInt32(nudPERIODOS.Value)
        Memorias.Horarios = Convert.ToInt32(nudHORARIOS.Value)
        Memorias.EvPerHorario = Convert.ToInt32(nudPERHOR.Value)
        Memorias.EvEscalas = Convert.ToInt32(nudESCALAS.Value)
        Memorias.EvHorEscalas = Convert.ToInt32(nudDURACAO.Value)
        Memorias.MsgEspecifica = Convert.ToInt32(nudMENSAGENS.Value)
        Memorias.EvMatPorMSG = Convert.ToInt32(nudUSUMENS.Value)

        ' The result reports failure through ErroComunicacao and gives the text to show in
        ' MensagemErro.
        Formatado = objH7X.EnviaFormatacao(Config, Memorias)

        If Formatado.ErroComunicacao Then
            ' While cancel is still enabled, the failure was not caused by a user abort, so it is
            ' shown. After cmdCANCELAR_Click the failure is dropped silently.
            If cmdCANCELAR.Enabled Then MsgBox(Formatado.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' The device needs time to rebuild its memory after formatting, so the user is told to
            ' wait before communicating again.
            MsgBox(
                DLLSessao.TraduzPalavra("A formatação foi executada com sucesso") & "." & Chr(13) & Chr(10) & _
                DLLSessao.TraduzPalavra("O Equipamento está reconfigurando a memória") & "." & Chr(13) & Chr(10) & _
                DLLSessao.TraduzPalavra("Por favor aguarde alguns instantes e retome a comunicação") & ".",
                MsgBoxStyle.Information)
        End If

        'Remove Desenho Relógio Oficina
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        MensagemProcesso(False, "")

        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), {btnFORMATACAO, True})

    End Sub

    Private Sub btnMSG_ENVIAR_Click(sender As System.Object, e As System.EventArgs) Handles btnMSG_ENVIAR.Click
        Dim th As Thread

        ' The click returns at once. The worker thread disables the button itself through Invoke.
        th = New Thread(AddressOf EnviaMSGPadrao)
        th.Start()

    End Sub
    Private Sub EnviaMSGPadrao()
        Dim comunicou As stuRESPOSTA_OFFLINE
        Dim equipamento As Equipamentos

        'Ajeita o Mouse para o Desenho do Relógio Oficina
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Enviando mensagem padrão"))

        'Faz Botões
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), {btnMSG_ENVIAR, False})
        ' PreparaEstrutura runs on the UI thread before EnviaMsgPadrao reads Config, so its setup
        ' is in place when the send starts.
        Me.Invoke(New dlgCHAMA_SUB_SIMPLES(AddressOf PreparaEstrutura))

        comunicou = objH7X.EnviaMsgPadrao(Config)

        If comunicou.ErroComunicacao Then
            If cmdCANCELAR.Enabled Then MsgBox(comunicou.MensagemErro, MsgBoxStyle.Critical)
        Else
            'Salva Objeto
            equipamento = New Equipamentos(DLLSessao)
            ' Config is saved only after a successful send, so the stored configuration is not
            ' changed when communication fails.
            equipamento.SalvaConfig(Config.ID, Config.Config)
            MsgBox(DLLSessao.TraduzPalavra("Comunicação concluída com êxito"), MsgBoxStyle.Information)
        End If

        'Ajeita o Mouse para o Desenho do Relógio Oficina
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MensagemProcesso(False, "")

        'Faz Botões
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), {btnMSG_ENVIAR, True})

    End Sub

    Private Sub btnMSG_RECEBER_Click(sender As System.Object, e As System.EventArgs) Handles btnMSG_RECEBER.Click
        Dim th As Thread

        th = New Thread(AddressOf RecebeMSGPadrao)
        th.Start()
    End Sub
    Private Sub RecebeMSGPadrao()
        Dim comunicou As stuRESPOSTA_OFFLINE

        'Ajeita o Mouse para o Desenho do Relógio Oficina
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Recebendo mensagem padrão"))

        'Faz Botões
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), {btnMSG_RECEBER, False})

        comunicou = objH7X.RecebeMsgPadrao(Config)

        If comunicou.ErroComunicacao Then
            If cmdCANCELAR.Enabled Then MsgBox(comunicou.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' CarregaDados must run on the UI thread because it fills controls from the message
            ' just received.
            Me.Invoke(New dlgCHAMA_SUB_SIMPLES(AddressOf CarregaDados))
            MsgBox(DLLSessao.TraduzPalavra("Comunicação concluída com êxito"), MsgBoxStyle.Information)
        End If

        'Ajeita o Mouse para o Desenho do Relógio Oficina
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MensagemProcesso(False, "")

        'Faz Botões
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), {btnMSG_RECEBER, True})

    End Sub

    Private Sub btnDESC_USB_Click(sender As System.Object, e As System.EventArgs) Handles btnDESC_USB.Click
        Dim th As Thread

        ' The handler runs on the UI thread, so the button can be disabled directly here. It is
        ' re-enabled only when disconnecting fails. After a successful disconnect it stays
        ' disabled.
        btnDESC_USB.Enabled = False
        th = New Thread(AddressOf RemoveUSB)
        th.Start()

    End Sub
    Private Sub RemoveUSB()

        'Ajeita o Mouse para o Desenho do Relógio Oficina
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If Not objH7X.DesconectarCartucho(Config) Then
            MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao tentar desconectar o cartucho do computador"), MsgBoxStyle.Critical)
            Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), {btnDESC_USB, True})
        End If

        'Remove Desenho Relógio Oficina
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Only when Config.Tipo is 1 is the checkbox put back to antes_ambos_lados; for other types it
    ''' keeps its current state.
    ''' </summary>
    Private Sub Verifica_AmbosLados()

        If Config.Tipo = 1 Then chkAMBOSLADOS.Checked = antes_ambos_lados

    End Sub

    Private Sub objH7X_SincroniaGPRS(sincronizado As Boolean) Handles objH7X.SincroniaGPRS
        ' Invoke runs the label and icon update on the form's thread, whichever thread raises the
        ' event. The panel stays hidden until the first event arrives.
        Me.Invoke(Sub()
                      If sincronizado Then
                          lblSINCRO_GPRS.Text = sMsg_Sincronizado
                          imgSINCRO_GPRS.Image = My.Resources.servico_iniciado
                      Else
                          lblSINCRO_GPRS.Text = sMsg_NaoSincronizado
                          imgSINCRO_GPRS.Image = My.Resources.servico_parado
                      End If
                      pnlSINCRO_GPRS.Visible = True
                  End Sub)
    End Sub

    Private Sub cmdCANCELAR_Click(sender As System.Object, e As System.EventArgs) Handles cmdCANCELAR.Click

        ' The abort is requested first. Disabling the button then stops the running worker from
        ' showing the error that the abort causes.
        Me.objH7X.AbortarOperacao()
        Me.cmdCANCELAR.Enabled = False

    End Sub

End Class
