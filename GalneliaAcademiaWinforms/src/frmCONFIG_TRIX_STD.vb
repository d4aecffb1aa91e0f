' Edits the stored configuration of one TrixXTM equipment record and can push it to the device.
' AbreConfiguracoes loads the equipment into stuEquip, and CarregaDados decodes its Config string
' into the controls; the edit handlers then set the alterouDados flag. On Concluir, ConsistirDados
' validates, the user may choose to send (Envia_Configs), and Salva_Configs rebuilds the structure
' from the controls, serializes it back into stuEquip.Config and stores it under idEquipTrix. The
' copy panel reuses AbreConfiguracoes, with idEquipTemp set, to pull another equipment's Config
' into the same controls. Because the firmware combo rebuilds the cboBIO list, the firmware must
' be selected before cboBIO's index is set.
Imports Galnelia.Comum
Imports Galnelia.Comum.TrixXTM

Public Class frmCONFIG_TRIX_STD

    ''' <summary>
    ''' Dirty flag set by the edit handlers. CarregaDados and Envia_Configs clear it, and
    ''' btnCONCLUIR reads it to decide whether to offer sending.
    ''' </summary>
    Private alterouDados As Boolean = False

    ''' <summary>
    ''' Equipment record being edited. Its Config string is the serialized form of the settings, and
    ''' its Catraca, Online and TipoComunicacao fields drive which controls are shown or locked.
    ''' </summary>
    Private stuEquip As Galnelia.Comum.Equipamentos.stuEQUIPAMENTO = Nothing
    Private stuConfig As Galnelia.Comum.TrixXTM.stuConfiguracoes
    ''' <summary>
    ''' Id the configuration is saved under. It is also excluded from the list of equipments to copy
    ''' from.
    ''' </summary>
    Private idEquipTrix As Integer
    Private numeroEquipamento As Integer
    ''' <summary>
    ''' Nonzero only while SecBOTAO1_Click is copying another equipment's configuration; it selects
    ''' the copy branch in AbreConfiguracoes.
    ''' </summary>
    Private idEquipTemp As Integer
    ''' <summary>
    ''' Kept in memory after a successful program upload and written into the config by
    ''' RetornaEstrutura, so it is persisted on the next save.
    ''' </summary>
    Private programaEnviado As Boolean = False

    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        If Not ConsistirDados() Then Exit Sub

        ' AndAlso means the question is asked only when something changed. Answering No still
        ' saves locally on the next step.
        If alterouDados AndAlso MsgBox(DLLSessao.TraduzPalavra("Algumas configurações foram alteradas, deseja envia-las para o equipamento agora", False, False) & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Envia_Configs()
        End If

        ' Runs whatever the answer or the send result was, so the local record always reflects the
        ' controls before the form closes.
        Salva_Configs()

        ' The form closes even when SalvaConfig reported failure; the user only sees the message.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the settings from the controls, serializes them into stuEquip.Config with
    ''' RetornaStringConfig and stores that string for idEquipTrix. Envia_Configs relies on this to
    ''' refresh stuEquip.Config before sending the record to the device.
    ''' </summary>
    Private Sub Salva_Configs()
        Dim objEquipamentos As Galnelia.Comum.Equipamentos = New Galnelia.Comum.Equipamentos(DLLSessao)
        Dim stuConfiguracao = RetornaEstrutura()

        stuConfig = stuConfiguracao
        stuEquip.Config = RetornaStringConfig(stuConfiguracao)
        stuConfig = stuConfiguracao

        ' A False return only produces an informational message; no exception is raised and
        ' callers continue.
        If Not objEquipamentos.SalvaConfig(idEquipTrix, stuEquip.Config) Then
            MsgBox(DLLSessao.TraduzPalavra("Não foi possível salvar as configurações do equipamento no sistema", False, False) & ". " & _
                   DLLSessao.TraduzPalavra("Verifique as configurações escolhidas antes de salvar", False, False) & ".",
                   MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Maps each control to one field of the structure. Combo fields take the SelectedIndex, so
    ''' item order in each combo is part of the stored format. Firmware and access control take
    ''' SelectedValue, which is the id column filled in EncheCombos.
    ''' </summary>
    Private Function RetornaEstrutura() As Galnelia.Comum.TrixXTM.stuConfiguracoes
        Dim stuConfigTRX_STD As Galnelia.Comum.TrixXTM.stuConfiguracoes

        stuConfigTRX_STD.Barras = cboBarras.SelectedIndex
        stuConfigTRX_STD.Leitor2 = cboBIO.SelectedIndex
        stuConfigTRX_STD.Magnetico = cboMag.SelectedIndex
        stuConfigTRX_STD.Modo11 = chk11.Checked
        stuConfigTRX_STD.MsgPadrao = txtMSGPADRAO.Text
        stuConfigTRX_STD.PadraoBarras = cboPadraoBarras.SelectedIndex
        stuConfigTRX_STD.PadraoMagnetico = cboPadraoMag.SelectedIndex
        stuConfigTRX_STD.SenhaTecnica = Me.txtSENHATECNICA.Text
        stuConfigTRX_STD.Sensor1 = cboSENSOR1.SelectedIndex
        stuConfigTRX_STD.Sensor2 = cboSENSOR2.SelectedIndex
        stuConfigTRX_STD.Teclado = cboTECLADO.SelectedIndex

        stuConfigTRX_STD.TipoLeitor2 = cboTipoLeitor2.SelectedIndex

        stuConfigTRX_STD.Rele1 = cboRELE1.SelectedIndex
        stuConfigTRX_STD.Rele2 = cboRELE2.SelectedIndex
        Dim tempo As Double
        ' An unparsable or empty time is stored as 0. For example, "5" gives 5 and "abc" gives 0.
        ' Parsing uses the current culture's decimal separator.
        If Not Double.TryParse(txtTEMPO1.Text, tempo) Then tempo = 0
        stuConfigTRX_STD.Tempo1 = tempo
        If Not Double.TryParse(txtTEMPO2.Text, tempo) Then tempo = 0
        stuConfigTRX_STD.Tempo2 = tempo

        stuConfigTRX_STD.ProgramaEnviado = programaEnviado

        ' A serial equipment has txtPORTA blanked by CarregaDados, so its port is always saved as
        ' 0.
        If Not Integer.TryParse(Me.txtPORTA.Text, stuConfigTRX_STD.PortaTCP) Then
            stuConfigTRX_STD.PortaTCP = 0
        End If

        stuConfigTRX_STD.VersaoFirmware = CType(cboVERSAO_FIRMWARE.SelectedValue, Galnelia.Comum.TrixXTM.TipoVersaoFirmware)
        stuConfigTRX_STD.ControleAcesso = CType(cboCONTROLE_ACESSO.SelectedValue, Galnelia.Comum.TrixXTM.TipoControleAcesso)
        ' The checkbox is the negation of the stored flag. Checked means turnstile defaults are
        ' not used.
        stuConfigTRX_STD.ConfigsPadraoCatraca = Not chkNAO_USAR_PADRAO_CATRACA.Checked

        ' Saved as True only when the box is checked and the equipment is Online. Otherwise it is
        ' False even if the box was left checked.
        stuConfigTRX_STD.DesconectarHabilitaOffline = chkHABILITAR_OFF_DESCONECTAR.Checked And stuEquip.Online

        stuConfigTRX_STD.LeitorasNaoVerificamDigitais = chkLEITORASNAOVERIFICAMDIGITAIS.Checked

        Return stuConfigTRX_STD
    End Function

    ''' <summary>
    ''' A nonzero idEquipTemp loads another equipment's config into stuEquip. idEquipTrix is kept,
    ''' so Salva_Configs still writes to the equipment this form was opened for.
    ''' </summary>
    Public Sub AbreConfiguracoes(ByVal idEquipamento As Integer)
        Dim objEquipamentos As Galnelia.Comum.Equipamentos = New Galnelia.Comum.Equipamentos(DLLSessao)

        If idEquipTemp = 0 Then
            idEquipTrix = idEquipamento
            ' Fills the whole stuEquip record, including Catraca, Online and TipoComunicacao,
            ' which later handlers read.
            objEquipamentos.LocalizarEquipamento(idEquipamento, stuEquip)
        Else
            Dim stuOrigem As Galnelia.Comum.Equipamentos.stuEQUIPAMENTO = Nothing
            objEquipamentos.LocalizarEquipamento(idEquipTemp, stuOrigem)
            ' Only the Config string is taken from the source equipment. Catraca, Online and
            ' communication type stay those of the current equipment, so CarregaDados applies the
            ' copied settings under the current equipment's rules.
            stuEquip.Config = stuOrigem.Config
        End If

        CarregaDados()
    End Sub

    ''' <summary>
    ''' Decodes stuEquip.Config with RetornaConfig and pushes every field into its control. The
    ''' control events it raises set alterouDados, so the flag is cleared at the end.
    ''' </summary>
    Private Sub CarregaDados()
        Dim stuConfigTRX_STD As Galnelia.Comum.TrixXTM.stuConfiguracoes

        stuConfigTRX_STD = RetornaConfig(stuEquip.Config)

        ' Firmware is selected before cboBIO is filled because the firmware change handler clears
        ' cboBIO, refills it and resets it to index 0, which would overwrite the loaded Leitor2
        ' value.
        Procura_Item_Combo(cboVERSAO_FIRMWARE, CInt(stuConfigTRX_STD.VersaoFirmware).ToString)
        txtMSGPADRAO.Text = stuConfigTRX_STD.MsgPadrao
        txtSENHATECNICA.Text = stuConfigTRX_STD.SenhaTecnica
        cboTECLADO.SelectedIndex = stuConfigTRX_STD.Teclado
        cboBIO.SelectedIndex = stuConfigTRX_STD.Leitor2
        chk11.Checked = stuConfigTRX_STD.Modo11
        cboTipoLeitor2.SelectedIndex = stuConfigTRX_STD.TipoLeitor2
        cboBarras.SelectedIndex = stuConfigTRX_STD.Barras
        cboPadraoBarras.SelectedIndex = stuConfigTRX_STD.PadraoBarras
        cboPadraoMag.SelectedIndex = stuConfigTRX_STD.PadraoMagnetico
        cboMag.SelectedIndex = stuConfigTRX_STD.Magnetico
        cboRELE1.SelectedIndex = stuConfigTRX_STD.Rele1
        cboRELE2.SelectedIndex = stuConfigTRX_STD.Rele2
        txtTEMPO1.Text = stuConfigTRX_STD.Tempo1.ToString
        txtTEMPO2.Text = stuConfigTRX_STD.Tempo2.ToString
        cboSENSOR1.SelectedIndex = stuConfigTRX_STD.Sensor1
        cboSENSOR2.SelectedIndex = stuConfigTRX_STD.Sensor2
        programaEnviado = stuConfigTRX_STD.ProgramaEnviado
        ' Filled here and then blanked further down for serial equipment.
        Me.txtPORTA.Text = stuConfigTRX_STD.PortaTCP.ToString
        Procura_Item_Combo(cboCONTROLE_ACESSO, CInt(stuConfigTRX_STD.ControleAcesso).ToString)
        ' If this changes the checkbox on a Catraca equipment, its handler locks the sensors,
        ' relays and times to fixed values. Those values replace the ones just loaded on the lines
        ' above.
        chkNAO_USAR_PADRAO_CATRACA.Checked = Not stuConfigTRX_STD.ConfigsPadraoCatraca

        If stuEquip.Catraca Then
            pnlPADRAO_CATRACA.Visible = True
        Else
            pnlPADRAO_CATRACA.Visible = False
            ' Without a turnstile the defaults cannot apply, so the box is forced checked.
            ' RetornaEstrutura then saves ConfigsPadraoCatraca as False.
            chkNAO_USAR_PADRAO_CATRACA.Checked = True
        End If

        chkHABILITAR_OFF_DESCONECTAR.Checked = stuConfigTRX_STD.DesconectarHabilitaOffline

        chkLEITORASNAOVERIFICAMDIGITAIS.Checked = stuConfigTRX_STD.LeitorasNaoVerificamDigitais

        If stuEquip.TipoComunicacao = Galnelia.Comum.TipoComunicacao.Serial Then
            Me.txtPORTA.Enabled = False
            Me.txtPORTA.Text = ""
            Me.lblVERSOES.Visible = False
        Else
            Me.txtPORTA.Enabled = True
            Me.lblVERSOES.Visible = True
        End If

        ' Cleared last so the events raised while filling the controls do not count as user
        ' changes.
        alterouDados = False
    End Sub

    Private Function ConsistirDados() As Boolean
        ' Index 4 is "Somente verificação 1:1", which exists only in the 2.x list built by the
        ' firmware handler. The 1.x list has three items, so this rule can only trip under 2.x.
        If cboBIO.SelectedIndex = 4 And chkLEITORASNAOVERIFICAMDIGITAIS.Checked Then
            MsgBox(DLLSessao.TraduzPalavra("Não é possível utilizar as opções 'Somente verificação 1:" &
                                            "1' e 'Leitoras não verificam digitais' em pararelo", False, False),
                   MsgBoxStyle.Exclamation)
            cboBIO.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub Envia_Configs()
        ' When called from btnCONCLUIR this check has already passed; it matters for the btnENVIAR
        ' path.
        If Not ConsistirDados() Then Exit Sub

        btnCONCLUIR.Enabled = False
        btnENVIAR.Enabled = False
        btnCONCLUIR.Enabled = False

        ' Saving first is what writes the current controls into stuEquip.Config before it is
        ' handed to EnviaConfiguracoes.
        Salva_Configs()

        ' Only a warning; sending continues even if no program has been uploaded.
        If Not programaEnviado Then MsgBox(DLLSessao.TraduzPalavra("O programa ainda não foi enviado para o equipamento, é necessário ter um programa no equipamento para controle de acesso", False, False) & ".", MsgBoxStyle.Information)

        Dim objComunica As Galnelia.Comum.TrixXTM = New TrixXTM(DLLSessao)
        objComunica.HandleForm = Me.Handle
        Dim rcoResposta As Comum.stuRESPOSTA_OFFLINE = objComunica.EnviaConfiguracoes(stuEquip)

        ' A communication error shows the message returned by the library instead of a translated
        ' text.
        If Not rcoResposta.ErroComunicacao Then
            MsgBox(DLLSessao.TraduzPalavra("Configurações enviadas com êxito", False, False) & ".", MsgBoxStyle.Information)
        Else
            MsgBox(rcoResposta.MensagemErro, MsgBoxStyle.Exclamation)
        End If

        btnCONCLUIR.Enabled = True
        btnENVIAR.Enabled = True

        ' Cleared only when the send was attempted, whether or not it succeeded, so btnCONCLUIR
        ' will not ask again.
        alterouDados = False
    End Sub

    Private Sub lnkEnviarPrograma_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEnviarPrograma.LinkClicked

        If MessageBox.Show(DLLSessao.TraduzPalavra("ATENÇÃO", False, False) & "!" & vbNewLine & DLLSessao.TraduzPalavra("Este procedimento irá trocar o programa já instalado no equipamento. Tem certeza que deseja continuar", False, False) & "?", NomePrograma, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim objComunica As Galnelia.Comum.TrixXTM = New TrixXTM(DLLSessao)

            objComunica.HandleForm = Me.Handle
            ' Only Ok marks the program as sent. Each listed error gets its own message, and any
            ' other result falls to the generic one.
            Select Case objComunica.EnviarPrograma(stuEquip)
                Case ResultadoComunicacao.Ok
                    MsgBox(DLLSessao.TraduzPalavra("Programa enviado com êxito", False, False) & ".", MsgBoxStyle.Information) : programaEnviado = True
                Case ResultadoComunicacao.ErroAbrirPortaComunicacao
                    MsgBox(DLLSessao.TraduzPalavra("Erro ao abrir canal de comunicação", False, False), MsgBoxStyle.Exclamation)
                Case ResultadoComunicacao.ErroArquivoNaoEncontrado
                    MsgBox(DLLSessao.TraduzPalavra("Arquivo não encontrado", False, False), MsgBoxStyle.Exclamation)
                Case ResultadoComunicacao.ErroDesativarModoRemoto
                    MsgBox(DLLSessao.TraduzPalavra("Erro ao desativar Modo Remoto", False, False), MsgBoxStyle.Exclamation)
                Case ResultadoComunicacao.ErroLimparMemoriaColetor
                    MsgBox(DLLSessao.TraduzPalavra("Erro ao limpar a Memória do Coletor reservada para o programa", False, False) & ".", MsgBoxStyle.Exclamation)
                Case ResultadoComunicacao.ErroEstabelecerModoRemoto
                    MsgBox(DLLSessao.TraduzPalavra("Erro ao estabelecer Modo Remoto", False, False), MsgBoxStyle.Exclamation)
                Case Else
                    MsgBox(DLLSessao.TraduzPalavra("Erro não previsto", False, False) & ".", MsgBoxStyle.Exclamation)
            End Select
        End If
    End Sub

    Private Sub btnABRIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABRIR.Click
        Outras_Configs()
        pnlCOPIAR_ABRIR.Visible = True
        pnlCOPIAR_ABRIR.BringToFront()
    End Sub

    Private Sub Outras_Configs()
        'abrir/copiar - combo
        Dim consultas As New Galnelia.Comum.Consultas(DLLSessao)
        cboOUTRASCFGS.DataSource = Nothing
        cboOUTRASCFGS.Items.Clear()
        With cboOUTRASCFGS
            ' Lists equipments of tipo 11 other than the one being edited, sorted by description,
            ' with id as the value read by SecBOTAO1_Click.
            .DataSource = consultas.RetornaTabela("select id, descricao from equipamentos where tipo = 11 and id <> " & idEquipTrix & " order by descricao", 0, False)
            .ValueMember = "id"
            .DisplayMember = "descricao"
        End With
        ' Starts with nothing selected so SecBOTAO1_Click can detect a missing choice through the
        ' -1 check.
        cboOUTRASCFGS.SelectedIndex = -1

        pnlCOPIAR_ABRIR.Visible = True
    End Sub

    Private Sub SecBOTAO1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecBOTAO1.Click
        'abrir config; executa a mesma rotina de inserir com parâmetro
        'para carregar dados

        If cboOUTRASCFGS.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione um equipamento corretamente", False, False), MsgBoxStyle.Question)
            Exit Sub
        End If
        ' Must be set before AbreConfiguracoes so it takes the copy branch. It is reset right
        ' after so later calls load normally.
        idEquipTemp = Convert.ToInt32(cboOUTRASCFGS.SelectedValue)

        Me.Cursor = Cursors.WaitCursor
        btnCOPIAR_OK.Enabled = False
        AbreConfiguracoes(CInt(cboOUTRASCFGS.SelectedValue))
        idEquipTemp = 0
        ' Set after the load because CarregaDados clears the flag. This makes a copied
        ' configuration count as a change and prompts sending on Concluir.
        alterouDados = True

        btnCOPIAR_OK.Enabled = True
        Me.Cursor = Cursors.Default
        pnlCOPIAR_ABRIR.Visible = False
    End Sub

    Private Sub SecBOTAO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecBOTAO2.Click
        'cancelar copiar (rotina de carregar dados)
        pnlCOPIAR_ABRIR.Visible = False
    End Sub

    Private Sub btnENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENVIAR.Click
        Envia_Configs()
    End Sub

    Private Sub txtMSGPADRAO_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMSGPADRAO.TextChanged
        alterouDados = True
    End Sub

    Private Sub txtSENHATECNICA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSENHATECNICA.TextChanged
        alterouDados = True
    End Sub

    Private Sub cboTECLADO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTECLADO.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub cboTipoLeitor2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTipoLeitor2.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub cboBIO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBIO.SelectedIndexChanged
        alterouDados = True

        ' Index 0 is "Desativado" in the 2.x list and "Entrada" in the 1.x list. In both cases the
        ' digital-verification option is hidden.
        If Me.cboBIO.SelectedIndex = 0 Then
            Me.chkLEITORASNAOVERIFICAMDIGITAIS.Visible = False
        Else
            Me.chkLEITORASNAOVERIFICAMDIGITAIS.Visible = True
        End If
    End Sub

    Private Sub chk11_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk11.CheckedChanged
        alterouDados = True
    End Sub

    Private Sub cboBarras_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBarras.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub cboPadraoBarras_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPadraoBarras.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub cboMag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMag.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub cboPadraoMag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPadraoMag.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub cboSENSOR1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSENSOR1.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub cboSENSOR2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSENSOR2.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub cboRELE1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRELE1.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub txtTEMPO1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTEMPO1.TextChanged
        alterouDados = True
    End Sub

    Private Sub cboRELE2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRELE2.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub txtTEMPO2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTEMPO2.TextChanged
        alterouDados = True
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub lnkCfgPadrao_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCfgPadrao.LinkClicked
        If MsgBox(DLLSessao.TraduzPalavra("ATENÇÃO", False, False) & "!" & vbNewLine & DLLSessao.TraduzPalavra("Serão modificadas as configurações de Tipo de Entrada", False, False) & ", " & DLLSessao.TraduzPalavra("Relé", False, False) & " " & DLLSessao.TraduzPalavra("e", False, False) & " " & DLLSessao.TraduzPalavra("Sensores", False, False) & ". " & DLLSessao.TraduzPalavra("Tem certeza que deseja utilizar as configurações padrões", False, False) & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Applies fixed indices to the input combos. For 2.x firmware, cboBIO index 3 is
            ' "Pergunta E/S".
            cboTECLADO.SelectedIndex = 3
            cboBarras.SelectedIndex = 3
            cboPadraoBarras.SelectedIndex = 0
            cboMag.SelectedIndex = 3
            cboPadraoMag.SelectedIndex = 0
            If CInt(cboVERSAO_FIRMWARE.SelectedValue) = TipoVersaoFirmware.V2x Then
                cboBIO.SelectedIndex = 3
            End If
            If stuEquip.Catraca Then
                ' For a turnstile, unchecking the box lets its CheckedChanged handler apply the
                ' fixed sensor, relay and time values.
                chkNAO_USAR_PADRAO_CATRACA.Checked = False
            Else
                ' Without a turnstile, every sensor and relay goes to index 0 and both times to 0.
                cboSENSOR1.SelectedIndex = 0
                cboSENSOR2.SelectedIndex = 0
                cboRELE1.SelectedIndex = 0
                cboRELE2.SelectedIndex = 0
                txtTEMPO1.Text = "0"
                txtTEMPO2.Text = "0"
            End If
        End If
    End Sub

    Private Sub frmCONFIG_TRIX_STD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on Load, after the constructor has translated the screen, so the numbers are
        ' appended to the already translated label text.
        lblTipoLeitor2.Text += " " & 2
        lblRELE1.Text += " " & 1
        lblRELE2.Text += " " & 2
        lblSENSOR1.Text += " " & 1
        lblSENSOR2.Text += " " & 2
        CentralizaObjeto(pnlCOPIAR_ABRIR, Me)
    End Sub

    ''' <summary>
    ''' Builds the two id/description tables. The ids are what RetornaEstrutura casts to
    ''' TipoVersaoFirmware and TipoControleAcesso, and CarregaDados looks them up as strings.
    ''' </summary>
    Private Sub EncheCombos()
        Dim tabela As New DataTable
        tabela.Columns.Add("id", GetType(System.Int32))
        tabela.Columns.Add("descricao", GetType(System.String))

        tabela.Rows.Add(0, "1.x")
        tabela.Rows.Add(1, "2.x")

        With Me.cboVERSAO_FIRMWARE
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .DataSource = tabela
            .SelectedIndex = 0
        End With

        tabela = New DataTable
        tabela.Columns.Add("id", GetType(System.Int32))
        tabela.Columns.Add("descricao", GetType(System.String))

        tabela.Rows.Add(0, DLLSessao.TraduzPalavra("Controlar cadastrados", False, False))
        tabela.Rows.Add(1, DLLSessao.TraduzPalavra("Livre para todos", False, False))

        With Me.cboCONTROLE_ACESSO
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .DataSource = tabela
            .SelectedIndex = 0
        End With

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' Filling the firmware combo raises its change handler, which builds the initial cboBIO
        ' list.
        EncheCombos()
    End Sub

    Private Sub cboVERSAO_FIRMWARE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cboVERSAO_FIRMWARE.SelectedIndexChanged
        cboBIO.Items.Clear()

        ' Firmware 1.x shows the second reader type, offers three cboBIO entries and disables
        ' access control. The 2.x list adds "Desativado" first and "Somente verificação 1:1" last,
        ' so the same entry has a different index in each list.
        If CInt(cboVERSAO_FIRMWARE.SelectedValue) = TipoVersaoFirmware.V1x Then
            lblTipoLeitor2.Visible = True
            cboTipoLeitor2.Visible = True
            lblLeitor2.Text = DLLSessao.TraduzPalavra("Leitor", False, False) & " 2"
            cboBIO.Items.Add(DLLSessao.TraduzPalavra("Entrada", False, False))
            cboBIO.Items.Add(DLLSessao.TraduzPalavra("Saída", False, False))
            cboBIO.Items.Add(DLLSessao.TraduzPalavra("Pergunta E/S", False, False))
            cboCONTROLE_ACESSO.Enabled = False
            chkHABILITAR_OFF_DESCONECTAR.Visible = False
        Else
            lblTipoLeitor2.Visible = False
            cboTipoLeitor2.Visible = False
            lblLeitor2.Text = DLLSessao.TraduzPalavra("Biometria", False, False)
            cboBIO.Items.Add(DLLSessao.TraduzPalavra("Desativado", False, False))
            cboBIO.Items.Add(DLLSessao.TraduzPalavra("Entrada", False, False))
            cboBIO.Items.Add(DLLSessao.TraduzPalavra("Saída", False, False))
            cboBIO.Items.Add(DLLSessao.TraduzPalavra("Pergunta E/S", False, False))
            cboBIO.Items.Add(DLLSessao.TraduzPalavra("Somente verificação", False, False) & " 1:1")
            cboCONTROLE_ACESSO.Enabled = True
            ' The offline-on-disconnect option is only made visible for Online equipment, matching
            ' RetornaEstrutura, which saves it only for Online equipment.
            If stuEquip.Online Then
                chkHABILITAR_OFF_DESCONECTAR.Visible = True
            End If
        End If

        ' Any previous cboBIO choice is lost on a firmware change. This also raises cboBIO's
        ' handler, which updates the digital-verification checkbox.
        cboBIO.SelectedIndex = 0
    End Sub

    Private Sub cboCONTROLE_ACESSO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCONTROLE_ACESSO.SelectedIndexChanged
        alterouDados = True
    End Sub

    Private Sub chkNAO_USAR_PADRAO_CATRACA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNAO_USAR_PADRAO_CATRACA.CheckedChanged
        alterouDados = True

        ' On a turnstile using defaults, the sensors, relays and times are forced to fixed values
        ' and locked. Sensors and relays get indices 1 and 2, and both times get "5". Unchecking
        ' only re-enables the controls and leaves their values as they were.
        If stuEquip.Catraca And Not chkNAO_USAR_PADRAO_CATRACA.Checked Then
            cboSENSOR1.Enabled = False
            cboSENSOR1.SelectedIndex = 1
            cboSENSOR2.Enabled = False
            cboSENSOR2.SelectedIndex = 2
            cboRELE1.Enabled = False
            cboRELE1.SelectedIndex = 1
            cboRELE2.Enabled = False
            cboRELE2.SelectedIndex = 2
            txtTEMPO1.Enabled = False
            txtTEMPO1.Text = "5"
            txtTEMPO2.Enabled = False
            txtTEMPO2.Text = "5"
        Else
            cboSENSOR1.Enabled = True
            cboSENSOR2.Enabled = True
            cboRELE1.Enabled = True
            cboRELE2.Enabled = True
            txtTEMPO1.Enabled = True
            txtTEMPO2.Enabled = True
        End If
    End Sub

    Private Sub chkHABILITAR_OFF_DESCONECTAR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHABILITAR_OFF_DESCONECTAR.CheckedChanged
        alterouDados = True
    End Sub

End Class
