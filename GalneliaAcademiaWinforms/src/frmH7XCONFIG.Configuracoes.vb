Imports System.Threading
Imports Galnelia.Comum
Imports Galnelia.Comum.Henry7x

Partial Public Class frmH7XCONFIG
    Inherits System.Windows.Forms.Form

#Region "Abertura"

    ''' <summary>
    ''' Load runs after the controls have been filled. Translating the screen and centring the copy
    ''' panel here means the panel is already placed over the form when cmdABRIR makes it visible.
    ''' </summary>
    Private Sub frmH7XCONFIG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        CentralizaObjeto(pnlCOPIAR_ABRIR, Me)
        ' Filling the controls in AbreConfiguracoes went through their change handlers.
        alterou_dados = False
    End Sub

    ''' <summary>
    ''' Executa keeps pumping messages while a communication runs, so the close box can still be
    ''' clicked. This check stops the form from closing while the worker thread is still using it.
    ''' </summary>
    Private Sub frmH7XCONFIG_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while a communication runs (its panel is showing).
        If pnlPROCESSANDO.Visible Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Shows or hides the processing panel from any thread.
    ''' </summary>
    Private Sub MensagemProcesso(ByVal visivel As Boolean, ByVal mensagem As String)
        ' Control.Invoke runs pnlPROCESSANDO_Ativar on the UI thread and blocks the caller until
        ' it finishes. From a worker this only returns because Executa's loop calls
        ' Application.DoEvents, which lets the UI thread process the queued call. From the UI
        ' thread it runs directly.
        Me.Invoke(New dlgPROCESSANDO_Ativar(AddressOf pnlPROCESSANDO_Ativar), {visivel, mensagem})
    End Sub

    ''' <summary>
    ''' The controllers tab has nothing behind it in this form, so it is not shown.
    ''' </summary>
    Private Sub ExibeGuias()
        tbcGERAL.TabPages.Remove(tbpCONTROLADORAS)
    End Sub

    ''' <summary>
    ''' Each row's id is the item's zero-based position, and its description is the translated word.
    ''' For example, Tabela("Offline", "Online") gives rows (0, Offline) and (1, Online). This is
    ''' why the numbers stored in ConfigHenry7x can be selected by value. No arguments gives an
    ''' empty table.
    ''' </summary>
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
    ''' DisplayMember and ValueMember are set before DataSource, so binding uses the right columns
    ''' from the start. Assigning DataSource can raise SelectedIndexChanged, which reaches
    ''' Campo_Alterado for the combos wired there.
    ''' </summary>
    Private Sub Liga(ByVal combo As ComboBox, ByVal dt As DataTable)
        combo.DisplayMember = "descricao"
        combo.ValueMember = "id"
        combo.DataSource = dt
    End Sub

    ''' <summary>
    ''' Each list's position is the number stored in the configuration (ConfigHenry7x).
    ''' </summary>
    Private Sub Enche_combos()
        Liga(cboMODO, Tabela("Offline", "Online", "Online/Offline", "Online/Offline controlado"))
        Liga(cboTECLADO, Tabela("Nenhum", "Entrada", "Final", "Giro", "Funções", "Apenas teclado"))

        ' Combos bound to the very same DataTable share one CurrencyManager in the form's
        ' BindingContext, so picking an item in one would move the others. Each combo therefore
        ' gets its own Copy.
        Dim leitores As DataTable = Tabela("Leitor 1", "Leitor 2", "Leitor 3", "Leitor 4", "Leitor 5", "Leitor 6", "Leitor 7", "Leitor 8")
        Liga(cboLEITOR1, leitores.Copy)
        Liga(cboLEITOR2, leitores.Copy)
        Liga(cboBIOMETRICO, leitores.Copy)

        Dim reles As DataTable = Tabela("Desativado", "Máximo 1 acesso", "Máximo 2 acessos", "Pânico", "Saída", "Entrada", "On/Off")
        ' The five relay combos each take a separate copy of the same list, so they can be set
        ' independently.
        For Each combo As ComboBox In {cboRELE1, cboRELE2, cboRELE3, cboRELE4, cboRELE5}
            Liga(combo, reles.Copy)
        Next

        Liga(cboLIBERACAO, Tabela("Livre para todos", "Livre para não cadastrados", "Bloquear não cadastrados"))
        Liga(cboGRAVACAO, Tabela("Gravar todos", "Gravar somente bloqueados", "Gravar somente liberados", "Não gravar registros"))
        Liga(cboREVISTA, Tabela("Desativada", "Liberado não confirmado", "Liberado com relatório"))
        Liga(cboAUTOON, Tabela("Desabilitado", "Entradas", "Saídas"))
        Liga(cboGPRS_RECONEXAO, Tabela("10 minutos", "30 minutos", "1 hora", "6 horas", "12 horas", "24 horas"))

        Liga(cboMENSPADRAO, Tabela("Padrão IU400", "Provisório", "Tecnosistemas"))
        Liga(cboMENSENTRADA, Tabela("Padrão IU400", "Inner", "Provisório", "Tecnosistemas", "Visual"))
        Liga(cboMENSSAIDA, Tabela("Padrão IU400", "Inner", "Provisório", "Tecnosistemas", "Visual"))

        ' cboDIGITOS holds plain strings "1" to "20" rather than a bound table. Its index is the
        ' digit count minus one, CarregaDados finds it by text, and PreparaEstrutura reads it back
        ' with CInt(Text).
        cboDIGITOS.Items.Clear()
        For nr As Integer = 1 To 20
            cboDIGITOS.Items.Add(nr.ToString)
        Next

        ' The processes come from the database ordered by description. The same table feeds all
        ' four event-process combos below.
        Dim processos As DataTable = New Consultas(DLLSessao).RetornaTabela("select id, descricao from processos order by descricao", 0, False)
        ' A blank row with id 0 is put at the top. A stored ProcessoXxxID of 0 then selects an
        ' empty entry, and ValorCombo's fallback of 0 maps back to it.
        Dim vazio As DataRow = processos.NewRow
        vazio("id") = 0
        vazio("descricao") = ""
        processos.Rows.InsertAt(vazio, 0)
        ' The four combos get a copy each, for the same CurrencyManager reason as the relay lists.
        For Each combo As ComboBox In {cboPROC_PORTA_ABERTA, cboPROC_PORTA_ARROMBADA, cboPROC_BOTOEIRA, cboPROC_PORTA_FORCADA}
            combo.DisplayMember = "descricao"
            combo.ValueMember = "id"
            combo.DataSource = processos.Copy
        Next
    End Sub

#End Region

#Region "Configuração <-> tela"

    ''' <summary>
    ''' Assigning a NumericUpDown a value outside Minimum..Maximum throws
    ''' ArgumentOutOfRangeException, so the value is clamped first. With a range of 0 to 99, 150
    ''' becomes 99 and -5 becomes 0.
    ''' </summary>
    Private Sub Valor(ByVal nud As NumericUpDown, ByVal v As Decimal)
        nud.Value = Math.Min(nud.Maximum, Math.Max(nud.Minimum, v))
    End Sub

    ''' <summary>
    ''' Sets one relay's action, contact type and time. NF is always the opposite of NA, so exactly
    ''' one of the pair ends checked.
    ''' </summary>
    Private Sub Rele(ByVal combo As ComboBox, ByVal optNA As RadioButton, ByVal optNF As RadioButton, ByVal nud As NumericUpDown,
                     ByVal acionamento As Integer, ByVal NA As Boolean, ByVal tempo As Integer)
        combo.SelectedValue = acionamento
        optNA.Checked = NA
        optNF.Checked = Not NA
        Valor(nud, tempo)
    End Sub

    ''' <summary>
    ''' The relays string holds one character per list item, and '1' checks that item. With five
    ''' items, "10100" checks items 0 and 2. A shorter string or Nothing leaves the remaining items
    ''' unchecked.
    ''' </summary>
    Private Sub Sensor(ByVal chk As CheckBox, ByVal optPorta As RadioButton, ByVal optBotao As RadioButton, ByVal lista As CheckedListBox,
                       ByVal ativar As Boolean, ByVal porta As Boolean, ByVal reles As String)
        chk.Checked = ativar
        optPorta.Checked = porta
        optBotao.Checked = Not porta
        For i As Integer = 0 To lista.Items.Count - 1
            lista.SetItemChecked(i, reles IsNot Nothing AndAlso reles.Length > i AndAlso reles(i) = "1"c)
        Next
    End Sub

    ''' <summary>
    ''' This is the reverse of Sensor: one '0' or '1' per item in list order. With items 0 and 2 of
    ''' five checked it returns "10100", and an empty list gives "". The result round-trips through
    ''' Sensor.
    ''' </summary>
    Private Function Reles(ByVal lista As CheckedListBox) As String
        Dim texto As String = ""
        For i As Integer = 0 To lista.Items.Count - 1
            texto &= If(lista.GetItemChecked(i), "1", "0")
        Next
        Return texto
    End Function

    ''' <summary>
    ''' Fills the screen from the configuration string of the device (Config.Config).
    ''' </summary>
    Private Sub CarregaDados()
        ' Config.Config is the stored configuration string of the device. objH7X turns it into the
        ' ConfigHenry7x object whose fields are copied onto the controls below.
        Dim c As ConfigHenry7x = objH7X.RetornaConfigEquipamento(Config.Config)

        ' Enum fields are converted to Integer because the combo values are the Integer id column
        ' built by Tabela.
        cboMODO.SelectedValue = CInt(c.ModoComunicacao)
        chk485.Checked = c.Serial485
        txtPORTA.Text = c.PortaTCPIP.ToString
        chkDESATIVAR_ICMP.Checked = c.DesativarICMP
        cboTECLADO.SelectedValue = c.EntradaViaTeclado
        cboLEITOR1.SelectedValue = c.Leitor1
        cboLEITOR2.SelectedValue = c.Leitor2
        cboBIOMETRICO.SelectedValue = c.Leitor3
        ' There is no separate flag for hibernation: a time above zero means it is on.
        ' PreparaEstrutura writes 0 when the box is unchecked, so a time of 0 loads back as
        ' unchecked.
        chkHIBERNACAO.Checked = c.HibernarTempo > 0
        Valor(nudHIBERNACAO, c.HibernarTempo)

        Rele(cboRELE1, optNA1, optNF1, nudTEMPOR1, c.Rele1Acionamento, c.Rele1NA, c.Rele1Tempo)
        Rele(cboRELE2, optNA2, optNF2, nudTEMPOR2, c.Rele2Acionamento, c.Rele2NA, c.Rele2Tempo)
        Rele(cboRELE3, optNA3, optNF3, nudTEMPOR3, c.Rele3Acionamento, c.Rele3NA, c.Rele3Tempo)
        Rele(cboRELE4, optNA4, optNF4, nudTEMPOR4, c.Rele4Acionamento, c.Rele4NA, c.Rele4Tempo)
        Rele(cboRELE5, optNA5, optNF5, nudTEMPOR5, c.Rele5Acionamento, c.Rele5NA, c.Rele5Tempo)
        Sensor(chkSENSOR1, optPORTA1, optBOTAO1, clstSENSOR1, c.Sensor1Ativar, c.Sensor1Porta, c.Sensor1Reles)
        Sensor(chkSENSOR2, optPORTA2, optBOTAO2, clstSENSOR2, c.Sensor2Ativar, c.Sensor2Porta, c.Sensor2Reles)

        cboLIBERACAO.SelectedValue = CInt(c.ControleAcesso)
        cboGRAVACAO.SelectedValue = CInt(c.ModoGravacao)
        cboREVISTA.SelectedValue = c.RevistaTipo
        Valor(nudREVISTA, c.RevistaPercentual)
        chkANTIPASS.Checked = c.AntiPassBack
        chkMODOES.Checked = c.AntiModoEntSai
        ' Same scheme as hibernation: a block time of 0 means the anti-passback time limit is off.
        chkTEMPOBLOQ.Checked = c.AntiTempoBloqueio > 0
        Valor(nudANTIPASS, c.AntiTempoBloqueio)

        optDIGAUTOMATIC.Checked = c.DigitosAutomaticos
        optDIGMANUAL.Checked = Not c.DigitosAutomaticos
        ' FindStringExact returns -1 when the count is not one of "1" to "20". When a match is
        ' selected, cboDIGITOS_SelectedIndexChanged rebuilds lstDIGITOS with that many items. That
        ' rebuild must happen before the loop below marks positions, otherwise the selections
        ' would be cleared.
        cboDIGITOS.SelectedIndex = cboDIGITOS.FindStringExact(c.Digitos.ToString)
        ultimos_digitos_configurado = cboDIGITOS.SelectedIndex
        ' Selecionados holds three characters per chosen digit position ("001004" = 1st and 4th).
        For i As Integer = 0 To lstDIGITOS.Items.Count - 1
            lstDIGITOS.SetSelected(i, c.Selecionados IsNot Nothing AndAlso c.Selecionados.Contains((i + 1).ToString("000")))
        Next
        chkLETRAS.Checked = c.LetrasCrachas
        chkPADRAOD.Checked = c.PadraoD
        chkPADRAOT.Checked = c.PadraoT
        chkOCULTAR_DIG.Checked = c.OcultarDigitos
        chkMASTER.Checked = c.Master
        ' The box is derived from the password being non-empty. Its change handler enables
        ' txtSENHA, and the text is written after it, so the handler cannot blank it.
        chkSENHA.Checked = Not String.IsNullOrEmpty(c.Senha)
        txtSENHA.Text = c.Senha

        chkSINALIZAR.Checked = c.Sinalizar50
        chkINVERTIDA.Checked = c.CatracaInvertida
        chkDUPLO.Checked = c.CatracaDuploAc
        chkVISITANTES.Checked = c.Visitantes
        chkHABILITARFUNCOES.Checked = c.Funcoes
        chkPERIODO.Checked = c.TratarPeriodoBloqueio
        chkSOM_DIGITAR.Checked = c.SomAoDigitar
        chkAMBOSLADOS.Checked = c.LiberarAmbos
        ' Keeps the value read from the configuration before the user can change the box.
        antes_ambos_lados = c.LiberarAmbos
        chkAMBOSLADOS_NAO_VISITANTES.Checked = c.AmbosLadosExcetoVisitantes
        chkAMBOSLADOS_LEITORAS.Checked = c.AmbosLadosLeitoras
        ' CheckedChanged fires only when the value actually changes, so the handler is called
        ' directly to set the dependent boxes' Enabled state. When LiberarAmbos is False, this
        ' call also unchecks the two dependent boxes set just above. It sets alterou_dados, which
        ' is reset at the end.
        chkAMBOSLADOS_CheckedChanged(Nothing, Nothing)

        chkBIOMETRIAONLINE.Checked = c.BiometriaOnline
        chkBLOQUEAR1N.Checked = c.Digitais1p1
        chkLEITORAS.Checked = c.LeitorasNDigitais
        cboAUTOON.SelectedValue = c.AutoOn

        Valor(nudTIMEOUT_PROCESSAMENTO, c.TimeoutProcessamento)
        Valor(nudLATENCIA_OFFLINE, c.LatenciaOffline)
        Valor(nudGPRS_TIMEOUT, c.GPRSTimeoutSincronizacao)
        cboGPRS_RECONEXAO.SelectedValue = CInt(c.GPRSResetConexao)

        cboMENSPADRAO.SelectedValue = c.MSGPadraoEstilo
        txtPADRAOLINHA1.Text = c.MSGPadraoLinha1
        txtPADRAOLINHA2.Text = c.MSGPadraoLinha2
        cboMENSENTRADA.SelectedValue = c.MSGEntradaEstilo
        txtENTRADALINHA1.Text = c.MSGEntradaLinha1
        txtENTRADALINHA2.Text = c.MSGEntradaLinha2
        Valor(nudMENSENTRADA, c.MSGEntradaTempo)
        cboMENSSAIDA.SelectedValue = c.MSGSaidaEstilo
        txtSAIDALINHA1.Text = c.MSGSaidaLinha1
        txtSAIDALINHA2.Text = c.MSGSaidaLinha2
        Valor(nudMENSSAIDA, c.MSGSaidaTempo)

        ' These select by process id; 0 selects the blank row added in Enche_combos.
        cboPROC_PORTA_ABERTA.SelectedValue = c.ProcessoPortaAbertaID
        cboPROC_PORTA_ARROMBADA.SelectedValue = c.ProcessoPortaArrombadaID
        cboPROC_BOTOEIRA.SelectedValue = c.ProcessoBotoeiraID
        cboPROC_PORTA_FORCADA.SelectedValue = c.ProcessoPortaForcadaID

        ' Only the fingerprint models (types 3 and 4) keep the Bio-S tab.
        If Config.Tipo <> 3 AndAlso Config.Tipo <> 4 Then tbcGERAL.TabPages.Remove(tbpBIOMETRIA)
        ' The USB disconnect button is usable only when the device communicates over USB.
        btnDESC_USB.Enabled = Config.TipoComunicacao = TipoComunicacao.USB

        ' The assignments above went through the change handlers, which set the flag. Resetting it
        ' means a freshly loaded screen counts as unchanged.
        alterou_dados = False
    End Sub

    ''' <summary>
    ''' Returns 0 when nothing is selected. 0 is the first entry's id in every Tabela list and the
    ''' id of the blank process row.
    ''' </summary>
    Private Function ValorCombo(ByVal combo As ComboBox) As Integer
        If combo.SelectedValue Is Nothing Then Return 0
        Return CInt(combo.SelectedValue)
    End Function

    ''' <summary>
    ''' Writes the screen into Config.Config; fields the screen does not show keep their values.
    ''' </summary>
    Private Sub PreparaEstrutura()
        ' A fresh object is obtained from the stored string, and each line below overwrites only
        ' the field it names.
        Dim c As ConfigHenry7x = objH7X.RetornaConfigEquipamento(Config.Config)

        c.ModoComunicacao = CType(ValorCombo(cboMODO), ModoCom7x)
        c.Serial485 = chk485.Checked
        ' Val reads the leading number and ignores what follows. "8080abc" gives 8080 and an empty
        ' box gives 0. CInt then rounds the Double, so "80.7" becomes 81.
        c.PortaTCPIP = CInt(Val(txtPORTA.Text))
        c.DesativarICMP = chkDESATIVAR_ICMP.Checked
        c.EntradaViaTeclado = ValorCombo(cboTECLADO)
        c.Leitor1 = ValorCombo(cboLEITOR1)
        c.Leitor2 = ValorCombo(cboLEITOR2)
        c.Leitor3 = ValorCombo(cboBIOMETRICO)
        ' Writing 0 when unchecked is what CarregaDados reads back as hibernation off.
        c.HibernarTempo = If(chkHIBERNACAO.Checked, CInt(nudHIBERNACAO.Value), 0)

        c.Rele1Acionamento = ValorCombo(cboRELE1) : c.Rele1NA = optNA1.Checked : c.Rele1Tempo = CInt(nudTEMPOR1.Value)
        c.Rele2Acionamento = ValorCombo(cboRELE2) : c.Rele2NA = optNA2.Checked : c.Rele2Tempo = CInt(nudTEMPOR2.Value)
        c.Rele3Acionamento = ValorCombo(cboRELE3) : c.Rele3NA = optNA3.Checked : c.Rele3Tempo = CInt(nudTEMPOR3.Value)
        c.Rele4Acionamento = ValorCombo(cboRELE4) : c.Rele4NA = optNA4.Checked : c.Rele4Tempo = CInt(nudTEMPOR4.Value)
        c.Rele5Acionamento = ValorCombo(cboRELE5) : c.Rele5NA = optNA5.Checked : c.Rele5Tempo = CInt(nudTEMPOR5.Value)
        ' Reles turns each sensor's checked relay list into its "1"/"0" string, for example
        ' "01001".
        c.Sensor1Ativar = chkSENSOR1.Checked : c.Sensor1Porta = optPORTA1.Checked : c.Sensor1Reles = Reles(clstSENSOR1)
        c.Sensor2Ativar = chkSENSOR2.Checked : c.Sensor2Porta = optPORTA2.Checked : c.Sensor2Reles = Reles(clstSENSOR2)

        c.ControleAcesso = CType(ValorCombo(cboLIBERACAO), ControleAcesso7x)
        c.ModoGravacao = CType(ValorCombo(cboGRAVACAO), ModoGravacao7x)
        c.RevistaTipo = ValorCombo(cboREVISTA)
        c.RevistaPercentual = CInt(nudREVISTA.Value)
        c.AntiPassBack = chkANTIPASS.Checked
        c.AntiModoEntSai = chkMODOES.Checked
        c.AntiTempoBloqueio = If(chkTEMPOBLOQ.Checked, CInt(nudANTIPASS.Value), 0)

        ' With records still in the device the digit settings keep what was last configured.
        If Not BloquearEnvioDigitos() Then
            c.DigitosAutomaticos = optDIGAUTOMATIC.Checked
            ' Digitos changes only when a count is selected; otherwise the stored value stays.
            If cboDIGITOS.SelectedIndex <> -1 Then c.Digitos = CInt(cboDIGITOS.Text)
            ' Selecionados is rebuilt from scratch. Positions 2 and 5 selected give "002005", and
            ' no selection gives "".
            c.Selecionados = ""
            For i As Integer = 0 To lstDIGITOS.Items.Count - 1
                If lstDIGITOS.GetSelected(i) Then c.Selecionados &= (i + 1).ToString("000")
            Next
        End If
        c.LetrasCrachas = chkLETRAS.Checked
        c.PadraoD = chkPADRAOD.Checked
        c.PadraoT = chkPADRAOT.Checked
        c.OcultarDigitos = chkOCULTAR_DIG.Checked
        c.Master = chkMASTER.Checked
        ' An empty password when unchecked matches CarregaDados, which derives chkSENHA from the
        ' password being non-empty.
        c.Senha = If(chkSENHA.Checked, txtSENHA.Text, "")

        c.Sinalizar50 = chkSINALIZAR.Checked
        c.CatracaInvertida = chkINVERTIDA.Checked
        c.CatracaDuploAc = chkDUPLO.Checked
        c.Visitantes = chkVISITANTES.Checked
        c.Funcoes = chkHABILITARFUNCOES.Checked
        c.TratarPeriodoBloqueio = chkPERIODO.Checked
        c.SomAoDigitar = chkSOM_DIGITAR.Checked
        c.LiberarAmbos = chkAMBOSLADOS.Checked
        c.AmbosLadosExcetoVisitantes = chkAMBOSLADOS_NAO_VISITANTES.Checked
        c.AmbosLadosLeitoras = chkAMBOSLADOS_LEITORAS.Checked

        c.BiometriaOnline = chkBIOMETRIAONLINE.Checked
        c.Digitais1p1 = chkBLOQUEAR1N.Checked
        c.LeitorasNDigitais = chkLEITORAS.Checked
        c.AutoOn = ValorCombo(cboAUTOON)

        c.TimeoutProcessamento = CInt(nudTIMEOUT_PROCESSAMENTO.Value)
        c.LatenciaOffline = CInt(nudLATENCIA_OFFLINE.Value)
        c.GPRSTimeoutSincronizacao = CInt(nudGPRS_TIMEOUT.Value)
        c.GPRSResetConexao = CType(ValorCombo(cboGPRS_RECONEXAO), ResetConexaoGPRS7x)

        c.MSGPadraoEstilo = ValorCombo(cboMENSPADRAO)
        c.MSGPadraoLinha1 = txtPADRAOLINHA1.Text
        c.MSGPadraoLinha2 = txtPADRAOLINHA2.Text
        c.MSGEntradaEstilo = ValorCombo(cboMENSENTRADA)
        c.MSGEntradaLinha1 = txtENTRADALINHA1.Text
        c.MSGEntradaLinha2 = txtENTRADALINHA2.Text
        c.MSGEntradaTempo = CInt(nudMENSENTRADA.Value)
        c.MSGSaidaEstilo = ValorCombo(cboMENSSAIDA)
        c.MSGSaidaLinha1 = txtSAIDALINHA1.Text
        c.MSGSaidaLinha2 = txtSAIDALINHA2.Text
        c.MSGSaidaTempo = CInt(nudMENSSAIDA.Value)

        c.ProcessoPortaAbertaID = ValorCombo(cboPROC_PORTA_ABERTA)
        c.ProcessoPortaArrombadaID = ValorCombo(cboPROC_PORTA_ARROMBADA)
        c.ProcessoBotoeiraID = ValorCombo(cboPROC_BOTOEIRA)
        c.ProcessoPortaForcadaID = ValorCombo(cboPROC_PORTA_FORCADA)

        ' The object is written back only to Config.Config in memory. The device and the database
        ' are updated only by the callers, through EnviaConfiguracoes or SalvaConfig.
        Config.Config = objH7X.RetornaString(c)
    End Sub

#End Region

#Region "Comunicação"

    ''' <summary>
    ''' Runs the communication on a worker thread while the UI thread waits here. It pumps messages
    ''' every 50 ms so the form repaints and the worker's Invoke calls are serviced. It returns only
    ''' after the worker ends, so callers such as btnCONCLUIR_Click act after the operation is over.
    ''' </summary>
    Private Sub Executa(ByVal processo As ThreadStart)
        ' A device class that throws (missing SDK) ends in a message, not in the worker thread.
        Dim th As New Thread(Sub()
                                 Try
                                     processo()
                                 Catch ex As Exception
                                     ' On failure the error is logged and the processing panel is
                                     ' hidden, which lets FormClosing allow the close again. The
                                     ' message is then shown.
                                     GravaErro(ex)
                                     MensagemProcesso(False, "")
                                     MsgBox(ex.Message, MsgBoxStyle.Critical)
                                 End Try
                             End Sub)
        th.Start()
        While th.IsAlive
            Application.DoEvents()
            Thread.Sleep(50)
        End While
    End Sub

    Private Sub btnENVIAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnENVIAR.Click
        ' The screen is written into Config.Config on the UI thread before the worker starts,
        ' because the worker sends that string and must not read the controls itself.
        PreparaEstrutura()
        Executa(AddressOf EnviaConfiguracoes)
    End Sub

    ''' <summary>
    ''' Runs on the worker thread started by Executa. It reaches the controls only through
    ''' MensagemProcesso's Invoke.
    ''' </summary>
    Private Sub EnviaConfiguracoes()
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Enviando configurações", False, False))
        Dim resp As stuRESPOSTA_OFFLINE = objH7X.EnviaConfiguracoes(Config)
        MensagemProcesso(False, "")

        If resp.ErroComunicacao Then
            If cmdCANCELAR.Enabled Then MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' The database keeps what the device accepted.
            Dim equipamento As New Equipamentos(DLLSessao)
            ' The configuration is saved under this device's ID only after a successful send.
            equipamento.SalvaConfig(Config.ID, Config.Config)
            ' Clearing the flag keeps btnCONCLUIR from offering to send the same settings again.
            alterou_dados = False
            MsgBox(DLLSessao.TraduzPalavra("Configurações enviadas com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnRECEBER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRECEBER.Click
        Executa(AddressOf RecebeConfiguracoes)
    End Sub

    Private Sub RecebeConfiguracoes()
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Recebendo configurações", False, False))
        Dim resp As stuRESPOSTA_OFFLINE = objH7X.RecebeConfiguracoes(Config)
        ' AndAlso skips the records check when the receive failed, so no second exchange is
        ' attempted with a device that did not answer.
        Dim existemRegistros As Boolean = Not resp.ErroComunicacao AndAlso objH7X.VerificaExistenciaRegistros(Config)
        MensagemProcesso(False, "")

        If resp.ErroComunicacao Then
            If cmdCANCELAR.Enabled Then MsgBox(resp.MensagemErro, MsgBoxStyle.Critical)
        Else
            ' CarregaDados reads Config.Config and touches controls, so it is marshalled to the UI
            ' thread. The screen shows whatever the receive left in Config.
            Me.Invoke(New dlgCHAMA_SUB_SIMPLES(AddressOf CarregaDados))
            ' The records panel is shown or hidden from the result of VerificaExistenciaRegistros.
            Me.Invoke(New dlgREGISTROSOFF_Visible(AddressOf pnlREGISTROSOFF_Ativar), {existemRegistros})
            MsgBox(DLLSessao.TraduzPalavra("Configurações recebidas com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' If there are unsent changes and the user answers Yes, the full send runs and saves to
        ' the database only if it succeeds. Otherwise the screen is saved to the database without
        ' contacting the device.
        If alterou_dados AndAlso MsgBox(DLLSessao.TraduzPalavra("Algumas configurações foram alteradas, deseja envia-las para o equipamento agora?", False, False), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            btnENVIAR_Click(sender, e)
        Else
            PreparaEstrutura()
            Dim equipamento As New Equipamentos(DLLSessao)
            If Not equipamento.SalvaConfig(Config.ID, Config.Config) Then
                MsgBox(DLLSessao.TraduzPalavra("Não foi possível salvar as configurações do equipamento no sistema", False, False), MsgBoxStyle.Information)
            End If
        End If
        ' When a send ran, Executa has already returned and the processing panel is hidden, so
        ' FormClosing lets the form close.
        Me.Close()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnREC_DIG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnREC_DIG.Click
        Executa(AddressOf RecebeBioS)
    End Sub

    ''' <summary>
    ''' RecebeConfigBioS fills the ConfigBio passed to it. The trackbars are updated on the UI
    ''' thread only when it reports success.
    ''' </summary>
    Private Sub RecebeBioS()
        Dim bio As New ConfigBio
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Recebendo configurações", False, False))
        Dim ok As Boolean = objH7X.RecebeConfigBioS(Config, bio)
        MensagemProcesso(False, "")

        If Not ok Then
            If cmdCANCELAR.Enabled Then MsgBox(DLLSessao.TraduzPalavra("Não foi possível receber as configurações de biometria", False, False), MsgBoxStyle.Critical)
        Else
            Me.Invoke(Sub() MostraBio(bio))
            MsgBox(DLLSessao.TraduzPalavra("Configurações recebidas com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnENVIAR_DIG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnENVIAR_DIG.Click
        Executa(AddressOf EnviaBioS)
    End Sub

    Private Sub EnviaBioS()
        Dim bio As New ConfigBio
        ' The trackbars are read on the UI thread before the device is contacted, because the
        ' worker thread must not touch controls. CondicaoIluminacao is True for the external
        ' lighting option.
        Me.Invoke(Sub()
                      bio.Sensibilidade = trkSENSIBILIDADE.Value
                      bio.QualidadeImagem = trkQUALIDADE.Value
                      bio.Velocidade = trkRAPIDO.Value
                      bio.NivelSeguranca = trkSEGURANCA.Value
                      bio.CondicaoIluminacao = optEXTERNO.Checked
                  End Sub)
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Enviando configurações", False, False))
        Dim ok As Boolean = objH7X.EnviaConfigBioS(Config, bio)
        MensagemProcesso(False, "")

        If Not ok Then
            If cmdCANCELAR.Enabled Then MsgBox(DLLSessao.TraduzPalavra("Não foi possível enviar as configurações de biometria", False, False), MsgBoxStyle.Critical)
        Else
            MsgBox(DLLSessao.TraduzPalavra("Configurações enviadas com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Assigning a TrackBar Value outside Minimum..Maximum throws, so each value is clamped. With a
    ''' maximum of 100, a received 120 shows as 100.
    ''' </summary>
    Private Sub MostraBio(ByVal bio As ConfigBio)
        trkSENSIBILIDADE.Value = Math.Min(trkSENSIBILIDADE.Maximum, Math.Max(trkSENSIBILIDADE.Minimum, bio.Sensibilidade))
        trkQUALIDADE.Value = Math.Min(trkQUALIDADE.Maximum, Math.Max(trkQUALIDADE.Minimum, bio.QualidadeImagem))
        trkRAPIDO.Value = Math.Min(trkRAPIDO.Maximum, Math.Max(trkRAPIDO.Minimum, bio.Velocidade))
        trkSEGURANCA.Value = Math.Min(trkSEGURANCA.Maximum, Math.Max(trkSEGURANCA.Minimum, bio.NivelSeguranca))
        optEXTERNO.Checked = bio.CondicaoIluminacao
        optINTERNO.Checked = Not bio.CondicaoIluminacao
        ' Scroll is raised only when the user moves a bar, not when Value is assigned in code, so
        ' the labels are refreshed by calling the handler directly.
        trk_Scroll(Nothing, Nothing)
    End Sub

    Private Sub btnBIOPADRAO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBIOPADRAO.Click
        ' The device defaults (the same ones the Primme screen uses for its DSP values).
        MostraBio(New ConfigBio With {.Sensibilidade = 55, .NivelSeguranca = 54, .QualidadeImagem = 49, .Velocidade = 51, .CondicaoIluminacao = False})
    End Sub

    ''' <summary>
    ''' All four labels are refreshed whichever bar moved. That lets one handler serve every bar and
    ''' be called with Nothing.
    ''' </summary>
    Private Sub trk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkSENSIBILIDADE.Scroll, trkQUALIDADE.Scroll, trkRAPIDO.Scroll, trkSEGURANCA.Scroll
        lblSENSIBILIDADE.Text = trkSENSIBILIDADE.Value.ToString
        lblQUALIDADE.Text = trkQUALIDADE.Value.ToString
        lblRAPIDO.Text = trkRAPIDO.Value.ToString
        lblSEGURANCA.Text = trkSEGURANCA.Value.ToString
    End Sub

    Private Sub btnFORMATACAO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFORMATACAO.Click
        ' Any answer other than Yes leaves the device untouched.
        If MsgBox(DLLSessao.TraduzPalavra("A formatação apaga os dados gravados no equipamento. Deseja continuar?", False, False), MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Executa(AddressOf FazFormatacao)
    End Sub

    Private Sub cmdVERIFICA_FORM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVERIFICA_FORM.Click
        Executa(AddressOf VerificaFormatacaoAtual)
    End Sub

    ''' <summary>
    ''' VerificaFormatacao fills m with the size of each memory area. The text has one translated
    ''' "label: value" line per area and is shown through Exibe_Format on the UI thread.
    ''' </summary>
    Private Sub VerificaFormatacaoAtual()
        Dim m As New MemoriaHenry7x
        MensagemProcesso(True, DLLSessao.TraduzPalavra("Verificando formatação", False, False))
        Dim ok As Boolean = objH7X.VerificaFormatacao(Config, m)
        MensagemProcesso(False, "")

        If Not ok Then
            If cmdCANCELAR.Enabled Then MsgBox(DLLSessao.TraduzPalavra("Não foi possível verificar a formatação do equipamento", False, False), MsgBoxStyle.Critical)
            Exit Sub
        End If

        Me.Invoke(New dlgEXIBE_FORMAT(AddressOf Exibe_Format),
                  {DLLSessao.TraduzPalavra("Funções", False, False) & ": " & m.Funcoes & vbCrLf &
                   DLLSessao.TraduzPalavra("Feriados", False, False) & ": " & m.Feriados & vbCrLf &
                   DLLSessao.TraduzPalavra("Acionamentos", False, False) & ": " & m.Acionamentos & vbCrLf &
                   DLLSessao.TraduzPalavra("Lista de Acesso", False, False) & ": " & m.ListaAcesso & vbCrLf &
                   DLLSessao.TraduzPalavra("Períodos", False, False) & ": " & m.Periodos & vbCrLf &
                   DLLSessao.TraduzPalavra("Horários", False, False) & ": " & m.Horarios & vbCrLf &
                   DLLSessao.TraduzPalavra("Msg. Específica", False, False) & ": " & m.MsgEspecifica & vbCrLf &
                   DLLSessao.TraduzPalavra("Registros", False, False) & ": " & m.Registros})
    End Sub

    Private Sub cmdFORMAT_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFORMAT_OK.Click
        pnlFORMAT_MSG.Visible = False
    End Sub

#End Region

#Region "Campos"

    ''' <summary>
    ''' Both dependent options are enabled only with the main box checked. Unchecking it also
    ''' unchecks them, so PreparaEstrutura never saves them as True while both-sides release is off.
    ''' </summary>
    Private Sub chkAMBOSLADOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAMBOSLADOS.CheckedChanged
        chkAMBOSLADOS_NAO_VISITANTES.Enabled = chkAMBOSLADOS.Checked
        chkAMBOSLADOS_LEITORAS.Enabled = chkAMBOSLADOS.Checked
        If Not chkAMBOSLADOS.Checked Then
            chkAMBOSLADOS_NAO_VISITANTES.Checked = False
            chkAMBOSLADOS_LEITORAS.Checked = False
        End If
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so switching raises it twice. The result is the same
    ''' because it reads optDIGMANUAL.
    ''' </summary>
    Private Sub optDIG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDIGMANUAL.CheckedChanged, optDIGAUTOMATIC.CheckedChanged
        pnlDIGITOS.Enabled = optDIGMANUAL.Checked
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' The positions list is rebuilt with one item per digit, and this clears any previous
    ''' selection. Picking "4" gives items "1" to "4". An empty text gives Val of 0 and an empty
    ''' list.
    ''' </summary>
    Private Sub cboDIGITOS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDIGITOS.SelectedIndexChanged
        lstDIGITOS.Items.Clear()
        For nr As Integer = 1 To CInt(Val(cboDIGITOS.Text))
            lstDIGITOS.Items.Add(nr.ToString)
        Next
        alterou_dados = True
    End Sub

    ''' <summary>
    ''' Clearing the text when unchecked matches PreparaEstrutura, which saves an empty password in
    ''' that case.
    ''' </summary>
    Private Sub chkSENHA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSENHA.CheckedChanged
        txtSENHA.Enabled = chkSENHA.Checked
        If Not chkSENHA.Checked Then txtSENHA.Text = ""
        alterou_dados = True
    End Sub

    Private Sub Campo_Alterado(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cboMODO.SelectedIndexChanged, cboTECLADO.SelectedIndexChanged, cboLEITOR1.SelectedIndexChanged, cboLEITOR2.SelectedIndexChanged,
        cboBIOMETRICO.SelectedIndexChanged, cboRELE1.SelectedIndexChanged, cboRELE2.SelectedIndexChanged, cboRELE3.SelectedIndexChanged,
        cboRELE4.SelectedIndexChanged, cboRELE5.SelectedIndexChanged, cboLIBERACAO.SelectedIndexChanged, cboGRAVACAO.SelectedIndexChanged,
        cboREVISTA.SelectedIndexChanged, cboAUTOON.SelectedIndexChanged, chk485.CheckedChanged, chkHIBERNACAO.CheckedChanged,
        chkSENSOR1.CheckedChanged, chkSENSOR2.CheckedChanged, chkANTIPASS.CheckedChanged, chkMODOES.CheckedChanged,
        chkTEMPOBLOQ.CheckedChanged, chkMASTER.CheckedChanged, chkINVERTIDA.CheckedChanged, chkDUPLO.CheckedChanged,
        chkVISITANTES.CheckedChanged, chkHABILITARFUNCOES.CheckedChanged, chkPERIODO.CheckedChanged, chkSINALIZAR.CheckedChanged,
        chkBIOMETRIAONLINE.CheckedChanged, chkBLOQUEAR1N.CheckedChanged, chkLEITORAS.CheckedChanged, txtPORTA.TextChanged,
        txtSENHA.TextChanged, nudREVISTA.ValueChanged, nudANTIPASS.ValueChanged, nudHIBERNACAO.ValueChanged,
        nudTEMPOR1.ValueChanged, nudTEMPOR2.ValueChanged, nudTEMPOR3.ValueChanged, nudTEMPOR4.ValueChanged, nudTEMPOR5.ValueChanged,
        lstDIGITOS.SelectedIndexChanged, cboMENSPADRAO.SelectedIndexChanged, cboMENSENTRADA.SelectedIndexChanged, cboMENSSAIDA.SelectedIndexChanged,
        txtPADRAOLINHA1.TextChanged, txtPADRAOLINHA2.TextChanged, txtENTRADALINHA1.TextChanged, txtENTRADALINHA2.TextChanged,
        txtSAIDALINHA1.TextChanged, txtSAIDALINHA2.TextChanged
        ' Any listed control's change marks the form as changed, which makes btnCONCLUIR offer to
        ' send before closing.
        alterou_dados = True
    End Sub

#End Region

#Region "Copiar configurações"

    Private Sub cmdABRIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdABRIR.Click
        Dim clsCON As New Consultas(DLLSessao)
        ' Lists devices of the types in the list other than this one; the @id parameter excludes
        ' the current device.
        clsCON.PreparaSelectComando("select id, descricao from equipamentos where tipo in (0, 1, 3, 4, 7) and id <> @id order by descricao")
        clsCON.Insere_Parametro("@id", Config.ID, Galnelia.DBA.TiposCampos.Inteiro)
        cboEQUIPAMENTO.DisplayMember = "descricao"
        cboEQUIPAMENTO.ValueMember = "id"
        cboEQUIPAMENTO.DataSource = clsCON.RetornaSelectComando
        ' No device starts selected, so btnCOPIAR_OK requires an explicit choice.
        cboEQUIPAMENTO.SelectedIndex = -1
        pnlCOPIAR_ABRIR.BringToFront()
        pnlCOPIAR_ABRIR.Visible = True
    End Sub

    Private Sub btnCOPIAR_CANC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOPIAR_CANC.Click
        pnlCOPIAR_ABRIR.Visible = False
    End Sub

    Private Sub btnCOPIAR_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOPIAR_OK.Click
        If cboEQUIPAMENTO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um equipamento", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The other device's settings are loaded; saving and sending still target this device.
        Config.Config = New Equipamentos(DLLSessao).RetornaConfig(CInt(cboEQUIPAMENTO.SelectedValue))
        ' CarregaDados resets alterou_dados to False, so the flag is set again afterwards. This
        ' leaves the copied settings counted as unsent, and closing will offer to send them.
        CarregaDados()
        pnlCOPIAR_ABRIR.Visible = False
        alterou_dados = True
    End Sub

#End Region

End Class
