' Manages the general-data, message and IP-filter sections of the UTRM configuration form. Edits
' to the general-data controls only raise the shared alterou_dados flag, while the IP-change panel
' and the message sender talk to the device straight away, through a MaxtelUTRM built on
' modPRINCIPAL.DLLSessao and the shared stuEquip. Message texts live in the shared stuConfig.
' Choosing a type copies its text into two 16-character line boxes, sending writes the edited
' lines back before transmitting, and restoring defaults overwrites all fourteen texts and then
' refreshes the boxes. The IP links fill address boxes with the result of RetornaIPLocal.
Imports Galnelia.Comum
Imports Galnelia.ControlsNet
Imports System.Data

Partial Public Class frmCONFIG_MAXTEL_UTRM
    Inherits System.Windows.Forms.Form


#Region "DADOS GERAIS"
    ''' <summary>
    ''' Each general-data handler below only sets alterou_dados to True, whatever the new value is,
    ''' so even selecting the same value again or setting it from code marks the data as changed.
    ''' </summary>
    Private Sub nudTEMPO_PORTA_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTEMPO_PORTA.ValueChanged
        alterou_dados = True
    End Sub
    Private Sub cboCATRACA_FLUXO_ENTRADA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCATRACA_FLUXO_ENTRADA.SelectedIndexChanged
        alterou_dados = True
    End Sub
    Private Sub cboCATRACA_FLUXO_SAIDA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCATRACA_FLUXO_SAIDA.SelectedIndexChanged
        alterou_dados = True
    End Sub
    Private Sub cboCATRACA_POSICAO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCATRACA_POSICAO.SelectedIndexChanged
        alterou_dados = True
    End Sub
    Private Sub nudANTI_PASSBACK_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudANTI_PASSBACK.ValueChanged
        alterou_dados = True
    End Sub
    Private Sub nudTEMPO_PASSAGEM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTEMPO_PASSAGEM.ValueChanged
        alterou_dados = True
    End Sub
    Private Sub nudTEMPO_MENSAGEM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTEMPO_MENSAGEM.ValueChanged
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Cancelling only hides the panel, so the text typed in txtNOVO_IP stays there the next time
    ''' the panel is opened.
    ''' </summary>
    Private Sub btnALTERAR_IP_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR_IP_CANCELAR.Click
        pnlALTERAR_IP.Visible = False
    End Sub

    ''' <summary>
    ''' Sends a new IP to the device only after the user confirms and the text parses as an address.
    ''' If the user declines, nothing happens and the panel stays open.
    ''' </summary>
    Private Sub btnALTERAR_IP_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR_IP_OK.Click

        If MsgBox("Tem certeza que deseja alterar o IP do equipamento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' TryParse overwrites ip_valido with the parsed address, so its initial value never
            ' reaches AlterarIP.
            Dim ip_valido As New System.Net.IPAddress(0)
            If System.Net.IPAddress.TryParse(txtNOVO_IP.Text, ip_valido) Then

                Dim ch As New MaxtelUTRM(modPRINCIPAL.DLLSessao)

                ' The request is sent to the device described by stuEquip. The stored equipment
                ' record is not updated here, which is why the success message tells the user to
                ' edit it.
                Dim resultado As stuRESPOSTA_OFFLINE = ch.AlterarIP(stuEquip, ip_valido)
                If resultado.ErroComunicacao Then
                    MsgBox(resultado.MensagemErro, MsgBoxStyle.Exclamation)
                Else
                    MsgBox("IP alterado com êxito. Provavelmente, você precisará alterar o IP do equipamento em seu cadastro.", MsgBoxStyle.Information)
                    ' The panel closes only on success. After a communication error it stays open
                    ' so the user can retry.
                    pnlALTERAR_IP.Visible = False
                End If

            Else
                ' Text that does not parse, such as "192.168.1", leaves the panel open and puts
                ' the cursor back in the IP box.
                MsgBox("Preencha o novo IP corretamente", MsgBoxStyle.Exclamation)
                txtNOVO_IP.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' BringToFront keeps the panel above any controls that overlap it, and the focus call lets the
    ''' user type the address at once.
    ''' </summary>
    Private Sub lnkALTERAR_IP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkALTERAR_IP.LinkClicked
        pnlALTERAR_IP.Visible = True
        pnlALTERAR_IP.BringToFront()
        txtNOVO_IP.Focus()
    End Sub
#End Region

#Region "MENSAGENS"

    ''' <summary>
    ''' Loads the stored text for the selected message type and splits it into two 16-character
    ''' display lines. A type with no matching branch leaves msg empty, which shows two blank lines.
    ''' </summary>
    Private Sub cboTIPO_MENSAGEM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_MENSAGEM.SelectedIndexChanged
        Dim msg As String = ""
        Dim tipo As MaxtelUTRM.TipoMensagens = CType(cboTIPO_MENSAGEM.SelectedValue, MaxtelUTRM.TipoMensagens)

        If tipo = MaxtelUTRM.TipoMensagens.MSG01EntradaPermitida Then
            msg = stuConfig.MSG01EntradaPermitida
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG02SaidaPermitida Then
            msg = stuConfig.MSG02SaidaPermitida
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG03AcessoPermitido Then
            msg = stuConfig.MSG03AcessoPermitido
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG04AcessoBloqueado Then
            msg = stuConfig.MSG04AcessoBloqueado
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG05DepositeCartaoCofre Then
            msg = stuConfig.MSG05DepositeCartao
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG06CartaoNaoEncontrado Then
            msg = stuConfig.MSG06CartaoNaoEncontrado
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG07MemoriaVazia Then
            msg = stuConfig.MSG07MemoriaVazia
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG08BloqueioForaTurno Then
            msg = stuConfig.MSG08BloqueioForaTurno
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG09BloqueioFeriado Then
            msg = stuConfig.MSG09BloqueioFeriado
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0ABloqueioSabado Then
            msg = stuConfig.MSG0ABloqueioSabado
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0BBloqueioDomingo Then
            msg = stuConfig.MSG0BBloqueioDomingo
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0CBloqueioAntiPassBack Then
            msg = stuConfig.MSG0CBloqueioAntiPassback
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0DBloqueioSenhaInvalida Then
            msg = stuConfig.MSG0DBloqueioSenhaInvalida
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0EDigiteSenha Then
            msg = stuConfig.MSG0EDigiteSenha
        End If

        ' A message that was never set (Nothing) is treated as empty, so after padding it shows as
        ' 32 spaces.
        If msg Is Nothing Then msg = ""
        If msg.Length < 32 Then msg = msg.PadRight(32, " "c)

        txtMSG_LINHA1.Text = msg.Substring(0, 16)
        txtMSG_LINHA2.Text = msg.Substring(16)
    End Sub
    ''' <summary>
    ''' Saves the edited lines as the selected type's text, then sends either that one message or
    ''' every type listed in the combo box, stopping at the first communication error.
    ''' </summary>
    Private Sub btnENVIAR_MENSAGEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENVIAR_MENSAGEM.Click
        Dim msg As String = ""

        ' Each line is padded to 16 characters, so "OLA" plus "MUNDO" becomes a 32-character text.
        ' PadRight never shortens, so a line longer than 16 characters is kept whole.
        msg &= txtMSG_LINHA1.Text.PadRight(16, " "c)
        msg &= txtMSG_LINHA2.Text.PadRight(16, " "c)

        Dim tipo As MaxtelUTRM.TipoMensagens = CType(cboTIPO_MENSAGEM.SelectedValue, MaxtelUTRM.TipoMensagens)
        ' Writing back into stuConfig before sending matters in "all messages" mode, because
        ' RetornaMSG reads stuConfig and so picks up the edited text for this type.
        If tipo = MaxtelUTRM.TipoMensagens.MSG01EntradaPermitida Then
            stuConfig.MSG01EntradaPermitida = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG02SaidaPermitida Then
            stuConfig.MSG02SaidaPermitida = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG03AcessoPermitido Then
            stuConfig.MSG03AcessoPermitido = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG04AcessoBloqueado Then
            stuConfig.MSG04AcessoBloqueado = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG05DepositeCartaoCofre Then
            stuConfig.MSG05DepositeCartao = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG06CartaoNaoEncontrado Then
            stuConfig.MSG06CartaoNaoEncontrado = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG07MemoriaVazia Then
            stuConfig.MSG07MemoriaVazia = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG08BloqueioForaTurno Then
            stuConfig.MSG08BloqueioForaTurno = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG09BloqueioFeriado Then
            stuConfig.MSG09BloqueioFeriado = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0ABloqueioSabado Then
            stuConfig.MSG0ABloqueioSabado = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0BBloqueioDomingo Then
            stuConfig.MSG0BBloqueioDomingo = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0CBloqueioAntiPassBack Then
            stuConfig.MSG0CBloqueioAntiPassback = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0DBloqueioSenhaInvalida Then
            stuConfig.MSG0DBloqueioSenhaInvalida = msg
        ElseIf tipo = MaxtelUTRM.TipoMensagens.MSG0EDigiteSenha Then
            stuConfig.MSG0EDigiteSenha = msg
        End If

        ' The button is disabled while the sends run and enabled again after the result is shown.
        btnENVIAR_MENSAGEM.Enabled = False

        Dim mp As New MaxtelUTRM(modPRINCIPAL.DLLSessao)
        Dim resultado As stuRESPOSTA_OFFLINE

        Dim x As Integer = 0
        ' The combo box's DataSource is cast to a DataTable, and column 0 of each row must hold a
        ' TipoMensagens value for the DirectCast below.
        Dim tabela_mensagens As DataTable = CType(cboTIPO_MENSAGEM.DataSource, DataTable)

        ' In "all" mode, x walks the table rows. With 14 rows it sends rows 0 to 13 and exits when
        ' x reaches 14. In single mode the loop body runs once. Any communication error stops the
        ' loop, and messages already sent are not undone.
        Do
            If chkTODAS_MSG.Checked Then
                tipo = DirectCast(tabela_mensagens.Rows(x).Item(0), MaxtelUTRM.TipoMensagens)
                msg = RetornaMSG(tipo)
            Else
                ' In single mode msg keeps the 32-character text built above, not a fresh read
                ' from stuConfig.
                tipo = CType(cboTIPO_MENSAGEM.SelectedValue, MaxtelUTRM.TipoMensagens)
            End If
            resultado = mp.EnviaMensagemPadrao(stuEquip, tipo, msg)

            If resultado.ErroComunicacao Then Exit Do
            If chkTODAS_MSG.Checked Then
                x += 1
                If x >= tabela_mensagens.Rows.Count Then Exit Do
            Else
                Exit Do
            End If
        Loop

        ' The result shown is that of the last send attempted, which is the failing one if the
        ' loop stopped early.
        If resultado.ErroComunicacao Then
            MsgBox(resultado.MensagemErro, MsgBoxStyle.Exclamation)
        Else
            MsgBox("Mensagem enviada com êxito", MsgBoxStyle.Information)
        End If

        btnENVIAR_MENSAGEM.Enabled = True
    End Sub

    ''' <summary>
    ''' Maps a message type to its text in stuConfig. Any type without a case returns an empty
    ''' string.
    ''' </summary>
    Private Function RetornaMSG(ByVal tipo As MaxtelUTRM.TipoMensagens) As String

        Select Case tipo
            Case MaxtelUTRM.TipoMensagens.MSG01EntradaPermitida
                Return stuConfig.MSG01EntradaPermitida
            Case MaxtelUTRM.TipoMensagens.MSG02SaidaPermitida
                Return stuConfig.MSG02SaidaPermitida
            Case MaxtelUTRM.TipoMensagens.MSG03AcessoPermitido
                Return stuConfig.MSG03AcessoPermitido
            Case MaxtelUTRM.TipoMensagens.MSG04AcessoBloqueado
                Return stuConfig.MSG04AcessoBloqueado
            Case MaxtelUTRM.TipoMensagens.MSG05DepositeCartaoCofre
                Return stuConfig.MSG05DepositeCartao
            Case MaxtelUTRM.TipoMensagens.MSG06CartaoNaoEncontrado
                Return stuConfig.MSG06CartaoNaoEncontrado
            Case MaxtelUTRM.TipoMensagens.MSG07MemoriaVazia
                Return stuConfig.MSG07MemoriaVazia
            Case MaxtelUTRM.TipoMensagens.MSG08BloqueioForaTurno
                Return stuConfig.MSG08BloqueioForaTurno
            Case MaxtelUTRM.TipoMensagens.MSG09BloqueioFeriado
                Return stuConfig.MSG09BloqueioFeriado
            Case MaxtelUTRM.TipoMensagens.MSG0ABloqueioSabado
                Return stuConfig.MSG0ABloqueioSabado
            Case MaxtelUTRM.TipoMensagens.MSG0BBloqueioDomingo
                Return stuConfig.MSG0BBloqueioDomingo
            Case MaxtelUTRM.TipoMensagens.MSG0CBloqueioAntiPassBack
                Return stuConfig.MSG0CBloqueioAntiPassback
            Case MaxtelUTRM.TipoMensagens.MSG0DBloqueioSenhaInvalida
                Return stuConfig.MSG0DBloqueioSenhaInvalida
            Case MaxtelUTRM.TipoMensagens.MSG0EDigiteSenha
                Return stuConfig.MSG0EDigiteSenha
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Replaces all fourteen message texts with the defaults from MaxtelUTRM. These are only stored
    ''' in stuConfig here and are not sent to the device.
    ''' </summary>
    Private Sub cmdMSG_PADRAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMSG_PADRAO.Click
        If MsgBox("Tem certeza que deseja restaurar mensagens padrões", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim mp As New MaxtelUTRM(modPRINCIPAL.DLLSessao)
            ' The returned array is read by position, indexes 0 to 13, in the same order as the
            ' MSG01 to MSG0E fields.
            Dim mensagens_padroes() As String = mp.RetornaMensagensPadrao

            stuConfig.MSG01EntradaPermitida = mensagens_padroes(0)
            stuConfig.MSG02SaidaPermitida = mensagens_padroes(1)
            stuConfig.MSG03AcessoPermitido = mensagens_padroes(2)
            stuConfig.MSG04AcessoBloqueado = mensagens_padroes(3)
            stuConfig.MSG05DepositeCartao = mensagens_padroes(4)
            stuConfig.MSG06CartaoNaoEncontrado = mensagens_padroes(5)
            stuConfig.MSG07MemoriaVazia = mensagens_padroes(6)
            stuConfig.MSG08BloqueioForaTurno = mensagens_padroes(7)
            stuConfig.MSG09BloqueioFeriado = mensagens_padroes(8)
            stuConfig.MSG0ABloqueioSabado = mensagens_padroes(9)
            stuConfig.MSG0BBloqueioDomingo = mensagens_padroes(10)
            stuConfig.MSG0CBloqueioAntiPassback = mensagens_padroes(11)
            stuConfig.MSG0DBloqueioSenhaInvalida = mensagens_padroes(12)
            stuConfig.MSG0EDigiteSenha = mensagens_padroes(13)

            ' Calling the selection handler directly refreshes the two line boxes with the
            ' restored text for the current type. Passing Nothing works because that handler does
            ' not use its arguments.
            cboTIPO_MENSAGEM_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "FILTRO IP"
    ''' <summary>
    ''' Each filter link puts the local address from RetornaIPLocal into its own filter box and
    ''' replaces any text already there.
    ''' </summary>
    Private Sub lnkIP1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIP1.LinkClicked
        txtFILTRO_IP1.Text = RetornaIPLocal()
    End Sub
    Private Sub lnkIP2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIP2.LinkClicked
        txtFILTRO_IP2.Text = RetornaIPLocal()
    End Sub
    Private Sub lnkIP3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIP3.LinkClicked
        txtFILTRO_IP3.Text = RetornaIPLocal()
    End Sub
    Private Sub lnkIP4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIP4.LinkClicked
        txtFILTRO_IP4.Text = RetornaIPLocal()
    End Sub
    Private Sub lnkIP5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIP5.LinkClicked
        txtFILTRO_IP5.Text = RetornaIPLocal()
    End Sub
    ''' <summary>
    ''' This link fills the server IP box the same way. It is disabled while automatic broadcast is
    ''' on.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        txtIP_SERVIDOR.Text = RetornaIPLocal()
    End Sub

#End Region

    ''' <summary>
    ''' With automatic broadcast on, the server IP is cleared and both the box and its fill link are
    ''' locked. Turning broadcast off re-enables them but does not restore the cleared text.
    ''' </summary>
    Private Sub chkBROADCAST_AUTOMATICO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBROADCAST_AUTOMATICO.CheckedChanged
        If chkBROADCAST_AUTOMATICO.Checked Then
            txtIP_SERVIDOR.Text = ""
            txtIP_SERVIDOR.Enabled = False
            LinkLabel1.Enabled = False
        Else
            txtIP_SERVIDOR.Enabled = True
            LinkLabel1.Enabled = True
        End If
    End Sub
End Class
