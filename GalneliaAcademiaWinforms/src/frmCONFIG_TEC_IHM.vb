' Edits the configuration of one piece of equipment. AbreConfiguracoes loads the equipment record
' into stuEquip and fills the controls, every change handler raises _alterou, and RetornaEstrutura
' reads the controls back into a stuConfiguracoes. Salva_Configs serializes that structure into
' the record and stores it. Envia_Configs also pushes it to the equipment on a worker thread,
' which connects and sends the configuration, the date and time and the two messages. A side panel
' can load another equipment's stored configuration into the controls through
' _id_equipamento_temp; saving then writes it under the current equipment. stuEquip and stuConfig
' are shared between the UI thread and that worker.
Imports Galnelia.Comum
Imports Galnelia.Comum.TecnibraTCAIHM

Public Class frmCONFIG_TEC_IHM

    ''' <summary>
    ''' Target equipment: set only when AbreConfiguracoes runs with _id_equipamento_temp at 0, and
    ''' used for saving, sending and excluding itself from the copy list.
    ''' </summary>
    Dim _id_equipamento As Integer
    ''' <summary>
    ''' Dirty flag raised by the change handlers and cleared after loading or when sending starts;
    ''' closing through btnEnviarConfig only prompts and saves while it is True.
    ''' </summary>
    Dim _alterou As Boolean = False
    ''' <summary>
    ''' Equipment record; ProcessaEnviarConfig reloads it from the database on the worker thread
    ''' before connecting.
    ''' </summary>
    Dim stuEquip As New Galnelia.Comum.Equipamentos.stuEQUIPAMENTO
    ''' <summary>
    ''' Last structure built by Salva_Configs, read by the worker thread when sending, so
    ''' Salva_Configs must run before that thread starts.
    ''' </summary>
    Dim stuConfig As Galnelia.Comum.TecnibraTCAIHM.stuConfiguracoes

    ''' <summary>
    ''' Nonzero only inside btnCOPIAR_OK_Click, so AbreConfiguracoes reads another equipment's
    ''' record while keeping _id_equipamento as the target.
    ''' </summary>
    Private _id_equipamento_temp As Integer

    Private Sub frmCONFIG_TEC_IHM_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        ' Places the processing panel in the middle of the form; Envia_Configs shows it while
        ' sending.
        CentralizaObjeto(pnlPROCESSANDO, Me)

    End Sub

    ''' <summary>
    ''' Loads a record and fills the controls; called from outside for the target equipment and from
    ''' btnCOPIAR_OK_Click for a copy source.
    ''' </summary>
    Public Sub AbreConfiguracoes(ByVal idEquipamento As Integer)

        Dim objEquip As New Equipamentos(DLLSessao)

        ' With no copy in progress the argument becomes the target; during a copy the source
        ' record fills stuEquip but _id_equipamento stays unchanged.
        If _id_equipamento_temp = 0 Then

            _id_equipamento = idEquipamento
            objEquip.LocalizarEquipamento(idEquipamento, stuEquip)

        Else

            objEquip.LocalizarEquipamento(_id_equipamento_temp, stuEquip)

        End If

        CarregaDados()

        ' Cleared after loading so the form starts unchanged; btnCOPIAR_OK_Click raises it again
        ' afterwards so a copied configuration counts as a change.
        _alterou = False

    End Sub

    ''' <summary>
    ''' Maps every control onto a new stuConfiguracoes; fields whose condition fails keep the
    ''' structure's default values.
    ''' </summary>
    Private Function RetornaEstrutura() As TecnibraTCAIHM.stuConfiguracoes

        Dim conf As New stuConfiguracoes

        With conf

            ' For each reader combo, index 0 means disabled and any other index enables the reader
            ' with direction index minus 1, e.g. "Ambos os lados" at index 3 gives Habilitado and
            ' direction 2. At index 0 the direction field keeps its default.
            If cboSentidoTeclado.SelectedIndex <> 0 Then .Leitor_Teclado = tHabilita.Habilitado Else .Leitor_Teclado = tHabilita.Desabilitado
            If cboSentidoTeclado.SelectedIndex <> 0 Then .Sentido_Teclado = cboSentidoTeclado.SelectedIndex - 1

            If cboSentidoBarras.SelectedIndex <> 0 Then .Leitor_Barras = tHabilita.Habilitado Else .Leitor_Barras = tHabilita.Desabilitado
            ' In the turnstile list, index 4 "Controlado" yields Sentido_Barras 3.
            If cboSentidoBarras.SelectedIndex <> 0 Then .Sentido_Barras = cboSentidoBarras.SelectedIndex - 1

            If cboSentidoProximidade.SelectedIndex <> 0 Then .Leitor_Proximidade = tHabilita.Habilitado Else .Leitor_Proximidade = tHabilita.Desabilitado
            If cboSentidoProximidade.SelectedIndex <> 0 Then .Sentido_Proximidade = cboSentidoProximidade.SelectedIndex - 1

            If cboSentidoBiometria.SelectedIndex <> 0 Then .Leitor_Biometrico = tHabilita.Habilitado Else .Leitor_Biometrico = tHabilita.Desabilitado
            If cboSentidoBiometria.SelectedIndex <> 0 Then .Sentido_Biometrico = cboSentidoBiometria.SelectedIndex - 1

            If chkInvertida.Checked Then .Sentido_Giro_Entrada = tSentido_Giro_Entrada.Esquerda_para_direita Else .Sentido_Giro_Entrada = tSentido_Giro_Entrada.Direita_Para_Esquerda

            .Padrao_Codigo_Barras = cboPadraoBarras.SelectedIndex

            .Quantidade_Digitos = numNumeroDigitos.Value

            .Senha_Equipamento = txtSenha.Text

            .Bloquear_Braco_Quando_Conexao_Inoperante = cboSemConexao.SelectedIndex

            .Bloquear_Braco_Quando_Memoria_Cheia = cboMemoriaCheia.SelectedIndex

            .Tempo_Acesso_Sem_Conexao = numTempoAcessoOff.Value

            .MensagemVirada1 = txtMSG1.Text
            .MensagemVirada2 = txtMSG2.Text
            '
            .Usa_Urna = chkUrna.Checked
            .TempoUrna = nudURNA.Value
            '
            .Tipo_Equipamento = cboPLACA.SelectedIndex
            '
            .Sensor_Porta_Aberta = cboPortaPrincipal.SelectedIndex
            .Sensor_Porta2_Aberta = cboPortaSecundaria.SelectedIndex
            .Modelo_Fechadura = cboMODELO_FECHADURA.SelectedIndex
            .Tempo_Aviso_Porta_Aberta = nudTEMPO_FECHADURA_ABERTA.Value
            ' A zero warning time is stored as 1, so the door-open warning time is at least 1.
            If .Tempo_Aviso_Porta_Aberta = 0 Then .Tempo_Aviso_Porta_Aberta = 1
            '
            If chkBIO_ONLINE.Checked Then
                If cboBIO_ON_MODO.SelectedIndex = 1 Then
                    .BiometriaOnline = tBiometriaOnline.UmPraUm
                Else
                    .BiometriaOnline = tBiometriaOnline.UmPraN
                End If

            Else
                .BiometriaOnline = tBiometriaOnline.Desativada
            End If
            .HabCofreBurro = chkHAB_COFRE_BURRO.Checked
            .TempoAguardoResposta = numTEMPO_AGUARDO_RESPOSTA.Value
            .ManterBracoLiberado = cboBRACO_LIBERADO.SelectedIndex
            .HabLeitorProximidade2 = chkHAB_LEITOR_PROXI_2.Checked
            ' Indices 0, 1 and 2 map to "E", "S" and "I"; with no selection (-1) the field keeps
            ' its default.
            Select Case cboSENTIDO_LEITOR_PROX_2.SelectedIndex
                Case 0 : .SentidoLeitorProximidade2 = "E"
                Case 1 : .SentidoLeitorProximidade2 = "S"
                Case 2 : .SentidoLeitorProximidade2 = "I"
            End Select

            .HabSensorCofre = chkHAB_SENSOR_COFRE.Checked

        End With

        Return conf

    End Function

    Private Sub Ganha_Foco_Senha(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSenha.GotFocus

        ' Selecting all on focus makes typed text replace the current password.
        txtSenha.SelectAll()

    End Sub

    ''' <summary>
    ''' Rebuilds the option lists to match the hardware type and resets them to defaults; called
    ''' from cboPLACA_SelectedIndexChanged.
    ''' </summary>
    Private Sub Ajusta_Combos()


        ' Index 0 gets the turnstile labels; every other index, including -1, gets the door
        ' labels. RetornaEstrutura reads positions only, so both lists map to the same values.
        If cboPLACA.SelectedIndex = 0 Then

            'Catraca
            cboSentidoTeclado.Items.Clear()
            cboSentidoTeclado.Items.Add("Desativado")
            cboSentidoTeclado.Items.Add("Entrada")
            cboSentidoTeclado.Items.Add("Saída")
            cboSentidoTeclado.Items.Add("Ambos os lados")
            cboSentidoTeclado.SelectedIndex = 3

            cboSentidoBarras.Items.Clear()
            cboSentidoBarras.Items.Add("Desativado")
            cboSentidoBarras.Items.Add("Entrada")
            cboSentidoBarras.Items.Add("Saída")
            cboSentidoBarras.Items.Add("Ambos os lados")
            cboSentidoBarras.Items.Add("Controlado")
            cboSentidoBarras.SelectedIndex = 3

            cboSentidoBiometria.Items.Clear()
            cboSentidoBiometria.Items.Add("Desativado")
            cboSentidoBiometria.Items.Add("Entrada")
            cboSentidoBiometria.Items.Add("Saída")
            cboSentidoBiometria.Items.Add("Ambos os lados")
            ' Setting index 0 after the clear fires cboSentidoBiometria_SelectedIndexChanged,
            ' which unchecks and disables chkBIO_ONLINE.
            cboSentidoBiometria.SelectedIndex = 0

            cboSentidoProximidade.Items.Clear()
            cboSentidoProximidade.Items.Add("Desativado")
            cboSentidoProximidade.Items.Add("Entrada")
            cboSentidoProximidade.Items.Add("Saída")
            cboSentidoProximidade.Items.Add("Ambos os lados")
            cboSentidoProximidade.SelectedIndex = 0

        Else

            'Fechadura
            cboSentidoTeclado.Items.Clear()
            cboSentidoTeclado.Items.Add("Desativado")
            cboSentidoTeclado.Items.Add("Porta Principal")
            cboSentidoTeclado.Items.Add("Porta Secundária")
            cboSentidoTeclado.Items.Add("Portas Primária e Secundária")
            cboSentidoTeclado.SelectedIndex = 3

            cboSentidoBarras.Items.Clear()
            cboSentidoBarras.Items.Add("Desativado")
            cboSentidoBarras.Items.Add("Porta Principal")
            cboSentidoBarras.Items.Add("Porta Secundária")
            cboSentidoBarras.Items.Add("Portas Primária e Secundária")
            cboSentidoBarras.SelectedIndex = 3

            cboSentidoBiometria.Items.Clear()
            cboSentidoBiometria.Items.Add("Desativado")
            cboSentidoBiometria.Items.Add("Porta Principal")
            cboSentidoBiometria.Items.Add("Porta Secundária")
            cboSentidoBiometria.Items.Add("Portas Primária e Secundária")
            cboSentidoBiometria.SelectedIndex = 0

            cboSentidoProximidade.Items.Clear()
            cboSentidoProximidade.Items.Add("Desativado")
            cboSentidoProximidade.Items.Add("Porta Principal")
            cboSentidoProximidade.Items.Add("Porta Secundária")
            cboSentidoProximidade.Items.Add("Portas Primária e Secundária")
            cboSentidoProximidade.SelectedIndex = 0

        End If

        '------------

        'Item de segurança 
        cboBRACO_LIBERADO.Items.Clear()
        cboBRACO_LIBERADO.Items.Add("Desativado")
        cboBRACO_LIBERADO.Items.Add("Entrada")
        cboBRACO_LIBERADO.Items.Add("Saída")
        cboBRACO_LIBERADO.Items.Add("Ambos os lados")
        cboBRACO_LIBERADO.SelectedIndex = 0

        '------------

        'Leitor proximidade 2
        Dim idxProx2 As Integer = cboSENTIDO_LEITOR_PROX_2.SelectedIndex
        ' The list is rebuilt with the same three entries, so the saved index idxProx2 is restored
        ' afterwards; -1 stays unselected.
        cboSENTIDO_LEITOR_PROX_2.Items.Clear()
        cboSENTIDO_LEITOR_PROX_2.Items.Add("Entrada")
        cboSENTIDO_LEITOR_PROX_2.Items.Add("Saída")
        cboSENTIDO_LEITOR_PROX_2.Items.Add("Ambos os lados")
        cboSENTIDO_LEITOR_PROX_2.SelectedIndex = idxProx2

        '-----------

        'Biometria online
        cboBIO_ON_MODO.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Persists the current controls under the target id. The serialized text goes into
    ''' stuEquip.Config and the structure into stuConfig for a later send.
    ''' </summary>
    Private Sub Salva_Configs()
        Dim objEquip As New Equipamentos(DLLSessao)
        Dim conf As TecnibraTCAIHM.stuConfiguracoes

        conf = RetornaEstrutura()
        stuEquip.Config = RetornaStringConfig(conf)

        stuConfig = conf

        ' Saves under _id_equipamento even after a copy, so the source equipment's record is never
        ' written here.
        If objEquip.SalvaConfig(_id_equipamento, stuEquip.Config) = False Then MsgBox(DLLSessao.TraduzPalavra("Não foi possível salvar as configurações do equipamento no sistema") & ". " & DLLSessao.TraduzPalavra("Verifique as configurações escolhidas antes de salvar") & ".", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Close button: when something changed, asks whether to send. Envia_Configs clears _alterou
    ''' and saves, so the next line saves only when the user declined.
    ''' </summary>
    Private Sub btnEnviarConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviarConfig.Click

        If _alterou = True Then

            If MsgBox(DLLSessao.TraduzPalavra("Algumas configurações foram alteradas, deseja envia-las para o equipamento agora") & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Envia_Configs()

        End If

        If _alterou = True Then Salva_Configs()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Sends on a worker thread while keeping the form responsive. The flag is cleared first, so a
    ''' later close does not prompt again.
    ''' </summary>
    Private Sub Envia_Configs()

        _alterou = False

        btnENVIAR.Enabled = False
        btnEnviarConfig.Enabled = False

        pnlPROCESSANDO.Visible = True
        btnEnviarConfig.Enabled = False

        ' Paints the processing panel and disables the buttons before the blocking work begins, so
        ' the click cannot be repeated.
        pnlPROCESSANDO.Refresh()
        Application.DoEvents()

        ' Must precede the thread start, because the worker reads stuConfig.
        Salva_Configs()

        Dim thrProcessa As New Threading.Thread(AddressOf ProcessaEnviarConfig)
        thrProcessa.Start()

        ' Pumps window messages until the worker finishes, so the form keeps repainting while this
        ' method waits; Join then returns at once.
        While thrProcessa.IsAlive

            Application.DoEvents()

        End While

        thrProcessa.Join()

        pnlPROCESSANDO.Visible = False
        btnENVIAR.Enabled = True
        btnEnviarConfig.Enabled = True

    End Sub

    ''' <summary>
    ''' Worker-thread body. It reloads the target record so the connection uses the stored equipment
    ''' data, then connects and sends.
    ''' </summary>
    Private Sub ProcessaEnviarConfig()
        Dim Conexao As New TecnibraTCAIHM(DLLSessao)
        Dim ok As Boolean
        Dim objEquipTemp As New Equipamentos(DLLSessao)

        objEquipTemp.LocalizarEquipamento(_id_equipamento, stuEquip)

        Conexao.InformaEquipamento(stuEquip)

        Conexao.Conectar()

        ' Each step runs only if the previous one returned True, and any failure shows the same
        ' connection message; Desconectar runs after both outcomes.
        ok = Conexao.EnviaConfiguracoes(stuConfig)

        If ok Then
            ok = Conexao.EnviarDataHora
            If ok Then ok = Conexao.MensagemVirada(stuConfig.MensagemVirada1, stuConfig.MensagemVirada2)
        End If

        If ok Then
            MessageBox.Show(DLLSessao.TraduzPalavra("Configurações envidas com êxito") & ".", NomePrograma, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MsgBox(DLLSessao.TraduzPalavra("Não foi possível conectar ao equipamento"), MsgBoxStyle.Exclamation)
        End If
        Conexao.Desconectar()
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click

        Me.Close()

    End Sub

    Private Sub cboSentidoTeclado_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSentidoTeclado.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub cboSentidoBarras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSentidoBarras.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub cboSentidoBiometria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSentidoBiometria.SelectedIndexChanged

        If cboSentidoBiometria.SelectedIndex = 0 Then
            chkBIO_ONLINE.Checked = False
            chkBIO_ONLINE.Enabled = False
        Else
            chkBIO_ONLINE.Enabled = True
        End If

        _alterou = True
    End Sub

    Private Sub cboSentidoProximidade_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSentidoProximidade.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub cboMemoriaCheia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMemoriaCheia.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub numTempoAcessoOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numTempoAcessoOff.ValueChanged
        _alterou = True
    End Sub

    Private Sub chkInvertida_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvertida.CheckedChanged
        _alterou = True
    End Sub

    Private Sub cboPadraoBarras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPadraoBarras.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub numNumeroDigitos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numNumeroDigitos.ValueChanged
        _alterou = True
    End Sub

    Private Sub txtSenha_TextChaged() Handles txtSenha.TextChanged
        _alterou = True
    End Sub

    Private Sub cboSemConexao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSemConexao.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub txtMSG1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMSG1.TextChanged
        _alterou = True
    End Sub

    Private Sub txtMSG2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMSG2.TextChanged
        _alterou = True
    End Sub

    Private Sub btnENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENVIAR.Click

        Envia_Configs()

    End Sub

    ''' <summary>
    ''' Fills the copy-source combo with type-12 equipment other than the target, ordered by
    ''' description, and shows the panel.
    ''' </summary>
    Private Sub Outras_Configs()
        Dim objCons As New Consultas(DLLSessao)

        ' The bound source is removed before Items.Clear, because WinForms does not allow editing
        ' Items while DataSource is set.
        cboEQUIPAMENTO.DataSource = Nothing
        cboEQUIPAMENTO.Items.Clear()

        With cboEQUIPAMENTO

            .DataSource = objCons.RetornaTabela("select id, descricao from equipamentos where tipo = 12 and id <> " & _id_equipamento & " order by descricao")
            .ValueMember = "id"
            .DisplayMember = "descricao"

        End With

        ' Starts with no selection so btnCOPIAR_OK_Click can detect when the user has not picked
        ' one.
        cboEQUIPAMENTO.SelectedIndex = -1

        pnlCOPIAR_ABRIR.Visible = True

    End Sub

    Private Sub btnCOPIAR_CANC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOPIAR_CANC.Click

        pnlCOPIAR_ABRIR.Visible = False

    End Sub

    ''' <summary>
    ''' Copies another equipment's stored configuration into the controls without changing the
    ''' target.
    ''' </summary>
    Private Sub btnCOPIAR_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOPIAR_OK.Click

        If cboEQUIPAMENTO.SelectedIndex = -1 Then

            MsgBox(DLLSessao.TraduzPalavra("Você deve selecionar um equipamento corretamente"), MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        ' Set before AbreConfiguracoes so it loads the chosen record instead of retargeting the
        ' form, and reset to 0 afterwards so later loads behave normally.
        _id_equipamento_temp = cboEQUIPAMENTO.SelectedValue
        Me.Cursor = Cursors.WaitCursor
        btnCOPIAR_OK.Enabled = False

        AbreConfiguracoes(cboEQUIPAMENTO.SelectedValue)

        _id_equipamento_temp = 0

        _alterou = True
        btnCOPIAR_OK.Enabled = True
        Me.Cursor = Cursors.Default
        pnlCOPIAR_ABRIR.Visible = False

    End Sub

    Private Sub btnABRIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABRIR.Click

        Outras_Configs()
        ' Outras_Configs already shows the panel; this moves it to a fixed spot on the form.
        pnlCOPIAR_ABRIR.Location = New System.Drawing.Point(347, 49)
        pnlCOPIAR_ABRIR.Visible = True

    End Sub

    ''' <summary>
    ''' Clearing the text fires txtSenha's TextChanged handler, which marks the form changed; an
    ''' empty password is then stored.
    ''' </summary>
    Private Sub chkSemSenha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSemSenha.CheckedChanged

        If chkSemSenha.Checked Then

            txtSenha.Enabled = False
            txtSenha.Text = ""

        Else

            txtSenha.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' With the urn on, barcode reading is forced to "Desativado" and locked, and the urn time is
    ''' at least 1. Turning it off zeroes the time and unchecks the safe sensor. These assignments
    ''' fire their own change handlers.
    ''' </summary>
    Private Sub chkUrna_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUrna.CheckedChanged

        _alterou = True

        If chkUrna.Checked Then
            cboSentidoBarras.SelectedIndex = 0
            cboSentidoBarras.Enabled = False
            Label3.Enabled = True
            nudURNA.Enabled = True
            chkHAB_SENSOR_COFRE.Enabled = True
            If nudURNA.Value = 0 Then nudURNA.Value = 1
        Else
            cboSentidoBarras.Enabled = True
            Label3.Enabled = False
            nudURNA.Enabled = False
            chkHAB_SENSOR_COFRE.Enabled = False
            chkHAB_SENSOR_COFRE.Checked = False
            nudURNA.Value = 0
        End If

    End Sub

    Private Sub nudURNA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudURNA.ValueChanged
        _alterou = True
    End Sub

    ''' <summary>
    ''' Index 1 selects the door-lock mode: door controls are enabled, while the reversed-rotation
    ''' and urn options are cleared and locked. Unchecking chkUrna runs its handler, which
    ''' re-enables barcode direction. Ajusta_Combos then replaces the reader lists and their
    ''' defaults.
    ''' </summary>
    Private Sub cboPLACA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPLACA.SelectedIndexChanged

        If cboPLACA.SelectedIndex = 1 Then
            chkInvertida.Enabled = False
            chkUrna.Enabled = False
            chkInvertida.Checked = False
            chkUrna.Checked = False
            cboPortaPrincipal.Enabled = True
            cboPortaSecundaria.Enabled = True
            cboMODELO_FECHADURA.Enabled = True
            nudTEMPO_FECHADURA_ABERTA.Enabled = True
        Else
            chkInvertida.Enabled = True
            chkUrna.Enabled = True
            cboPortaPrincipal.Enabled = False
            cboPortaSecundaria.Enabled = False
            cboMODELO_FECHADURA.Enabled = False
            nudTEMPO_FECHADURA_ABERTA.Enabled = False
        End If

        Ajusta_Combos()

        _alterou = True


    End Sub

    Private Sub cboPortaPrincipal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPortaPrincipal.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub cboPortaSecundaria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPortaSecundaria.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub cboMODELO_FECHADURA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMODELO_FECHADURA.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub nudTEMPO_FECHADURA_ABERTA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTEMPO_FECHADURA_ABERTA.ValueChanged
        _alterou = True
    End Sub

    ''' <summary>
    ''' The mode combo is usable only while online biometrics is on; RetornaEstrutura ignores it
    ''' otherwise.
    ''' </summary>
    Private Sub chkBIO_ONLINE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBIO_ONLINE.CheckedChanged
        _alterou = True
        If chkBIO_ONLINE.Checked Then
            cboBIO_ON_MODO.Enabled = True
        Else
            cboBIO_ON_MODO.Enabled = False
        End If
    End Sub

    Private Sub cboBIO_ON_MODO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBIO_ON_MODO.SelectedIndexChanged
        _alterou = True
    End Sub

    Private Sub chkHAB_COFRE_BURRO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHAB_COFRE_BURRO.CheckedChanged
        _alterou = True
    End Sub

    Private Sub numTEMPO_AGUARDO_RESPOSTA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numTEMPO_AGUARDO_RESPOSTA.ValueChanged
        _alterou = True
    End Sub

    ''' <summary>
    ''' Enabling the second proximity reader defaults its direction to index 2, which
    ''' RetornaEstrutura stores as "I".
    ''' </summary>
    Private Sub chkHAB_LEITOR_PROXI_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHAB_LEITOR_PROXI_2.CheckedChanged
        _alterou = True
        cboSENTIDO_LEITOR_PROX_2.Enabled = chkHAB_LEITOR_PROXI_2.Checked
        If chkHAB_LEITOR_PROXI_2.Checked Then cboSENTIDO_LEITOR_PROX_2.SelectedIndex = 2
    End Sub

    Private Sub chkHAB_SENSOR_COFRE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHAB_SENSOR_COFRE.CheckedChanged
        _alterou = True
    End Sub

    Private Sub cboBRACO_LIBERADO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBRACO_LIBERADO.SelectedIndexChanged
        _alterou = True
    End Sub

    ''' <summary>
    ''' Like the other plain handlers, it only marks the form as changed so closing prompts to send
    ''' and save.
    ''' </summary>
    Private Sub cboSENTIDO_LEITOR_PROX_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSENTIDO_LEITOR_PROX_2.SelectedIndexChanged
        _alterou = True
    End Sub
End Class
