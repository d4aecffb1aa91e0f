' Lets the user edit one equipment's MCANet settings and turns them back into the equipment's
' stored configuration string. AbreConfiguracoes fills every list, loads the equipment into
' Config, then CarregaDados decodes Config.Config through objMCANET and copies each field into a
' control. PreparaEstrutura reverses this: it reads the controls into a new McaNetConfig and
' writes objMCANET's string form back to Config.Config. List positions are the stored codes, so
' the item order in Enche_combos must match both directions. The SelectedIndexChanged handlers
' enable or disable dependent controls and set alterou_dados, which CarregaDados clears once
' loading ends.
Imports Galnelia.ControlsNet
Imports Galnelia.Comum.DigiconMCANet
Imports Galnelia.Comum.DigiconMCANet.McaNetConfig

Partial Public Class frmMCANET_CONFIG
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables the control when acao is True and disables it otherwise; no other property is
    ''' touched.
    ''' </summary>
    Private Sub CONTROLE_Ativar(ByVal Controle As Control, ByVal acao As Boolean)

        Controle.Enabled = acao

    End Sub

    ''' <summary>
    ''' Shows or hides the processing panel; the notice text is replaced even when the panel is
    ''' being hidden.
    ''' </summary>
    Private Sub pnlPROCESSANDO_Ativar(ByVal visivel As Boolean,
                                      ByVal mensagem As String)

        pnlPROCESSANDO.Visible = visivel
        lblPROC_AVISO.Text = mensagem

    End Sub

    ''' <summary>
    ''' Safe to call from a worker thread: when InvokeRequired is True it packs both arguments into
    ''' an object array and re-enters itself on the form's thread through Me.Invoke, which blocks
    ''' until that call has run. The re-entered call sees InvokeRequired False and sets the text
    ''' directly.
    ''' </summary>
    Private Sub ControleSetaTexto(ByRef Controle As secTEXT, ByRef Texto As String)

        If Me.InvokeRequired Then

            ' Invoke passes MyParams by position, so element 0 must be the control and element 1
            ' the text, matching this method's parameter order.
            Dim MyDel As New dlgControleSetaTexto(AddressOf ControleSetaTexto)
            Dim MyParams(1) As Object

            MyParams(0) = Controle
            MyParams(1) = Texto

            Me.Invoke(MyDel,
                      MyParams)

        Else

            Controle.Text = Texto

        End If

    End Sub

    Public Sub New()

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pnlPROCESSANDO.Location = New Point(210, 200)
        ' Runs after InitializeComponent so every control already exists when the screen's texts
        ' are translated; the panel position is in form client coordinates.
        DLLSessao.TraduzTela(Me, Nothing, False, False)

    End Sub
    ''' <summary>
    ''' Created with the form and shared by CarregaDados and PreparaEstrutura to convert between the
    ''' configuration string and McaNetConfig.
    ''' </summary>
    Dim objMCANET As Comum.DigiconMCANet = New Comum.DigiconMCANet(DLLSessao)

    Public Sub AbreConfiguracoes(ByVal IDEquipamento As Integer)

        ' Must run first: CarregaDados sets SelectedIndex on every list, and an index beyond an
        ' empty or shorter list throws ArgumentOutOfRangeException.
        Enche_combos()

        Dim objEquip As New Comum.Equipamentos(DLLSessao)
        ' Fills Config for this equipment; CarregaDados reads its Config.Config string next.
        objEquip.LocalizarEquipamento(IDEquipamento, Config)

        CarregaDados()

    End Sub

    Private Sub CarregaDados()

        ' The instance created here is replaced by the object returned on the next line.
        Dim CfgMcda As New McaNetConfig

        CfgMcda = objMCANET.RetornaConfigEquipamento(Config.Config)

        chkUSA_LISTA.Checked = CfgMcda.UtilizaLista

        ' Stored numbers become list positions directly, e.g. TipoComunicacao 1 selects "Online";
        ' a value outside a list's range throws.
        cboMODO.SelectedIndex = CfgMcda.TipoComunicacao
        cboTECLADO.SelectedIndex = CfgMcda.CfgTeclado
        cboBARRAS.SelectedIndex = CfgMcda.CfgBarras
        cboPROXIMIDADE.SelectedIndex = CfgMcda.CfgProximidade
        cboMIFARE.SelectedIndex = CfgMcda.CfgMifare
        cboBIOMETRIA.SelectedIndex = CfgMcda.CfgBiometria

        ' PreparaEstrutura reads this box back with CShort, so the port must stay numeric.
        txtPORTA.Text = CfgMcda.PortaCom.ToString

        ' Setting a trigger list fires its handler, which may disable its state list and reset it
        ' to 0; the state lists are loaded further down for this reason, so the stored state is
        ' not overwritten.
        cboACIO1.SelectedIndex = CfgMcda.Acionamento1Config
        ' A stored time outside the NumericUpDown's Minimum and Maximum makes this assignment
        ' throw ArgumentOutOfRangeException.
        nudTEMPOR1.Value = CfgMcda.Acionamento1Tempo
        cboACIO2.SelectedIndex = CfgMcda.Acionamento2Config
        nudTEMPOR2.Value = CfgMcda.Acionamento2Tempo
        cboRELE.SelectedIndex = CfgMcda.ReleConfig
        nudTEMPOR3.Value = CfgMcda.ReleTempo

        txtSENHA.Text = CfgMcda.SenhaTecnica
        ' The Length is converted to Boolean, so any nonzero length ticks the box; when
        ' TiraZerosEsquerda returns an empty string the box is cleared and the password text
        ' emptied.
        If Comum.modPUBLICO.TiraZerosEsquerda(CfgMcda.SenhaTecnica).Length Then
            chkSENHA.Checked = True
        Else
            chkSENHA.Checked = False
            txtSENHA.Text = ""
        End If

        cboSENSOR1.SelectedIndex = CfgMcda.Sensor1Config
        cboSENSOR2.SelectedIndex = CfgMcda.Sensor2Config

        cboESTADO_ACI1.SelectedIndex = CfgMcda.EstadoAcionamento1
        cboESTADO_ACI2.SelectedIndex = CfgMcda.EstadoAcionamento2
        cboESTADO_RELE.SelectedIndex = CfgMcda.EstadoRele
        cboESTADO_SENSOR1.SelectedIndex = CfgMcda.EstadoSensor1
        cboESTADO_SENSOR2.SelectedIndex = CfgMcda.EstadoSensor2

        ' Each style handler resets its lines first, so the stored text follows the style.
        cboMENSPADRAO.SelectedIndex = CfgMcda.TipoMsgPadrao
        ' For example, a stored TipoMsgPadrao of 2 (Personalizado) reaches style 3, which enables
        ' both lines, so both 16-character halves are loaded; with Desativado both lines stay
        ' disabled and empty.
        CarregaMensagem(CfgMcda.MsgPadrao, txtPADRAOLINHA1, txtPADRAOLINHA2)
        cboMENSENTRADA.SelectedIndex = CfgMcda.TipoMsgEntrada
        CarregaMensagem(CfgMcda.MsgEntrada, txtENTRADALINHA1, txtENTRADALINHA2)
        ' Set after the message text because the time box is independent of the style reset.
        nudMENSENTRADA.Value = CfgMcda.TempoMsgEntrada
        cboMENSSAIDA.SelectedIndex = CfgMcda.TipoMsgSaida
        CarregaMensagem(CfgMcda.MsgSaida, txtSAIDALINHA1, txtSAIDALINHA2)
        nudMENSSAIDA.Value = CfgMcda.TempoMsgSaida

        ' Every assignment above fires handlers that set alterou_dados to True, so it is cleared
        ' last to mark freshly loaded data as unchanged.
        alterou_dados = False

    End Sub

    ''' <summary>
    ''' Builds the configuration from scratch, so every field must be read from a control here or it
    ''' is lost in the string written to Config.Config.
    ''' </summary>
    Private Sub PreparaEstrutura()

        Dim CfgMcda As New McaNetConfig

        CfgMcda.UtilizaLista = chkUSA_LISTA.Checked

        CfgMcda.TipoComunicacao = cboMODO.SelectedIndex
        CfgMcda.CfgTeclado = cboTECLADO.SelectedIndex
        CfgMcda.CfgBarras = cboBARRAS.SelectedIndex
        CfgMcda.CfgProximidade = cboPROXIMIDADE.SelectedIndex
        CfgMcda.CfgMifare = cboMIFARE.SelectedIndex
        CfgMcda.CfgBiometria = cboBIOMETRIA.SelectedIndex

        ' CShort throws InvalidCastException on empty or non-numeric text and OverflowException
        ' outside -32768 to 32767.
        CfgMcda.PortaCom = CShort(txtPORTA.Text)

        CfgMcda.Acionamento1Config = cboACIO1.SelectedIndex
        CfgMcda.Acionamento1Tempo = nudTEMPOR1.Value
        CfgMcda.Acionamento2Config = cboACIO2.SelectedIndex
        CfgMcda.Acionamento2Tempo = nudTEMPOR2.Value
        CfgMcda.ReleConfig = cboRELE.SelectedIndex
        CfgMcda.ReleTempo = nudTEMPOR3.Value

        ' An unticked box stores an empty password whatever the text box still holds.
        If chkSENHA.Checked Then
            CfgMcda.SenhaTecnica = txtSENHA.Text
        Else
            CfgMcda.SenhaTecnica = ""
        End If

        CfgMcda.Sensor1Config = cboSENSOR1.SelectedIndex
        CfgMcda.Sensor2Config = cboSENSOR2.SelectedIndex

        CfgMcda.EstadoAcionamento1 = cboESTADO_ACI1.SelectedIndex
        CfgMcda.EstadoAcionamento2 = cboESTADO_ACI2.SelectedIndex
        CfgMcda.EstadoRele = cboESTADO_RELE.SelectedIndex
        CfgMcda.EstadoSensor1 = cboESTADO_SENSOR1.SelectedIndex
        CfgMcda.EstadoSensor2 = cboESTADO_SENSOR2.SelectedIndex

        CfgMcda.TipoMsgPadrao = cboMENSPADRAO.SelectedIndex
        ' Each line is padded to 16 so the second line starts at position 16, the split
        ' CarregaMensagem uses; e.g. "BEM VINDO" gains 7 spaces. Text in a disabled line, such as
        ' the Matrícula sample, is saved as well.
        CfgMcda.MsgPadrao = txtPADRAOLINHA1.Text.PadRight(16) & txtPADRAOLINHA2.Text.PadRight(16)
        CfgMcda.TipoMsgEntrada = cboMENSENTRADA.SelectedIndex
        CfgMcda.MsgEntrada = txtENTRADALINHA1.Text.PadRight(16) & txtENTRADALINHA2.Text.PadRight(16)
        CfgMcda.TempoMsgEntrada = nudMENSENTRADA.Value
        CfgMcda.TipoMsgSaida = cboMENSSAIDA.SelectedIndex
        CfgMcda.MsgSaida = txtSAIDALINHA1.Text.PadRight(16) & txtSAIDALINHA2.Text.PadRight(16)
        CfgMcda.TempoMsgSaida = nudMENSSAIDA.Value

        ' Only Config.Config changes here; nothing is written to the equipment or the database in
        ' this method.
        Config.Config = objMCANET.RetornaString(CfgMcda)

    End Sub

    ''' <summary>
    ''' The order of each list is the stored code, so inserting or reordering an entry shifts the
    ''' meaning of every saved value; the SelectedIndex values set here are only defaults that
    ''' CarregaDados overwrites.
    ''' </summary>
    Private Sub Enche_combos()

        With cboMODO
            .Items.Clear()
            ' Assigning DataSource replaces the items; the mode names are shown untranslated,
            ' unlike the other lists.
            .DataSource = New Object() {"Offline",
                                        "Online",
                                        "OnOff"}
            .SelectedIndex = 0
        End With


        ' The same four entries serve keyboard, proximity, barcode, biometrics and Mifare; the
        ' first three default to position 2 and the last two to 0.
        With cboTECLADO
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Pergunta E/S", False, False),
                                        DLLSessao.TraduzPalavra("Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Saída", False, False)}
            cboTECLADO.SelectedIndex = 2
        End With

        With cboPROXIMIDADE
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Pergunta E/S", False, False),
                                        DLLSessao.TraduzPalavra("Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Saída", False, False)}
            .SelectedIndex = 2
        End With

        With cboBARRAS
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Pergunta E/S", False, False),
                                        DLLSessao.TraduzPalavra("Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Saída", False, False)}
            .SelectedIndex = 2
        End With

        With cboBIOMETRIA
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Pergunta E/S", False, False),
                                        DLLSessao.TraduzPalavra("Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Saída", False, False)}
            .SelectedIndex = 0
        End With

        With cboMIFARE
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Pergunta E/S", False, False),
                                        DLLSessao.TraduzPalavra("Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Saída", False, False)}
            .SelectedIndex = 0
        End With

        ' Two-entry state lists; their handlers force position 0 whenever the trigger or sensor
        ' makes the state irrelevant.
        With cboESTADO_ACI1
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Normal Aberto", False, False),
                                        DLLSessao.TraduzPalavra("Normal Fechado", False, False)}
            .SelectedIndex = 0
        End With

        With cboESTADO_ACI2
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Normal Aberto", False, False),
                                        DLLSessao.TraduzPalavra("Normal Fechado", False, False)}
            .SelectedIndex = 0
        End With

        With cboESTADO_RELE
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Normal Aberto", False, False),
                                        DLLSessao.TraduzPalavra("Normal Fechado", False, False)}
            .SelectedIndex = 0
        End With

        With cboESTADO_SENSOR1
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Acionado", False, False),
                                        DLLSessao.TraduzPalavra("Desligado", False, False)}
            .SelectedIndex = 0
        End With

        With cboESTADO_SENSOR2
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Acionado", False, False),
                                        DLLSessao.TraduzPalavra("Desligado", False, False)}
            .SelectedIndex = 0
        End With

        ' Seven-entry trigger list shared by both triggers and the relay; the handlers treat
        ' positions 0 and 2 as having no state and 3 to 6 as timed.
        With cboACIO1
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Agenda", False, False),
                                        DLLSessao.TraduzPalavra("Acionado", False, False),
                                        DLLSessao.TraduzPalavra("Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Saída", False, False),
                                        DLLSessao.TraduzPalavra("Ambos", False, False),
                                        DLLSessao.TraduzPalavra("Negado", False, False)}
            .SelectedIndex = 0
        End With

        With cboACIO2
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Agenda", False, False),
                                        DLLSessao.TraduzPalavra("Acionado", False, False),
                                        DLLSessao.TraduzPalavra("Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Saída", False, False),
                                        DLLSessao.TraduzPalavra("Ambos", False, False),
                                        DLLSessao.TraduzPalavra("Negado", False, False)}
            .SelectedIndex = 0
        End With

        With cboRELE
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Agenda", False, False),
                                        DLLSessao.TraduzPalavra("Acionado", False, False),
                                        DLLSessao.TraduzPalavra("Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Saída", False, False),
                                        DLLSessao.TraduzPalavra("Ambos", False, False),
                                        DLLSessao.TraduzPalavra("Negado", False, False)}
            .SelectedIndex = 0
        End With

        ' Only the word "Acionamento" is translated; the " 1" and " 2" suffixes are appended after
        ' translation.
        With cboSENSOR1
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Catraca Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Catraca Saída", False, False),
                                        DLLSessao.TraduzPalavra("Acionamento", False, False) + " 1",
                                        DLLSessao.TraduzPalavra("Acionamento", False, False) + " 2",
                                        DLLSessao.TraduzPalavra("Relé", False, False)}
            .SelectedIndex = 0
        End With

        With cboSENSOR2
            .Items.Clear()
            .DataSource = New Object() {DLLSessao.TraduzPalavra("Desativado", False, False),
                                        DLLSessao.TraduzPalavra("Catraca Entrada", False, False),
                                        DLLSessao.TraduzPalavra("Catraca Saída", False, False),
                                        DLLSessao.TraduzPalavra("Acionamento", False, False) + " 1",
                                        DLLSessao.TraduzPalavra("Acionamento", False, False) + " 2",
                                        DLLSessao.TraduzPalavra("Relé", False, False)}
            .SelectedIndex = 0
        End With

        ' These three lists use Items.Add instead of DataSource; the default list has three
        ' entries and the entry and exit lists five each.
        With cboMENSPADRAO
            .Items.Add(DLLSessao.TraduzPalavra("Desativado", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Data", False, False) + " / " + DLLSessao.TraduzPalavra("Hora", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Personalizado", False, False))
            ' Position 1 here is Data / Hora, which the handler sends to MudaEstiloMensagem as
            ' style 2.
            .SelectedIndex = 1
        End With

        With cboMENSENTRADA
            .Items.Add(DLLSessao.TraduzPalavra("Desativado", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Matrícula", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Data", False, False) + " / " + DLLSessao.TraduzPalavra("Hora", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Personalizado", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Saudação", False, False))
            .SelectedIndex = 1
        End With

        With cboMENSSAIDA
            .Items.Add(DLLSessao.TraduzPalavra("Desativado", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Matrícula", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Data", False, False) + " / " + DLLSessao.TraduzPalavra("Hora", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Personalizado", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Saudação", False, False))
            .SelectedIndex = 1
        End With

    End Sub

    Private Sub cboACIO1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboACIO1.SelectedIndexChanged

        alterou_dados = True

        ' Positions 0 (Desativado) and 2 (Acionado) disable the state list and reset it to Normal
        ' Aberto. Positions 3 to 6 enable the timer, so Agenda (1) enables the state list but
        ' leaves the timer disabled.
        If cboACIO1.SelectedIndex = 0 Or cboACIO1.SelectedIndex = 2 Then
            Me.cboESTADO_ACI1.Enabled = False
            Me.cboESTADO_ACI1.SelectedIndex = 0
        Else
            Me.cboESTADO_ACI1.Enabled = True
        End If

        If cboACIO1.SelectedIndex >= 3 And cboACIO1.SelectedIndex <= 6 Then
            nudTEMPOR1.Enabled = True
        Else
            nudTEMPOR1.Enabled = False
        End If

    End Sub

    Private Sub cboACIO2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboACIO2.SelectedIndexChanged

        alterou_dados = True

        ' Same rules as the first trigger, applied to the second trigger's state list and timer.
        If cboACIO2.SelectedIndex = 0 Or cboACIO2.SelectedIndex = 2 Then
            Me.cboESTADO_ACI2.Enabled = False
            Me.cboESTADO_ACI2.SelectedIndex = 0
        Else
            Me.cboESTADO_ACI2.Enabled = True
        End If

        If cboACIO2.SelectedIndex >= 3 And cboACIO2.SelectedIndex <= 6 Then
            nudTEMPOR2.Enabled = True
        Else
            nudTEMPOR2.Enabled = False
        End If

    End Sub

    Private Sub cboRELE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRELE.SelectedIndexChanged

        alterou_dados = True

        ' Same rules as the triggers, applied to the relay's state list and its timer nudTEMPOR3.
        If cboRELE.SelectedIndex = 0 Or cboRELE.SelectedIndex = 2 Then
            Me.cboESTADO_RELE.Enabled = False
            Me.cboESTADO_RELE.SelectedIndex = 0
        Else
            Me.cboESTADO_RELE.Enabled = True
        End If

        If cboRELE.SelectedIndex >= 3 And cboRELE.SelectedIndex <= 6 Then
            nudTEMPOR3.Enabled = True
        Else
            nudTEMPOR3.Enabled = False
        End If

    End Sub

    Private Sub cboSENSOR1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSENSOR1.SelectedIndexChanged
        ' Only Desativado disables the state list; every other sensor use lets the user choose
        ' Acionado or Desligado.
        If cboSENSOR1.SelectedIndex = 0 Then
            cboESTADO_SENSOR1.Enabled = False
            cboESTADO_SENSOR1.SelectedIndex = 0
        Else
            cboESTADO_SENSOR1.Enabled = True
        End If

        alterou_dados = True

    End Sub

    Private Sub cboSENSOR2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSENSOR2.SelectedIndexChanged
        If cboSENSOR2.SelectedIndex = 0 Then
            cboESTADO_SENSOR2.Enabled = False
            cboESTADO_SENSOR2.SelectedIndex = 0
        Else
            cboESTADO_SENSOR2.Enabled = True
        End If

        alterou_dados = True

    End Sub

    ''' <summary>
    ''' The default list has no Matrícula, so its Data / Hora and Personalizado are the entry
    ''' list's positions 2 and 3.
    ''' </summary>
    Private Sub cboMENSPADRAO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMENSPADRAO.SelectedIndexChanged
        ' For example, Personalizado at position 2 becomes style 3 and Desativado stays 0, so this
        ' list never reaches style 1.
        MudaEstiloMensagem(If(cboMENSPADRAO.SelectedIndex > 0, cboMENSPADRAO.SelectedIndex + 1, 0), txtPADRAOLINHA1, txtPADRAOLINHA2)
    End Sub

    Private Sub cboMENSENTRADA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMENSENTRADA.SelectedIndexChanged
        MudaEstiloMensagem(cboMENSENTRADA.SelectedIndex, txtENTRADALINHA1, txtENTRADALINHA2)
    End Sub

    Private Sub cboMENSSAIDA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMENSSAIDA.SelectedIndexChanged
        MudaEstiloMensagem(cboMENSSAIDA.SelectedIndex, txtSAIDALINHA1, txtSAIDALINHA2)
    End Sub

    ''' <summary>
    ''' As frmH6XCONFIG does: both lines are reset, then each style of the entry list (Desativado,
    ''' Matrícula, Data / Hora, Personalizado, Saudação) enables the lines it uses. Matrícula and
    ''' Data / Hora show a sample in the first line; Saudação leaves it to the device.
    ''' </summary>
    Private Sub MudaEstiloMensagem(ByVal Estilo As Integer, ByVal Linha1 As TextBox, ByVal Linha2 As TextBox)
        ' Set on every style change, including those made while CarregaDados loads, which is why
        ' that method clears it at the end.
        alterou_dados = True

        Linha1.Enabled = False
        Linha1.Clear()
        Linha2.Enabled = (Estilo > 0)
        Linha2.Clear()

        Select Case Estilo
            ' Produces fifteen zeros followed by 1, filling the 16-character width of one line.
            Case 1 : Linha1.Text = "1".PadLeft(16, "0"c)
            ' With a three-letter day abbreviation the pattern gives exactly 16 characters, one
            ' full display line.
            Case 2 : Linha1.Text = Now.ToString("HH:mm  ddd dd/MM")
            Case 3 : Linha1.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Puts the stored 32 characters into the lines the chosen style leaves open.
    ''' </summary>
    Private Sub CarregaMensagem(ByVal Mensagem As String, ByVal Linha1 As TextBox, ByVal Linha2 As TextBox)
        Mensagem = Mensagem.PadRight(32)
        ' TrimEnd removes the spaces PreparaEstrutura added when padding each line to 16, so the
        ' boxes show only the typed text.
        If Linha1.Enabled Then Linha1.Text = Mensagem.Substring(0, 16).TrimEnd
        If Linha2.Enabled Then Linha2.Text = Mensagem.Substring(16, 16).TrimEnd
    End Sub

End Class
