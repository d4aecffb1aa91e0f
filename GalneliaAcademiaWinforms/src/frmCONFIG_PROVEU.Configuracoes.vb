Imports Galnelia.Comum
Imports Galnelia.Comum.ProveuAcesso

Partial Public Class frmCONFIG_PROVEU
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The date box the calendar fills (mskDATA_INI or mskDATA_FIM).
    ''' </summary>
    Private dataEditada As Galnelia.ControlsNet.secMASKED

    ''' <summary>
    ''' Reads the device record; called by the equipment form before ShowDialog. The settings are
    ''' kept in the record's configuration and reach the device with the person list.
    ''' </summary>
    Public Sub AbreConfiguracoes(ByVal EquipamentoID As Integer)
        Dim objEQUIP As New Equipamentos(DLLSessao)
        ' Load reads Config from dadosEquipamento, which is passed here, so this call has to come
        ' before the form loads.
        objEQUIP.LocalizarEquipamento(EquipamentoID, dadosEquipamento)
    End Sub

    ''' <summary>
    ''' The screen is translated first, and the digit-box array is built before anything uses it.
    ''' CarregaDados then fills the controls and raises their change handlers, so alterou_dados is
    ''' reset last and the loaded values count as unchanged.
    ''' </summary>
    Private Sub frmCONFIG_PROVEU_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' The array order is the mask order: box 1 holds characters 1 to 3 of MascaraCracha and
        ' box 16 holds characters 46 to 48.
        txtDigitos = New TextBox() {txtDIGITO1, txtDIGITO2, txtDIGITO3, txtDIGITO4, txtDIGITO5, txtDIGITO6, txtDIGITO7, txtDIGITO8,
                                    txtDIGITO9, txtDIGITO10, txtDIGITO11, txtDIGITO12, txtDIGITO13, txtDIGITO14, txtDIGITO15, txtDIGITO16}
        ' The mask help panel and the calendar start hidden. They appear only from the help link
        ' and the date buttons.
        pnlMASCARA.Visible = False
        CentralizaObjeto(pnlMASCARA, Me)
        mc.Visible = False

        ' The combos must be bound before CarregaDados, because SelectedValue can match an id only
        ' once DataSource is set.
        EncheCombos()
        CarregaDados(proveu.RetornaConfig(dadosEquipamento.Config))
        alterou_dados = False
    End Sub

    Private Function Tabela(ParamArray itens As String()) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(Integer))
        dt.Columns.Add("descricao", GetType(String))
        For i As Integer = 0 To itens.Length - 1
            dt.Rows.Add(i, DLLSessao.TraduzPalavra(itens(i), False, False))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource so the binding uses them at once.
    ''' SelectedValue then returns the Integer id.
    ''' </summary>
    Private Sub Liga(ByVal combo As ComboBox, ByVal dt As DataTable)
        combo.DisplayMember = "descricao"
        combo.ValueMember = "id"
        combo.DataSource = dt
    End Sub

    ''' <summary>
    ''' Each list's position is the enum value (or False/True) kept in stuCONFIG_PROVEU.
    ''' </summary>
    Private Sub EncheCombos()
        Liga(cboEXIGEBIOMETRIA, Tabela("Desativado", "Lista", "Remoto"))
        Liga(cboSENTIDOCATRACA, Tabela("Anti-horário", "Horário"))
        Liga(cboLIBERARUSUARIOS, Tabela("Todos", "Somente cadastrados"))
        Liga(cboGRAVARREGISTROS, Tabela("Todos", "Bloqueados", "Liberados", "Não gravar"))
        Liga(cboMANTERBRACOLIBERADO, Tabela("Desativado", "Entrada", "Saída", "Entrada e Saída"))
        Liga(cboMEMORIACHEIA, Tabela("Não registrar", "Bloquear", "Sobrescrever"))
        Liga(cboAPOSLIBERAR, Tabela("Bloquear", "Liberar"))
        Liga(cboTIPOLEITORA, Tabela("Infravermelho", "Proximidade"))
        Liga(cboTIPOCODIGOCRACHA, Tabela("2 de 5 Intercalado", "3 de 9", "2 de 5 Cripto", "Proximidade AbaTrack 2", "Proximidade Wiegand"))
        Liga(cboDIGITOVERIFICADOR, Tabela("Desativado", "Módulo 10 peso 2", "Módulo 10 peso 3", "Módulo 11 peso sem limite", "Módulo 11 peso 9"))

        ' The five reader-action combos list the same items. Each one gets its own Copy, because
        ' combos bound to one DataTable share a single position and would change together.
        Dim leitor As DataTable = Tabela("Desativado", "Entrada/Saída", "Entrada", "Saída", "Saída/Entrada", "Automático", "Pergunta")
        For Each combo As ComboBox In {cboTIPOLEITORA1, cboTIPOLEITORA2, cboBIOMETRIA1, cboBIOMETRIA2, cboTIPOTECLADO}
            Liga(combo, leitor.Copy)
        Next
    End Sub

    Private Sub Valor(ByVal nud As NumericUpDown, ByVal v As Decimal)
        ' Setting NumericUpDown.Value outside Minimum to Maximum throws, so the stored value is
        ' clamped first. For example, with a range of 1 to 60, a stored 90 shows as 60.
        nud.Value = Math.Min(nud.Maximum, Math.Max(nud.Minimum, v))
    End Sub

    Private Sub CarregaDados(ByVal c As stuCONFIG_PROVEU)
        txtPORTA.Text = c.PortaTCPIP.ToString
        txtSenhaEquipamento.Text = c.SenhaEquipamento
        chkLISTACADASTRAL.Checked = c.ListaCadastral
        chkHABILITADIGITACAO.Checked = c.HabilitaDigitacao
        chkOCULTARDIGITOSTECLADO.Checked = c.OcultaDigitosTeclado
        cboEXIGEBIOMETRIA.SelectedValue = CInt(c.ExigeBiometria)
        chkMODOBIOMETRIA.Checked = c.ModoBiometria1N
        chkREMOTO.Checked = c.ReconhecimentoRemotoDigital
        ' A Boolean is shown by its position in the list: True selects row 1 and False selects row
        ' 0.
        cboSENTIDOCATRACA.SelectedValue = If(c.SentidoEntradaHorario, 1, 0)
        cboLIBERARUSUARIOS.SelectedValue = If(c.LiberarUsuariosCadastrados, 1, 0)
        cboGRAVARREGISTROS.SelectedValue = CInt(c.GravacaoRegistros)
        cboMANTERBRACOLIBERADO.SelectedValue = CInt(c.ManterBracoLiberado)
        cboMEMORIACHEIA.SelectedValue = CInt(c.MemoriaCheia)
        Valor(nudTIMEOUTLIBERACAO, c.TimeoutLiberacao)
        cboAPOSLIBERAR.SelectedValue = If(c.AposTimeoutLiberar, 1, 0)
        Valor(nudTEMPOACESSOLIBERADO, c.TempoAcessoLiberado)

        Valor(nudNUMERODIGITOS, c.NumeroDigitosCracha)
        cboTIPOLEITORA.SelectedValue = CInt(c.TipoLeitor)
        cboTIPOCODIGOCRACHA.SelectedValue = CInt(c.TipoCodigoCracha)
        cboDIGITOVERIFICADOR.SelectedValue = CInt(c.DigitoVerificador)
        chkVALIDAQUANTIDADEDIGITOS.Checked = c.ValidaQuantidadeDigitos
        ' Rewriting the 16 digit boxes raises Mascara_TextChanged for each box whose text changes.
        MostraMascara(c.MascaraCracha)

        ' Daylight saving counts as on only when the start date is not empty. An end date alone
        ' does not turn it on.
        chkUSARHORARIOVERAO.Checked = Not String.IsNullOrEmpty(c.InicioVerao)
        mskDATA_INI.Text = c.InicioVerao
        mskDATA_FIM.Text = c.FimVerao
        ' This is called directly because setting Checked to the value it already has raises no
        ' CheckedChanged. Without the call, the date controls would keep their designer enabled
        ' state.
        chkUSARHORARIOVERAO_CheckedChanged(Nothing, Nothing)

        cboTIPOLEITORA1.SelectedValue = CInt(c.Leitor1)
        cboTIPOLEITORA2.SelectedValue = CInt(c.Leitor2)
        cboBIOMETRIA1.SelectedValue = CInt(c.Biometria1)
        cboBIOMETRIA2.SelectedValue = CInt(c.Biometria2)
        cboTIPOTECLADO.SelectedValue = CInt(c.Teclado)
    End Sub

    ''' <summary>
    ''' No selected row reads as 0, which is the first item of every list.
    ''' </summary>
    Private Function ValorCombo(ByVal combo As ComboBox) As Integer
        If combo.SelectedValue Is Nothing Then Return 0
        Return CInt(combo.SelectedValue)
    End Function

    ''' <summary>
    ''' Builds the settings from the screen; the values the screen does not show keep the stored
    ''' ones.
    ''' </summary>
    Private Function RetornaEstrutura() As stuCONFIG_PROVEU
        ' The structure is parsed again from dadosEquipamento.Config. btnCONCLUIR_Click overwrites
        ' that string only after this function returns.
        Dim c As stuCONFIG_PROVEU = proveu.RetornaConfig(dadosEquipamento.Config)

        ' Val parses the text as a number. CShort rounds it and raises OverflowException outside
        ' -32768 to 32767. For example, "8080" gives 8080.
        c.PortaTCPIP = CShort(Val(txtPORTA.Text))
        c.SenhaEquipamento = txtSenhaEquipamento.Text
        c.ListaCadastral = chkLISTACADASTRAL.Checked
        c.HabilitaDigitacao = chkHABILITADIGITACAO.Checked
        c.OcultaDigitosTeclado = chkOCULTARDIGITOSTECLADO.Checked
        c.ExigeBiometria = CType(ValorCombo(cboEXIGEBIOMETRIA), TipoExigeBiometria)
        c.ModoBiometria1N = chkMODOBIOMETRIA.Checked
        c.ReconhecimentoRemotoDigital = chkREMOTO.Checked
        c.SentidoEntradaHorario = ValorCombo(cboSENTIDOCATRACA) = 1
        c.LiberarUsuariosCadastrados = ValorCombo(cboLIBERARUSUARIOS) = 1
        c.GravacaoRegistros = CType(ValorCombo(cboGRAVARREGISTROS), TipoGravacaoRegistros)
        c.ManterBracoLiberado = CType(ValorCombo(cboMANTERBRACOLIBERADO), TipoManterBracoLiberado)
        c.MemoriaCheia = CType(ValorCombo(cboMEMORIACHEIA), TipoMemoriaCheia)
        ' CByte rounds fractions and raises OverflowException outside 0 to 255, so these controls'
        ' ranges must stay within that span.
        c.TimeoutLiberacao = CByte(nudTIMEOUTLIBERACAO.Value)
        c.AposTimeoutLiberar = ValorCombo(cboAPOSLIBERAR) = 1
        c.TempoAcessoLiberado = CByte(nudTEMPOACESSOLIBERADO.Value)

        c.NumeroDigitosCracha = CByte(nudNUMERODIGITOS.Value)
        c.TipoLeitor = CType(ValorCombo(cboTIPOLEITORA), OpcoesTipoLeitor)
        c.TipoCodigoCracha = CType(ValorCombo(cboTIPOCODIGOCRACHA), OpcoesTipoCodigoCracha)
        c.DigitoVerificador = CType(ValorCombo(cboDIGITOVERIFICADOR), TipoDigitoVerificador)
        c.ValidaQuantidadeDigitos = chkVALIDAQUANTIDADEDIGITOS.Checked
        ' PadLeft pads each box to three characters but never shortens it. For example, "d1"
        ' becomes "0D1" and an empty box becomes "000". The mask is 48 characters only when every
        ' box holds at most three.
        c.MascaraCracha = String.Concat(txtDigitos.Select(Function(t) t.Text.ToUpper.PadLeft(3, "0"c)))

        ' When daylight saving is unticked, both dates are stored empty, and CarregaDados reads
        ' that back as unticked.
        c.InicioVerao = If(chkUSARHORARIOVERAO.Checked, mskDATA_INI.Text, "")
        c.FimVerao = If(chkUSARHORARIOVERAO.Checked, mskDATA_FIM.Text, "")

        c.Leitor1 = CType(ValorCombo(cboTIPOLEITORA1), TipoAcaoLeitor)
        c.Leitor2 = CType(ValorCombo(cboTIPOLEITORA2), TipoAcaoLeitor)
        c.Biometria1 = CType(ValorCombo(cboBIOMETRIA1), TipoAcaoLeitor)
        c.Biometria2 = CType(ValorCombo(cboBIOMETRIA2), TipoAcaoLeitor)
        c.Teclado = CType(ValorCombo(cboTIPOTECLADO), TipoAcaoLeitor)
        Return c
    End Function

    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' Only the port is checked. The General tab is brought forward so the focused box can be
        ' seen.
        If Not IsNumeric(txtPORTA.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a porta de comunicação corretamente", False, False), MsgBoxStyle.Exclamation)
            tcCONFIGS.SelectedTab = tabGERAL
            txtPORTA.Focus()
            Exit Sub
        End If

        ' The form's Config is replaced before saving, so it already holds the new text even when
        ' SalvaConfig returns False.
        dadosEquipamento.Config = proveu.RetornaString(RetornaEstrutura())
        If Not New Equipamentos(DLLSessao).SalvaConfig(dadosEquipamento.ID, dadosEquipamento.Config) Then
            MsgBox(DLLSessao.TraduzPalavra("Não foi possível salvar as configurações do equipamento no sistema", False, False), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This is cleared before Close to mark the screen as matching what was just saved.
        alterou_dados = False
        Me.Close()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        ' Closes without touching dadosEquipamento.Config.
        Me.Close()
    End Sub

#Region "Máscara do crachá"

    ''' <summary>
    ''' The mask is 16 groups of three characters, one per digit box ("D01", "F05", "000").
    ''' </summary>
    Private Sub MostraMascara(ByVal mascara As String)
        ' A Nothing or short mask is padded with '0' to the 48 characters the boxes need, and
        ' anything past character 48 is ignored. For example, "D01D02" fills boxes 1 and 2 and
        ' leaves the other 14 at "000".
        If mascara Is Nothing Then mascara = ""
        mascara = mascara.PadRight(48, "0"c)
        For i As Integer = 0 To 15
            txtDigitos(i).Text = mascara.Substring(i * 3, 3)
        Next
        AtualizaExemplo()
    End Sub

    ''' <summary>
    ''' Applies the mask to the sample badge: Dnn takes the nnth digit read, Fnn the fixed digit
    ''' nn, 000 drops the position.
    ''' </summary>
    Private Sub AtualizaExemplo()
        ' A group adds nothing unless it is three characters long with a numeric tail. Traced with
        ' the sample "1234567890123456": D03 adds '3', D20 adds nothing because 20 exceeds the
        ' length, and 000 adds nothing.
        Dim barras As String = txtBARRAS.Text
        Dim resultado As New System.Text.StringBuilder
        For Each t As TextBox In txtDigitos
            Dim campo As String = t.Text.ToUpper
            If campo.Length = 3 AndAlso IsNumeric(campo.Substring(1)) Then
                Dim n As Integer = CInt(campo.Substring(1))
                If campo(0) = "D"c AndAlso n >= 1 AndAlso n <= barras.Length Then
                    resultado.Append(barras(n - 1))
                ElseIf campo(0) = "F"c Then
                    ' Mod 10 keeps a single digit, so F15 adds '5'.
                    resultado.Append((n Mod 10).ToString)
                End If
            End If
        Next
        txtEXEMPLO.Text = resultado.ToString
    End Sub

    Private Sub lnkMASCARA_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMASCARA.LinkClicked
        ' The 16-digit sample gives each D01 to D16 a digit to show. Setting it raises
        ' Mascara_TextChanged, which also sets alterou_dados.
        If txtBARRAS.Text = "" Then txtBARRAS.Text = "1234567890123456"
        AtualizaExemplo()
        pnlMASCARA.BringToFront()
        pnlMASCARA.Visible = True
    End Sub

    Private Sub lblValorPadrao_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblValorPadrao.LinkClicked
        ' The default mask copies the badge digits one to one, so the example then equals the
        ' sample.
        MostraMascara("D01D02D03D04D05D06D07D08D09D10D11D12D13D14D15D16")
        ' This is set here as well because boxes that already held these groups raise no
        ' TextChanged.
        alterou_dados = True
    End Sub

    Private Sub btnFECHAR_AVISO_PRIMEIRA_VEZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR_AVISO_PRIMEIRA_VEZ.Click
        pnlMASCARA.Visible = False
    End Sub

    Private Sub Mascara_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBARRAS.TextChanged,
        txtDIGITO1.TextChanged, txtDIGITO2.TextChanged, txtDIGITO3.TextChanged, txtDIGITO4.TextChanged, txtDIGITO5.TextChanged,
        txtDIGITO6.TextChanged, txtDIGITO7.TextChanged, txtDIGITO8.TextChanged, txtDIGITO9.TextChanged, txtDIGITO10.TextChanged,
        txtDIGITO11.TextChanged, txtDIGITO12.TextChanged, txtDIGITO13.TextChanged, txtDIGITO14.TextChanged, txtDIGITO15.TextChanged,
        txtDIGITO16.TextChanged
        ' Returns early while the last slot of txtDigitos holds no box yet, so the sample is not
        ' built from a partly filled array.
        If txtDigitos(15) Is Nothing Then Exit Sub
        AtualizaExemplo()
        alterou_dados = True
    End Sub

#End Region

#Region "Horário de verão"

    Private Sub chkUSARHORARIOVERAO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUSARHORARIOVERAO.CheckedChanged
        ' CarregaDados also calls this during Load, and the flag it sets there is reset at the end
        ' of Load.
        mskDATA_INI.Enabled = chkUSARHORARIOVERAO.Checked
        mskDATA_FIM.Enabled = chkUSARHORARIOVERAO.Checked
        btnDATA_INICIO.Enabled = chkUSARHORARIOVERAO.Checked
        btnDATA_FIM.Enabled = chkUSARHORARIOVERAO.Checked
        alterou_dados = True
    End Sub

    Private Sub AbreCalendario(ByVal campo As Galnelia.ControlsNet.secMASKED, ByVal botao As Control)
        ' Remembered for mc_DateSelected, which writes into whichever box opened the calendar
        ' last.
        dataEditada = campo
        ' The button's top-right corner is converted from its parent's coordinates to the form's,
        ' so the calendar opens beside the button even inside a tab or panel. The result matches
        ' mc.Location only when mc's parent is the form.
        Dim p As Point = Me.PointToClient(botao.Parent.PointToScreen(New Point(botao.Right, botao.Top)))
        mc.Location = p
        mc.BringToFront()
        mc.Visible = True
        mc.Focus()
    End Sub

    Private Sub btnDATA_INICIO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA_INICIO.Click
        AbreCalendario(mskDATA_INI, btnDATA_INICIO)
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        AbreCalendario(mskDATA_FIM, btnDATA_FIM)
    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' Only day and month are kept, so 15 October becomes "15/10" and the chosen year is
        ' dropped.
        If dataEditada IsNot Nothing Then dataEditada.Text = e.Start.ToString("dd/MM")
        mc.Visible = False
        alterou_dados = True
    End Sub

    Private Sub mc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mc.Leave
        ' Hides the calendar when focus leaves without a pick. dataEditada keeps its box until the
        ' next AbreCalendario.
        mc.Visible = False
    End Sub

#End Region

    Private Sub Campo_Alterado(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPORTA.TextChanged, txtSenhaEquipamento.TextChanged,
        chkLISTACADASTRAL.CheckedChanged, chkHABILITADIGITACAO.CheckedChanged, chkOCULTARDIGITOSTECLADO.CheckedChanged, chkMODOBIOMETRIA.CheckedChanged,
        chkREMOTO.CheckedChanged, chkVALIDAQUANTIDADEDIGITOS.CheckedChanged, cboEXIGEBIOMETRIA.SelectedIndexChanged, cboSENTIDOCATRACA.SelectedIndexChanged,
        cboLIBERARUSUARIOS.SelectedIndexChanged, cboGRAVARREGISTROS.SelectedIndexChanged, cboMANTERBRACOLIBERADO.SelectedIndexChanged,
        cboMEMORIACHEIA.SelectedIndexChanged, cboAPOSLIBERAR.SelectedIndexChanged, cboTIPOLEITORA.SelectedIndexChanged,
        cboTIPOCODIGOCRACHA.SelectedIndexChanged, cboDIGITOVERIFICADOR.SelectedIndexChanged, cboTIPOLEITORA1.SelectedIndexChanged,
        cboTIPOLEITORA2.SelectedIndexChanged, cboBIOMETRIA1.SelectedIndexChanged, cboBIOMETRIA2.SelectedIndexChanged, cboTIPOTECLADO.SelectedIndexChanged,
        nudTIMEOUTLIBERACAO.ValueChanged, nudTEMPOACESSOLIBERADO.ValueChanged, nudNUMERODIGITOS.ValueChanged
        ' Flags an edit for the listed general, badge and reader controls. The mask boxes, the
        ' daylight-saving checkbox and calendar picks set the same flag in their own handlers.
        alterou_dados = True
    End Sub

End Class
