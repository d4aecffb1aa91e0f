' Equipment-registration form logic for model-dependent options. Ajusta_Modelo reads the
' available-equipment table and enables, hides or clears controls from the selected model's
' capability columns. The change handlers cascade enable states between dependent controls and set
' alterou_dados to mark unsaved edits. ConsisteDados validates the combos in a fixed order. The
' config and biometrics links first save or validate, then lock the equipment through
' MarcaComunicando, run a brand-specific dialog or command, and release the lock. cboVERSAO.Tag
' serves as a shared flag that silences its change handler while the list is rebound.
Imports System.Data.SqlClient
Imports Galnelia.Comum
Imports Galnelia.Comum.Equipamentos
Imports Dalssoft.DiagramNet

Partial Public Class frmEQUIPAMENTOS_DADOS
    Inherits System.Windows.Forms.Form

#Region "Rotinas Principais"

    ''' <summary>
    ''' Finds the row whose first column equals id and drives the controls from that row's flag
    ''' columns. If no row matches, no control changes. Because id is a Byte, only models 0–255 can
    ''' match.
    ''' </summary>
    Private Sub Ajusta_Modelo(ByVal id As Byte)
        Dim vVL As String
        Dim vROW As DataRow

        Dim dtEQUIP As New DataTable
        Dim X As New ListaEquipamentosDisponiveis(DLLSessao, False)

        ' The table replaces the empty one created above. Each row carries the capability flags
        ' read below, such as ONLINE, OFFLINE, Urna, EnvConfig, PossivelCatraca, UsaTempoOnline
        ' and Digital.
        dtEQUIP = X.RetornaLista(False)

        For Each vROW In dtEQUIP.Rows
            If CInt(vROW(0)) = id Then
                vVL = vROW.Item("VersoesEpron")

                ' A non-Nothing Tag makes cboVERSAO_SelectedIndexChanged return at once, so
                ' rebinding DataSource neither marks the form dirty nor recomputes communication.
                ' The Tag is cleared afterwards, and the recomputation is done once explicitly.
                cboVERSAO.Tag = "at"

                ' VersoesEpron is a semicolon list. For example, "A;B" becomes the two items "A"
                ' and "B". An empty value disables the version combo and unbinds it.
                If vVL.Length = 0 Then
                    lblVERSAO.Enabled = False
                    cboVERSAO.Enabled = False
                    cboVERSAO.DataSource = Nothing
                Else
                    lblVERSAO.Enabled = True
                    cboVERSAO.Enabled = True
                    cboVERSAO.DataSource = vVL.Split({";"c})
                End If

                cboVERSAO.Tag = Nothing

                AjustaTipoComunicacaoVelocidades(id, cboVERSAO.Text)

                ' An online-only model (ONLINE true, OFFLINE false) forces online on and locks the
                ' box. Otherwise the box is enabled per ONLINE and unchecked when online is
                ' impossible. Setting Checked fires chkONLINE_CheckedChanged, which cascades
                ' further.
                If CBool(vROW.Item("ONLINE")) = True And CBool(vROW.Item("OFFLINE")) = False Then
                    chkONLINE.Checked = True
                    chkONLINE.Enabled = False
                Else
                    chkONLINE.Enabled = vROW.Item("ONLINE")
                    If chkONLINE.Enabled = False Then
                        chkONLINE.Checked = False
                    End If
                End If

                funciona_online = vROW.Item("ONLINE")

                ' chkURNA.Tag holds "desativar" when the model has no urn and an empty string when
                ' it has one.
                If CBool(vROW.Item("Urna")) = True Then
                    chkURNA.Enabled = True
                    chkURNA.Tag = ""
                Else
                    chkURNA.Enabled = False
                    chkURNA.Checked = False
                    chkURNA.Tag = "desativar"
                End If

                lnkCONFIG.Enabled = vROW.Item("EnvConfig")

                ' Unchecking the turnstile box fires chkCATRACA_CheckedChanged, which also clears
                ' and disables chkGIRO.
                If (CBool(vROW.Item("PossivelCatraca")) = True) Then
                    chkCATRACA.Enabled = True
                Else
                    chkCATRACA.Enabled = False
                    chkCATRACA.Checked = False
                End If

                If CBool(vROW.Item("UsaTempoOnline")) = True Then
                    lblTEMPO_MSG.Enabled = True
                    txtTEMPO_MSG.Enabled = True
                Else
                    lblTEMPO_MSG.Enabled = False
                    txtTEMPO_MSG.Enabled = False
                    txtTEMPO_MSG.Text = ""
                End If

                If (CBool(vROW.Item("Digital")) = True) Then
                    lnkDIGITAIS.Enabled = True
                Else
                    lnkDIGITAIS.Enabled = False
                End If

                ' Only model id 10 shows the concentrator selector. ConsisteDados falls back to
                ' its first item while it is hidden.
                If id = 10 Then
                    lblCONCENTRADOR.Visible = True
                    cboCONCENTRADOR.Visible = True
                Else
                    lblCONCENTRADOR.Visible = False
                    cboCONCENTRADOR.Visible = False
                End If

                ' The first matching row wins, and later rows are not examined.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The equipment list and the mark/unmark buttons follow this box. Turning online off unchecks
    ''' it, which disables them here.
    ''' </summary>
    Private Sub chkATIVAR_CheckedChanged(sender As Object, e As EventArgs) Handles chkATIVAR.CheckedChanged
        If chkATIVAR.Checked = True Then
            lstEQUIPAMENTOS.Enabled = True
            btnMARCAR.Enabled = True
            btnDESMARCAR.Enabled = True
        Else
            lstEQUIPAMENTOS.Enabled = False
            btnMARCAR.Enabled = False
            btnDESMARCAR.Enabled = False
        End If
    End Sub

#End Region

#Region "Opções"

    Private Sub lnkOPCOES_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkOPCOES.LinkClicked
        pnlOPCOES.Visible = True
    End Sub

    ''' <summary>
    ''' Re-runs Ajusta_Comunicacao with the displayed text on every selection change.
    ''' </summary>
    Private Sub cboCOMUNICACAO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCOMUNICACAO.SelectedIndexChanged
        Ajusta_Comunicacao(cboCOMUNICACAO.Text)
    End Sub

    Private Sub btnFECHAR_OP_Click(sender As Object, e As EventArgs) Handles btnFECHAR_OP.Click
        pnlOPCOES.Visible = False
    End Sub


#End Region

#Region "Consistência"

    ''' <summary>
    ''' BringToFront keeps the panel above any overlapping controls before it is shown.
    ''' </summary>
    Private Sub lnkCONSISTENCIA_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCONSISTENCIA.LinkClicked
        pnlCONSISTENCIA.BringToFront()
        pnlCONSISTENCIA.Visible = True
    End Sub

    Private Sub btnFECHAR_Click(sender As Object, e As EventArgs) Handles btnFECHAR.Click
        pnlCONSISTENCIA.Visible = False
    End Sub

    ''' <summary>
    ''' Enabling selects the first option as a default. Disabling sets the index to -1 so no stale
    ''' choice remains.
    ''' </summary>
    Private Sub chkIGNORAR_REGS_CheckedChanged(sender As Object, e As EventArgs) Handles chkIGNORAR_REGS.CheckedChanged
        alterou_dados = True
        If chkIGNORAR_REGS.Checked = True Then
            cmbIGNORAR_REGS.Enabled = True
            cmbIGNORAR_REGS.SelectedIndex = 0
        Else
            cmbIGNORAR_REGS.Enabled = False
            cmbIGNORAR_REGS.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Unchecking empties txtREVISTA so a disabled field keeps no leftover value. Checking focuses
    ''' it for immediate typing.
    ''' </summary>
    Private Sub chkREVISTA_CheckedChanged(sender As Object, e As EventArgs) Handles chkREVISTA.CheckedChanged
        alterou_dados = True
        If chkREVISTA.Checked = True Then
            txtREVISTA.Enabled = True
            txtREVISTA.Focus()
        Else
            txtREVISTA.Text = ""
            txtREVISTA.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' chkGIRO depends on the turnstile box and is cleared when the box is unchecked.
    ''' ESPECIAL_TRESP then re-enables chkGIRO even when the turnstile is off, but leaves it
    ''' unchecked.
    ''' </summary>
    Private Sub chkCATRACA_CheckedChanged(sender As Object, e As EventArgs) Handles chkCATRACA.CheckedChanged
        If chkCATRACA.Checked Then
            chkGIRO.Enabled = True
        Else
            chkGIRO.Enabled = False
            chkGIRO.Checked = False
        End If

        If ESPECIAL_TRESP Then
            chkGIRO.Enabled = True
        End If

        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Turning online off disables the online-only options and clears their values. Unchecking
    ''' chkATIVAR here cascades into chkATIVAR_CheckedChanged. Turning online on only re-enables
    ''' them and restores no values.
    ''' </summary>
    Private Sub chkONLINE_CheckedChanged(sender As Object, e As EventArgs) Handles chkONLINE.CheckedChanged
        alterou_dados = True
        If chkONLINE.Checked = True Then
            chkVISITANTES.Enabled = True
            chkLADO.Enabled = True
            chkREVISTA.Enabled = True
            txtTEMPO_MSG.Enabled = True
            lnkCONSISTENCIA.Enabled = True
            lnkPROCESSOS.Enabled = True
        Else
            chkATIVAR.Checked = False
            lnkPROCESSOS.Enabled = False
            lnkCONSISTENCIA.Enabled = False
            chkVISITANTES.Enabled = False
            chkVISITANTES.Checked = False
            chkLADO.Enabled = False
            chkLADO.Checked = False
            chkSENHA.Checked = False
            chkREVISTA.Enabled = False
            chkREVISTA.Checked = False
            txtTEMPO_MSG.Enabled = False
            txtTEMPO_MSG.Text = ""
        End If
    End Sub

#End Region

#Region "Processos"

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a translated message
    ''' and focuses the control. An enabled combo with no selection fails. SelectedIndex of the
    ''' environment and concentrator combos is set as a side effect.
    ''' </summary>
    Private Function ConsisteDados() As Boolean
        If cboMODELO.Enabled = True And cboMODELO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um modelo", False, False), MsgBoxStyle.Exclamation)
            cboMODELO.Focus()
            Return False
        End If

        If cboVERSAO.Enabled = True And cboVERSAO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente uma versão do equipamento", False, False), MsgBoxStyle.Exclamation)
            cboVERSAO.Focus()
            Return False
        End If

        If cboCOMUNICACAO.Enabled = True And cboCOMUNICACAO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um tipo de comunicação para o equipamento", False, False), MsgBoxStyle.Exclamation)
            cboCOMUNICACAO.Focus()
            Return False
        End If

        If cboVELOCIDADE.Enabled = True And cboVELOCIDADE.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente a velocidade de comunicação para o equipamento", False, False), MsgBoxStyle.Exclamation)
            cboVELOCIDADE.Focus()
            Return False
        End If

        ' Typed text must match an item exactly, using ComboBox.FindStringExact, which ignores
        ' case. Empty text selects the first item as the default.
        If cboAMBIENTE.Text = "" Then
            cboAMBIENTE.SelectedIndex = 0
        Else
            cboAMBIENTE.SelectedIndex = cboAMBIENTE.FindStringExact(cboAMBIENTE.Text)
            If cboAMBIENTE.SelectedIndex = -1 Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um ambiente", False, False), MsgBoxStyle.Exclamation)
                cboAMBIENTE.Focus()
                Return False
            End If
        End If

        ' A hidden concentrator always gets index 0, whatever text it holds, so only model 10 can
        ' carry a chosen concentrator.
        If cboCONCENTRADOR.Text = "" Or cboCONCENTRADOR.Visible = False Then
            cboCONCENTRADOR.SelectedIndex = 0
        Else
            cboCONCENTRADOR.SelectedIndex = cboCONCENTRADOR.FindStringExact(cboCONCENTRADOR.Text)
            If cboCONCENTRADOR.SelectedIndex = -1 Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um concentrador", False, False), MsgBoxStyle.Exclamation)
                cboCONCENTRADOR.Focus()
                Return False
            End If
        End If

        ' The four process combos are checked only while the processes link is visible. The order
        ' is allowed, denied, connected, disconnected, and checking stops at the first bad one.
        If lnkPROCESSOS.Visible = True Then
            If Me.ConsisteProcesso(cboPROC_LIBERADO) = False Then Return False
            If Me.ConsisteProcesso(cboPROC_NEGADO) = False Then Return False
            If Me.ConsisteProcesso(cboPROC_CONECTADO) = False Then Return False
            If Me.ConsisteProcesso(cboPROC_DESCONECTADO) = False Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Empty text passes. Non-empty text must equal an item. On a mismatch, the process panel is
    ''' opened through its click handler, which ignores its arguments, so the control is visible
    ''' before it gets focus.
    ''' </summary>
    Private Function ConsisteProcesso(ByRef controle As Galnelia.ControlsNet.secCOMBOBOX) As Boolean
        ConsisteProcesso = True

        If controle.Text.Length > 0 Then
            If controle.FindStringExact(controle.Text) = -1 Then
                MsgBox("Preencha o processo corretamente", MsgBoxStyle.Exclamation)
                lnkPROCESSOS_LinkClicked(Nothing, Nothing)
                controle.Focus()
                ConsisteProcesso = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Pending edits must be saved first. Without edits, only ConsisteDados must pass. Either
    ''' failure aborts before the equipment is locked.
    ''' </summary>
    Private Sub lnkCONFIG_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCONFIG.LinkClicked
        If alterou_dados = True Then
            If SalvaDados() = False Then Exit Sub
        Else
            If ConsisteDados() = False Then Exit Sub
        End If

        Dim X As New Galnelia.Academia.ComunicacaoOffline(DLLSessao)
        Dim Y As New Galnelia.Comum.Equipamentos(DLLSessao)
        Dim dtEQUIP As New ListaEquipamentosDisponiveis(DLLSessao, False)

        ' MarcaComunicando(True) works as a lock. False means the equipment is already
        ' communicating, and the method leaves without touching the device.
        If Y.MarcaComunicando(xID_EQUIPAMENTOS, True) = False Then
            MsgBox(DLLSessao.TraduzPalavra("Este equipamento já está comunicando.", False, False),
                   MsgBoxStyle.Critical)
            Exit Sub
        End If

        Try
            ' An online equipment gets a disconnect command before configuration. It is
            ' reconnected after the Try block.
            If chkONLINE.Checked = True Then
                X.EnviaComandoDescontectar(xID_EQUIPAMENTOS)
            End If

            ' The model's brand code is upper-cased, so comparisons below ignore its case. A code
            ' matching no branch opens nothing, but the lock, disconnect and reconnect still run.
            Dim Codigo_modelo = dtEQUIP.RetornaMarca(Convert.ToInt32(cboMODELO.SelectedValue), False, True).ToUpper()

            If Codigo_modelo = "HENRY" Then
                ' Inside this brand, the dialog is chosen by model id first and version text
                ' second. Model 10 and the Galnelia_Primme value each get their own form, version
                ' "6x" gets frmH6XCONFIG, and anything else gets frmH7XCONFIG, which receives True
                ' only for model 3.
                If CInt(cboMODELO.SelectedValue) = 10 Then
                    Using frmH7XRelogio As New frmH7X_MOD_CONTROLADORA
                        frmH7XRelogio.AbreConfiguracoes(xID_EQUIPAMENTOS)
                        frmH7XRelogio.ShowDialog()
                    End Using
                ElseIf CInt(cboMODELO.SelectedValue) = Equipamento.Galnelia_Primme Then
                    Using frmConfigPrimmeacess As New frmCONFIG_PRIMMEACESSO
                        frmConfigPrimmeacess.AbreConfiguracoes(xID_EQUIPAMENTOS)
                        frmConfigPrimmeacess.ShowDialog()
                    End Using
                ElseIf (cboVERSAO.Text = "6x") Then
                    Using H6XConfig As New frmH6XCONFIG
                        H6XConfig.AbreConfiguracoes(xID_EQUIPAMENTOS)
                        H6XConfig.ShowDialog()
                    End Using
                Else
                    Using H7XConfig As New frmH7XCONFIG(CInt(cboMODELO.SelectedValue) = 3)
                        H7XConfig.AbreConfiguracoes(xID_EQUIPAMENTOS)
                        H7XConfig.ShowDialog()
                    End Using
                End If
            ElseIf Codigo_modelo = "TOPDATA" Then
                Using frmInnerConfig As New frmINNERCONFIG
                    frmInnerConfig.AbreConfiguracoes(xID_EQUIPAMENTOS)
                    frmInnerConfig.ShowDialog()
                End Using

            ElseIf Codigo_modelo = "DIGICON" Then
                Using frmMCANETConfig As New frmMCANET_CONFIG
                    frmMCANETConfig.AbreConfiguracoes(xID_EQUIPAMENTOS)
                    frmMCANETConfig.ShowDialog()
                End Using

            ElseIf Codigo_modelo = "TECNIBRA" Then
                Using frmTECIHMConfig As New frmCONFIG_TEC_IHM
                    frmTECIHMConfig.AbreConfiguracoes(xID_EQUIPAMENTOS)
                    frmTECIHMConfig.ShowDialog()
                End Using

            ElseIf Codigo_modelo = "TRIX" Then
                Using frmTRIXConfig As New frmCONFIG_TRIX_STD
                    frmTRIXConfig.AbreConfiguracoes(xID_EQUIPAMENTOS)
                    frmTRIXConfig.ShowDialog()
                End Using

            ElseIf Codigo_modelo = "MAXTEL" Then
                Using frmMaxtelConfig As New frmCONFIG_MAXTEL_UTRM
                    frmMaxtelConfig.AbreConfiguracoes(xID_EQUIPAMENTOS)
                    frmMaxtelConfig.ShowDialog()
                End Using

            ElseIf Codigo_modelo = "GALNELIA" Then
                Using configuracao = New frmCONFIG_BIOMETRIA_GALNELIA
                    configuracao.InformaEquipamento(xID_EQUIPAMENTOS)
                    configuracao.ShowDialog()
                End Using
            ElseIf Codigo_modelo = "VIRDI" Then
                ' The link is disabled, and DoEvents lets the change repaint before the blocking
                ' send. This branch opens no dialog and keys the equipment only by txtCODIGO text.
                ' Failures surface through resposta rather than exceptions.
                lnkCONFIG.Enabled = False
                Application.DoEvents()

                Dim resposta As New stuRESPOSTA_OFFLINE
                Dim Virdi As New VirdiAC2100(DLLSessao)

                resposta = Virdi.EnviaConfiguracoes(New stuEQUIPAMENTO With {.Codigo = txtCODIGO.Text})

                If resposta.ErroComunicacao = True Then MsgBox(resposta.MensagemErro, MsgBoxStyle.Critical)

                lnkCONFIG.Enabled = True
            ElseIf Codigo_modelo = "MODELO" Then
                ' This brand code sends the configuration directly through ComunicacaoOffline,
                ' with no dialog.
                X.EnviaConfiguracoes(xID_EQUIPAMENTOS)
            ElseIf Codigo_modelo = "PROVEU" Then
                Using frmProveuConfig = New frmCONFIG_PROVEU
                    lnkCONFIG.Enabled = False
                    frmProveuConfig.AbreConfiguracoes(xID_EQUIPAMENTOS)
                    frmProveuConfig.ShowDialog()
                    lnkCONFIG.Enabled = True
                End Using
            ElseIf Codigo_modelo = "ANVIZ" Then
                Using frmAnviz = New frmCONFIG_ANVIZ
                    frmAnviz.AbreConfiguracoes(xID_EQUIPAMENTOS)
                    frmAnviz.ShowDialog()
                End Using
            End If

        Catch ex As Exception
            ' Errors are shown and logged but not rethrown, so the unlock and reconnect below
            ' still run. The link is re-enabled because some branches disable it.
            MsgBox(DLLSessao.TraduzPalavra("Houve um erro durante a configuração", False, False) & ": " & vbNewLine & ex.Message,
                                           MsgBoxStyle.Critical)
            GravaErro(ex)
            lnkCONFIG.Enabled = True

        End Try

        ' Releases the lock taken above after success or after a caught error.
        Y.MarcaComunicando(xID_EQUIPAMENTOS, False)

        If chkONLINE.Checked = True Then
            X.EnviaComandoConectar(xID_EQUIPAMENTOS)
        End If
    End Sub

#End Region

#Region " Ajusta Tipo de Comunicação "

    ''' <summary>
    ''' A non-Nothing Tag means Ajusta_Modelo is rebinding the list, so nothing happens. Otherwise
    ''' the form is marked dirty and communication options are recomputed. CByte throws
    ''' OverflowException for model values above 255.
    ''' </summary>
    Private Sub cboVERSAO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVERSAO.SelectedIndexChanged
        If cboVERSAO.Tag Is Nothing = False Then Exit Sub

        alterou_dados = True
        If cboMODELO.SelectedIndex > -1 Then
            AjustaTipoComunicacaoVelocidades(CByte(cboMODELO.SelectedValue), cboVERSAO.Text)
        End If

    End Sub

    Private Sub cboVELOCIDADE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVELOCIDADE.SelectedIndexChanged
        ' The same Tag convention as cboVERSAO: a non-Nothing Tag keeps a programmatic change from
        ' marking the form dirty.
        If cboVELOCIDADE.Tag Is Nothing = False Then Exit Sub

        alterou_dados = True
    End Sub

#End Region

    Private Sub txtPORTA_TextChanged(sender As Object, e As EventArgs) Handles txtPORTA.TextChanged
        alterou_dados = True
    End Sub

    Private Sub txtIP_TextChanged(sender As Object, e As EventArgs) Handles txtIP.TextChanged
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Unsaved edits are saved first. Unlike lnkCONFIG, there is no separate ConsisteDados call
    ''' when nothing changed. The model routes to one of three biometric tools.
    ''' </summary>
    Private Sub lnkDIGITAIS_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDIGITAIS.LinkClicked
        Dim DLLE = New ListaEquipamentosDisponiveis(DLLSessao, False)

        If alterou_dados = True Then
            If SalvaDados() = False Then Exit Sub
        End If

        ' This model opens the system-only biometric maintenance form instead of a per-equipment
        ' one.
        If CInt(cboMODELO.SelectedValue) = Equipamento.ControleAcesso Then 'Manutenção Biometrica
            Dim frmOffLine = New frmMAN_DIGITAIS_SOMENTE_SISTEMA()
            frmOffLine.InformaTipoBiometria(ScannersDigitais.TiposBiometrias.Galnelia)
            Abre_Form(frmOffLine)
            Exit Sub
        End If

        ' The same brand lookup as lnkCONFIG, upper-cased before comparison.
        If DLLE.RetornaMarca(Convert.ToInt32(cboMODELO.SelectedValue), False, True).ToUpper = "PROVEU" Then
            ExecutarGerenciadorBiometricoProveu()
            Exit Sub
        End If

        Dim frm As New frmMAN_DIGITAIS
        frm.InformaEquipamento(xID_EQUIPAMENTOS)
        Abre_Form(frm)
    End Sub

    ''' <summary>
    ''' Biometric management is refused while server-only communication is checked or the online
    ''' service runs. Then the same MarcaComunicando lock as lnkCONFIG is taken.
    ''' </summary>
    Public Sub ExecutarGerenciadorBiometricoProveu()
        Dim Y As New Galnelia.Comum.Equipamentos(DLLSessao)

        If chkCOMUNICAR_SERVIDOR.Checked = True Then
            MsgBox(DLLSessao.TraduzPalavra("Não é possivel fazer manutenção de biometrias com a opção 'Comunicar somente através do Serviço Online' marcada.", False, False),
                   MsgBoxStyle.Critical)
            Exit Sub
        End If

        If ServicoRodando(DLLSessao) = True Then
            MsgBox(DLLSessao.TraduzPalavra("Não é possivel fazer manutenção de biometrias com o Serviço Online iniciado.", False, False),
                   MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The lock is taken before Try, so a failed attempt never reaches Finally and does not
        ' release a lock held elsewhere.
        If Y.MarcaComunicando(xID_EQUIPAMENTOS, True) = False Then
            MsgBox(DLLSessao.TraduzPalavra("Este equipamento já está comunicando.", False, False),
                   MsgBoxStyle.Critical)
            Exit Sub
        End If

        Try
        lnkDIGITAIS.Enabled = False
        Dim Proveu As New Galnelia.Comum.ProveuAcesso(DLLSessao)

        Dim infoEquipamento = New stuEQUIPAMENTO
        Dim dadosEquipamentos = New Galnelia.Comum.Equipamentos(DLLSessao)

        ' If the equipment is not found, nothing runs and nothing is reported.
        If dadosEquipamentos.LocalizarEquipamento(xID_EQUIPAMENTOS, infoEquipamento) Then
            Proveu.ExecutaGerenciadorBiometrico(infoEquipamento)
        End If

        Finally
        Y.MarcaComunicando(xID_EQUIPAMENTOS, False)
        lnkDIGITAIS.Enabled = True
        End Try
    End Sub

#Region " Rotinas para marcar/desmarcar catracas "

    Private Sub btnMARCAR_Click(sender As Object, e As EventArgs) Handles btnMARCAR.Click
        Marca(True)
    End Sub

    Private Sub btnDESMARCAR_Click(sender As Object, e As EventArgs) Handles btnDESMARCAR.Click
        Marca(False)
    End Sub

    ''' <summary>
    ''' Sets every item in the list to the same check state. SetItemChecked raises ItemCheck for
    ''' each item.
    ''' </summary>
    Private Sub Marca(ByVal marcar As Boolean)
        Dim x As Int32

        For x = 0 To lstEQUIPAMENTOS.Items.Count - 1
            lstEQUIPAMENTOS.SetItemChecked(x, marcar)
        Next

    End Sub

#End Region

    ''' <summary>
    ''' The camera selection is cleared when the driver option is turned off, so no hidden choice
    ''' remains.
    ''' </summary>
    Private Sub chkDRV_CAMERA_CheckedChanged(sender As Object, e As EventArgs) Handles chkDRV_CAMERA.CheckedChanged
        alterou_dados = True
        If chkDRV_CAMERA.Checked = True Then
            cboCAMERA.Enabled = True
        Else
            cboCAMERA.Enabled = False
            cboCAMERA.SelectedIndex = -1
        End If
    End Sub

#Region " Rotinas de Processo "

    ''' <summary>
    ''' Also opened by ConsisteProcesso to reveal an invalid process combo.
    ''' </summary>
    Private Sub lnkPROCESSOS_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPROCESSOS.LinkClicked
        pnlPROCESSO.Visible = True
    End Sub

    Private Sub cmdPROC_FECHAR_Click(sender As Object, e As EventArgs) Handles cmdPROC_FECHAR.Click
        pnlPROCESSO.Visible = False
    End Sub

#End Region

    Private Sub txtCODIGO_TextChanged(sender As Object, e As EventArgs) Handles txtCODIGO.TextChanged
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Shared by the checkboxes that have no dependent controls. Each of them only marks the form
    ''' as changed.
    ''' </summary>
    Private Sub generico_CheckedChanged(sender As Object, e As EventArgs) Handles chkLADO.CheckedChanged, chkVISITANTES.CheckedChanged, chkURNA.CheckedChanged, chkGIRO.CheckedChanged, chkSENHA.CheckedChanged, chkDESCRIPTOGRAFIA.CheckedChanged, chkACESSO_ENTRADA.CheckedChanged, chkCOMUNICAR_SERVIDOR.CheckedChanged
        alterou_dados = True
    End Sub
End Class
