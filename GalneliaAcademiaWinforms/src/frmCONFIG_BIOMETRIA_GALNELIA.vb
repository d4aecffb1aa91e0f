' Edits the stored settings of one biometric equipment record: the fingerprint scanners used as
' reader 1 and reader 2, the direction of each, and turnstile settings when the record has a
' turnstile. InformaEquipamento needs to run before the form loads, because it fills _dadosEquip,
' which CarregaDados later parses. On Load the fixed combos are filled on the UI thread. A worker
' thread then lists the installed scanners, marshalling every control change through Invoke, and
' finally loads the saved settings and enables the buttons. On Concluir, ConsisteDados validates
' the inputs, and the settings are then serialized with RetornaStringConfigs and saved.
Imports Galnelia.Comum
Imports Galnelia.ControlsNet

Public Class frmCONFIG_BIOMETRIA_GALNELIA

    ''' <summary>
    ''' Key of the record being edited; it excludes this record from the duplicate-reader query and
    ''' is the key passed to SalvaConfig.
    ''' </summary>
    Dim _equipamentoId As Integer
    ''' <summary>
    ''' Filled by LocalizarEquipamento; its Config string is what CarregaDados parses, and its
    ''' Catraca flag decides whether turnstile settings are shown and loaded.
    ''' </summary>
    Dim _dadosEquip As Equipamentos.stuEQUIPAMENTO
    ''' <summary>
    ''' Used only from the worker thread in EncheCombosLeitores to enumerate the installed scanners.
    ''' </summary>
    Dim _secbio As New BiometriaGalnelia(DLLSessao)

    ''' <summary>
    ''' Without a turnstile the panel is hidden and the form shrinks by the panel's height, so no
    ''' empty gap remains.
    ''' </summary>
    Public Sub InformaEquipamento(ByVal equipId As Integer)
        Dim equips As New Equipamentos(DLLSessao)
        Me._equipamentoId = equipId
        equips.LocalizarEquipamento(Me._equipamentoId, _dadosEquip)
        If Not Me._dadosEquip.Catraca Then
            Me.pnlCATRACA.Visible = False
            Me.Height -= Me.pnlCATRACA.Height
        End If
    End Sub

    ''' <summary>
    ''' cboLEITOR2 receives "Desativado" before any scanner is added, so index 0 of that combo means
    ''' "no second reader"; the rest of the form relies on this by testing SelectedIndex &gt; 0.
    ''' </summary>
    Private Sub EncheCombos()
        Me.cboLEITOR2.Items.Add(DLLSessao.TraduzPalavra("Desativado"))

        ' Preenche sentidos
        Dim sentidos As New DataTable
        ' The ids are cast straight to BiometriaGalnelia.Sentido when saving, so these byte values
        ' are what gets stored.
        sentidos.Columns.Add("id", GetType(Byte))
        sentidos.Columns.Add("descricao", GetType(String))
        sentidos.Rows.Add(CByte(0), DLLSessao.TraduzPalavra("Ambos os lados"))
        sentidos.Rows.Add(CByte(1), DLLSessao.TraduzPalavra("Entrada"))
        sentidos.Rows.Add(CByte(2), DLLSessao.TraduzPalavra("Saída"))

        Me.cboSENTIDO1.DisplayMember = "descricao"
        Me.cboSENTIDO1.ValueMember = "id"
        Me.cboSENTIDO1.DataSource = sentidos
        Me.cboSENTIDO1.SelectedIndex = 0

        Me.cboSENTIDO2.DisplayMember = "descricao"
        Me.cboSENTIDO2.ValueMember = "id"
        ' A copy is bound because two combos bound to one table share a currency manager, and
        ' changing one direction would also move the other.
        Me.cboSENTIDO2.DataSource = sentidos.Copy
        Me.cboSENTIDO2.SelectedIndex = 0

        Dim comunicacoes As New DataTable
        comunicacoes.Columns.Add("id", GetType(Byte))
        comunicacoes.Columns.Add("descricao", GetType(String))
        ' Ids 0 and 1 are cast to BiometriaGalnelia.TipoComunicacao on save; index 0 is Serial,
        ' the default the turnstile handler restores.
        comunicacoes.Rows.Add(CByte(0), "Serial")
        comunicacoes.Rows.Add(CByte(1), "LPT")

        Me.cboTIPO_COMUNICACAO.DisplayMember = "descricao"
        Me.cboTIPO_COMUNICACAO.ValueMember = "id"
        Me.cboTIPO_COMUNICACAO.DataSource = comunicacoes
        Me.cboTIPO_COMUNICACAO.SelectedIndex = 0

        ' Preenche catracas
        Dim catracas As New DataTable
        catracas.Columns.Add("id", GetType(Byte))
        catracas.Columns.Add("descricao", GetType(String))
        ' Rows 0 and 255 are always listed, while the brand rows depend on configuration flags;
        ' every id is cast to BiometriaGalnelia.TipoCatraca on save.
        catracas.Rows.Add(CByte(0), DLLSessao.TraduzPalavra("Desativado"))
        ' The flag is upper-cased first, so "true" and "True" also enable the entry; any other
        ' text omits it.
        If DLLSessao.LerConfig("EQUIP_HENRY").ToUpper.Equals("TRUE") Then
            catracas.Rows.Add(CByte(1), DLLSessao.TraduzPalavra("Henry – Catraca Semi Eletrônica"))
        End If
        If DLLSessao.LerConfig("EQUIP_TECNIBRA").ToUpper.Equals("TRUE") Then
            catracas.Rows.Add(CByte(3), "Tecnibra – TCA Bio Standard")
        End If
        catracas.Rows.Add(CByte(255), DLLSessao.TraduzPalavra("Configuração Manual"))

        Me.cboTIPO_ACIONAMENTO.DisplayMember = "descricao"
        Me.cboTIPO_ACIONAMENTO.ValueMember = "id"
        Me.cboTIPO_ACIONAMENTO.DataSource = catracas
        ' Binding and selecting the first row lets cboTIPO_ACIONAMENTO_SelectedIndexChanged set
        ' the starting enabled state of the pin boxes and the communication controls.
        Me.cboTIPO_ACIONAMENTO.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Runs through Invoke only after the scanner list is filled, so assigning a saved scanner name
    ''' to Text can match an item that is already listed.
    ''' </summary>
    Private Sub CarregaDados()
        Dim configs As BiometriaGalnelia.Configuracoes = BiometriaGalnelia.RetornaConfigs(Me._dadosEquip.Config)
        If Not String.IsNullOrEmpty(configs.Leitor1) Then Me.cboLEITOR1.Text = configs.Leitor1
        ' An empty Leitor2 means no second reader, so index 0 ("Desativado") is selected.
        If String.IsNullOrEmpty(configs.Leitor2) Then Me.cboLEITOR2.SelectedIndex = 0 Else Me.cboLEITOR2.Text = configs.Leitor2
        ' The enum is passed as its numeric text; for example, a stored value of 2 becomes "2".
        Procura_Item_Combo(Me.cboSENTIDO1, CByte(configs.SentidoLeitor1).ToString)
        Procura_Item_Combo(Me.cboSENTIDO2, CByte(configs.SentidoLeitor2).ToString)

        ' Turnstile values are restored only for equipment with a turnstile; otherwise their panel
        ' is hidden and they keep their defaults.
        If Me._dadosEquip.Catraca Then
            Procura_Item_Combo(Me.cboTIPO_ACIONAMENTO, CByte(configs.TipoCatraca).ToString)
            ' Pin numbers are shown only for manual configuration, because the turnstile handler
            ' disables and clears those boxes for every other type.
            If configs.TipoCatraca = BiometriaGalnelia.TipoCatraca.ConfiguracaoManual Then
                Me.txtACI_ENT.Text = configs.PinoAcionaEntrada.ToString
                Me.txtACI_SAI.Text = configs.PinoAcionaSaida.ToString
                Me.txtSENSOR_ENT.Text = configs.PinoSensorEntrada.ToString
                Me.txtSENSOR_SAI.Text = configs.PinoSensorSaida.ToString
            End If
            If Not configs.TipoCatraca = BiometriaGalnelia.TipoCatraca.Desativado Then
                Procura_Item_Combo(Me.cboTIPO_COMUNICACAO, CByte(configs.TipoComunicacaoCatraca).ToString)
                ' NumericUpDown throws if the stored port lies outside the control's
                ' Minimum..Maximum range.
                Me.nudPORTA.Value = configs.PortaComunicacaoCatraca
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message and focuses
    ''' the offending control. The function returns True only when every check passes, and disabled
    ''' pin and port controls are skipped.
    ''' </summary>
    Private Function ConsisteDados() As Boolean
        ' esta funcao valida todos os dados digitados pelo usuário antes de salvar.
        Dim db As Byte
        ' With no scanner found, reader 1 has no items, its SelectedIndex stays -1, and saving is
        ' refused here.
        If Me.cboLEITOR1.SelectedIndex < 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione o") & " " & DLLSessao.TraduzPalavra("Leitor") & " 1 " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.cboLEITOR1.Focus()
            Return False
        End If

        If Me.cboLEITOR2.SelectedIndex < 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione o") & " " & DLLSessao.TraduzPalavra("Leitor") & " 2 " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.cboLEITOR2.Focus()
            Return False
        End If

        ' Compared by text, so the same scanner can't serve both readers; "Desativado" in reader 2
        ' never equals a scanner name listed in reader 1.
        If Me.cboLEITOR1.Text = Me.cboLEITOR2.Text Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione um scanner diferente para o Leitor 1 e o Leitor 2"), MsgBoxStyle.Exclamation)
            Me.cboLEITOR2.Focus()
            Return False
        End If

        ' Byte.TryParse accepts only 0–255, so "" or "256" fails; db is only scratch space.
        If Me.txtACI_ENT.Enabled AndAlso Not Byte.TryParse(Me.txtACI_ENT.Text, db) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Pino Aciona Entrada") & " " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.txtACI_ENT.Focus()
            Return False
        End If

        If Me.txtACI_SAI.Enabled AndAlso Not Byte.TryParse(Me.txtACI_SAI.Text, db) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Pino Aciona Saída") & " " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.txtACI_SAI.Focus()
            Return False
        End If

        If Me.txtSENSOR_ENT.Enabled AndAlso Not Byte.TryParse(Me.txtSENSOR_ENT.Text, db) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Pino Sensor Entrada") & " " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.txtSENSOR_ENT.Focus()
            Return False
        End If

        If Me.txtSENSOR_SAI.Enabled AndAlso Not Byte.TryParse(Me.txtSENSOR_SAI.Text, db) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Pino Sensor Saída") & " " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.txtSENSOR_SAI.Focus()
            Return False
        End If

        ' The port must parse as a byte and be nonzero, which gives 1–255: for example, 300 fails
        ' the parse, and 0 fails the second test.
        If Me.nudPORTA.Enabled AndAlso (Not Byte.TryParse(Me.nudPORTA.Value.ToString, db) OrElse db = 0) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Porta") & " " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.nudPORTA.Focus()
            Return False
        End If

        ' Verifica se algum leitor está sendo usado em outro equipamento
        Dim sqlConsistir As String = "select config from equipamentos where tipo = 19 and id <> " & Me._equipamentoId
        Dim tConfigs As DataTable = New Consultas(DLLSessao).RetornaTabela(sqlConsistir)

        For Each lEquipamento As DataRow In tConfigs.Rows
            Dim configs As String = lEquipamento("config").ToString
            ' The config is pipe-separated, and every non-empty field, not only the reader fields,
            ' is compared with the chosen scanner names.
            Dim aConfigs As String() = configs.Split(CChar("|"))
            For i = 0 To aConfigs.Length - 1
                If aConfigs(i) <> String.Empty Then
                    ' Verifica se ja existem outros equipamentos com o leitor 1
                    If Me.cboLEITOR1.Text = aConfigs(i) Then
                        MsgBox(DLLSessao.TraduzPalavra("Leitor") & " 1 " & DLLSessao.TraduzPalavra("já está sendo utilizado em outro equipamento"), MsgBoxStyle.Exclamation)
                        Me.cboLEITOR1.Focus()
                        Return False
                    End If

                    ' Verifica se ja existem outros equipamentos com o leitor 2
                    If (Me.cboLEITOR2.SelectedIndex > 0) AndAlso Me.cboLEITOR2.Text = aConfigs(i) Then
                        MsgBox(DLLSessao.TraduzPalavra("Leitor") & " 2 " & DLLSessao.TraduzPalavra("já está sendo utilizado em outro equipamento"), MsgBoxStyle.Exclamation)
                        Me.cboLEITOR2.Focus()
                        Return False
                    End If
                End If
            Next
        Next

        Return True
    End Function

    ''' <summary>
    ''' pnlPROCESSANDO stays visible until the worker thread's final Invoke, so the form can't close
    ''' while that thread still calls Invoke on it.
    ''' </summary>
    Private Sub frmCONFIG_BIOMETRIA_GALNELIA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Verifica se está processando dados
        If Me.pnlPROCESSANDO.Visible Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' AjustaTela and EncheCombos run first, so the scanner thread finds translated labels and a
    ''' bound cboTIPO_ACIONAMENTO, which HabilitaControles reads.
    ''' </summary>
    Private Sub frmCONFIG_BIOMETRIA_GALNELIA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AjustaTela()
        ' Inclui o texto Desativado
        Me.EncheCombos()

        ' Cria uma Thread para carregar a lista de scanners
        Dim th As New System.Threading.Thread(Sub()
                                                  Me.EncheCombosLeitores()
                                                  Me.Invoke(Sub()
                                                                Me.CarregaDados()
                                                                Me.pnlPROCESSANDO.Visible = False
                                                                Me.btnCONCLUIR.Enabled = True
                                                                Me.btnCANCELAR.Enabled = True
                                                            End Sub)
                                              End Sub)
        th.Start()
    End Sub

    ''' <summary>
    ''' The communication combo is enabled only when the selected turnstile type is not Desativado;
    ''' nudPORTA is left untouched here.
    ''' </summary>
    Private Sub HabilitaControles(ByVal Valor As Boolean)
        Me.lnkLISTA.Enabled = Valor
        Me.cboLEITOR1.Enabled = Valor
        Me.cboLEITOR2.Enabled = Valor
        Me.cboSENTIDO1.Enabled = Valor
        Me.cboSENTIDO2.Enabled = Valor
        Me.cboTIPO_ACIONAMENTO.Enabled = Valor
        Me.cboTIPO_COMUNICACAO.Enabled = Valor AndAlso CType(CByte(Me.cboTIPO_ACIONAMENTO.SelectedValue), BiometriaGalnelia.TipoCatraca) <> BiometriaGalnelia.TipoCatraca.Desativado
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so every control access goes through Invoke, which blocks until
    ''' the UI thread has run the delegate.
    ''' </summary>
    Private Sub EncheCombosLeitores()
        Me.Invoke(Sub() Me.HabilitaControles(False))

        ' Carrega a lista de scanners instalados
        Dim scanners As String() = New String() {}
        ' After an error the message is shown, but the loop below still runs over whatever
        ' scanners holds, which starts as an empty array.
        Dim offline As stuRESPOSTA_OFFLINE = Me._secbio.RetornaListaScanners(scanners)

        If offline.ErroComunicacao Then
            MsgBox(offline.MensagemErro, MsgBoxStyle.Critical)
        End If

        For Each scanner_nome As String In scanners
            ' Each name is captured in its own local; because Invoke is synchronous, it is added
            ' before the next iteration starts.
            Dim scanner_nome_local As String = scanner_nome
            Me.Invoke(Sub()
                          ' Because of the "Desativado" row, the same scanner sits at index i in
                          ' reader 1 and at index i + 1 in reader 2.
                          Me.cboLEITOR1.Items.Add(scanner_nome_local)
                          Me.cboLEITOR2.Items.Add(scanner_nome_local)
                      End Sub)
        Next

        Me.Invoke(Sub()
                      Me.HabilitaControles(True)
                      ' Defaults are the first scanner for reader 1 and "Desativado" for reader 2,
                      ' and CarregaDados then overrides them with the saved values.
                      If Me.cboLEITOR1.Items.Count > 0 Then Me.cboLEITOR1.SelectedIndex = 0
                      If Me.cboLEITOR2.Items.Count > 0 Then Me.cboLEITOR2.SelectedIndex = 0
                  End Sub)
    End Sub

    Private Sub AjustaTela()
        DLLSessao.TraduzTela(Me, Nothing)
        ' The numbers are appended after TraduzTela, so only the label's own words are translated.
        Me.lblLEITOR1.Text &= " 1"
        Me.lblLEITOR2.Text &= " 2"
        Me.lblLEITORES_COMPATIVEIS.Text = Me.RetornaTextoLeitoresCompativeis

        CentralizaObjeto(Me.pnlPROCESSANDO, Me)
    End Sub

    ''' <summary>
    ''' Builds a fixed, multi-line list of supported scanners in which only the label words pass
    ''' through translation.
    ''' </summary>
    Private Function RetornaTextoLeitoresCompativeis() As String
        ' Monta a string
        Dim builder As New System.Text.StringBuilder
        builder.Append(DLLSessao.TraduzPalavra("Fabricante"))
        builder.AppendLine(": Suprema")
        builder.Append(DLLSessao.TraduzPalavra("Modelo"))
        builder.AppendLine(": Biomini")
        builder.Append(DLLSessao.TraduzPalavra("Disponível em sistemas"))
        builder.Append(" 32 ")
        builder.Append(DLLSessao.TraduzPalavra("e").ToLower)
        builder.AppendLine(" 64 bits.")
        builder.AppendLine()
        builder.Append(DLLSessao.TraduzPalavra("Fabricante"))
        builder.AppendLine(": Nitgen")
        builder.Append(DLLSessao.TraduzPalavra("Modelo"))
        builder.Append(": Hamster 1 ")
        builder.Append(DLLSessao.TraduzPalavra("e").ToLower)
        builder.AppendLine(" 2")
        builder.Append(DLLSessao.TraduzPalavra("Disponível em sistemas"))
        builder.AppendLine(" 32 bits.")
        builder.AppendLine()
        builder.Append(DLLSessao.TraduzPalavra("Fabricante"))
        builder.AppendLine(": Microsoft")
        builder.Append(DLLSessao.TraduzPalavra("Modelo"))
        builder.AppendLine(": Microsoft Fingerprint Reader")
        builder.Append(DLLSessao.TraduzPalavra("Disponível em sistemas"))
        builder.AppendLine(" 32 bits.")
        builder.AppendLine()
        builder.Append(DLLSessao.TraduzPalavra("Fabricante"))
        builder.AppendLine(": Digital Persona")
        builder.Append(DLLSessao.TraduzPalavra("Modelo"))
        builder.AppendLine(": U.are.U")
        builder.Append(DLLSessao.TraduzPalavra("Disponível em sistemas"))
        builder.AppendLine(" 32 bits.")

        Return builder.ToString
    End Function

    Private Sub cboLEITOR2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLEITOR2.SelectedIndexChanged
        ' Reader 2's direction applies only when a real scanner is chosen, not "Desativado".
        Me.cboSENTIDO2.Enabled = Me.cboLEITOR2.SelectedIndex > 0
    End Sub

    ''' <summary>
    ''' Pin boxes are editable only in manual configuration; for other types they are disabled and
    ''' cleared, so ConsisteDados skips them and the save stores 0. Desativado also resets
    ''' communication to Serial and the port to 1.
    ''' </summary>
    Private Sub cboTIPO_ACIONAMENTO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTIPO_ACIONAMENTO.SelectedIndexChanged
        Dim tipo_acionamento As BiometriaGalnelia.TipoCatraca = CType(CByte(Me.cboTIPO_ACIONAMENTO.SelectedValue), BiometriaGalnelia.TipoCatraca)
        If tipo_acionamento = BiometriaGalnelia.TipoCatraca.ConfiguracaoManual Then
            Me.txtACI_ENT.Enabled = True
            Me.txtACI_SAI.Enabled = True
            Me.txtSENSOR_ENT.Enabled = True
            Me.txtSENSOR_SAI.Enabled = True
        Else
            Me.txtACI_ENT.Enabled = False
            Me.txtACI_SAI.Enabled = False
            Me.txtSENSOR_ENT.Enabled = False
            Me.txtSENSOR_SAI.Enabled = False
            Me.txtACI_ENT.Clear()
            Me.txtACI_SAI.Clear()
            Me.txtSENSOR_ENT.Clear()
            Me.txtSENSOR_SAI.Clear()
        End If

        If tipo_acionamento = BiometriaGalnelia.TipoCatraca.Desativado Then
            Me.cboTIPO_COMUNICACAO.Enabled = False
            Me.cboTIPO_COMUNICACAO.SelectedIndex = 0
            Me.nudPORTA.Enabled = False
            Me.nudPORTA.Value = 1
        Else
            Me.cboTIPO_COMUNICACAO.Enabled = True
            Me.nudPORTA.Enabled = True
        End If
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' consiste os dados digitados
        If Not Me.ConsisteDados Then Exit Sub

        ' Salva a configuração 
        Dim configs As New BiometriaGalnelia.Configuracoes
        configs.Leitor1 = Me.cboLEITOR1.Text
        ' Index 0 ("Desativado") is stored as an empty string, which CarregaDados maps back to
        ' index 0.
        If Me.cboLEITOR2.SelectedIndex > 0 Then
            configs.Leitor2 = Me.cboLEITOR2.Text
        Else
            configs.Leitor2 = String.Empty
        End If

        configs.SentidoLeitor1 = CType(CByte(Me.cboSENTIDO1.SelectedValue), BiometriaGalnelia.Sentido)
        configs.SentidoLeitor2 = CType(CByte(Me.cboSENTIDO2.SelectedValue), BiometriaGalnelia.Sentido)
        configs.TipoCatraca = CType(CByte(Me.cboTIPO_ACIONAMENTO.SelectedValue), BiometriaGalnelia.TipoCatraca)
        ' The results are ignored: when parsing fails, Byte.TryParse sets the out value to 0, so
        ' cleared pin boxes are saved as 0.
        Byte.TryParse(Me.txtACI_ENT.Text, configs.PinoAcionaEntrada)
        Byte.TryParse(Me.txtACI_SAI.Text, configs.PinoAcionaSaida)
        Byte.TryParse(Me.txtSENSOR_ENT.Text, configs.PinoSensorEntrada)
        Byte.TryParse(Me.txtSENSOR_SAI.Text, configs.PinoSensorSaida)
        configs.TipoComunicacaoCatraca = CType(CByte(Me.cboTIPO_COMUNICACAO.SelectedValue), BiometriaGalnelia.TipoComunicacao)
        ' The Decimal value goes through text into an Int32; for example, 3 becomes "3" and then
        ' 3.
        Int32.TryParse(Me.nudPORTA.Value.ToString, configs.PortaComunicacaoCatraca)

        Dim equips As New Equipamentos(DLLSessao)
        ' RetornaStringConfigs produces the string that RetornaConfigs parses again in
        ' CarregaDados.
        equips.SalvaConfig(Me._equipamentoId, BiometriaGalnelia.RetornaStringConfigs(configs))

        Me.Close()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub lnkLISTA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLISTA.LinkClicked
        ' The panel is centred every time before it is shown, so it follows the form's current
        ' size.
        CentralizaObjeto(Me.pnlAVISO, Me)
        Me.pnlAVISO.Visible = True
    End Sub

    Private Sub btnAVISO_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAVISO_FECHAR.Click
        Me.pnlAVISO.Visible = False
    End Sub
End Class
