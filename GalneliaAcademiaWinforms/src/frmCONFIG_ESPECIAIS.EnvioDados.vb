' A settings form that shows one group of options at a time and writes every option back through
' DLLSessao. Choosing an entry in lstOPCOES hides all the option panels and shows the one for the
' selected value. Small handlers load and save message texts, reset non-numeric fields and keep
' dependent checkboxes and boxes consistent. EnviarDados then reads every panel and stores plain
' values as text with DLLSessao.SalvarConfig. Person defaults, per-classification screens, expiry
' warnings, ticket printing and biometrics are saved as structures through their own
' Galnelia.Academia classes, all built on the same DLLSessao. DLLSessao, objH7X and
' dtConfigTelasClassif are shared by these methods.
Imports Galnelia.Comum
Imports Galnelia.Academia


Partial Public Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    ' ------------------------------------------------------------------------------------------------
#Region "Carregando dados"

    ''' <summary>
    ''' Any non-Nothing Tag on lstOPCOES makes this handler return before any panel is touched, so
    ''' code that fills or changes the list can set Tag to stop panel switching and clear it
    ''' afterwards.
    ''' </summary>
    Private Sub lstOPCOES_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstOPCOES.SelectedIndexChanged

        If lstOPCOES.Tag IsNot Nothing Then Exit Sub

        ' Every panel is hidden first so that at most one is visible afterwards; a selected value
        ' outside 0 to 17 leaves all panels hidden.
        pnlPASTAS_SISTEMA.Visible = False
        pnlGERAIS.Visible = False
        pnlCOM_ONLINE.Visible = False
        pnlHENRY7X.Visible = False
        pnlFILTROS_PESSOAS.Visible = False
        pnlDVR.Visible = False
        pnlEMAIL.Visible = False
        pnlPADROES_CADASTROS.Visible = False
        pnlGER_TAREFAS.Visible = False
        pnlHUMAM_SMS.Visible = False
        pnlTELAS_PESSOAS.Visible = False
        pnlRENOMEAR_CAMPOS.Visible = False
        pnlFICHADETREINO.Visible = False
        pnlTECNIBRA.Visible = False
        pnlTRIX.Visible = False
        pnlVISUALIZADOR_ACESSOS.Visible = False
        pnlBIOMETRIA_GALNELIA.Visible = False
        pnlANVIZ.Visible = False

        ' The panel is chosen by the item's value, not its position, so list order may differ from
        ' panel order; for example value 15 shows pnlFICHADETREINO and 16 shows
        ' pnlBIOMETRIA_GALNELIA. A value that is not an integer makes Integer.Parse throw a
        ' FormatException.
        Select Case Integer.Parse(lstOPCOES.SelectedValue.ToString)
            Case 0 : pnlGERAIS.Visible = True
            Case 1 : pnlPASTAS_SISTEMA.Visible = True
            Case 2
                pnlCOM_ONLINE.Visible = True
                ' The combo handler is called directly with Nothing arguments so that txtMENSAGEM
                ' shows the stored text for the current message type each time the online panel
                ' opens.
                cboTIPO_MSG_SelectedIndexChanged(Nothing, Nothing)

            Case 3 : pnlHENRY7X.Visible = True
            Case 4 : pnlFILTROS_PESSOAS.Visible = True
            Case 5 : pnlDVR.Visible = True
            Case 6 : pnlEMAIL.Visible = True
            Case 7 : pnlPADROES_CADASTROS.Visible = True
            Case 8 : pnlGER_TAREFAS.Visible = True
            Case 9 : pnlHUMAM_SMS.Visible = True
            Case 10 : pnlTELAS_PESSOAS.Visible = True
            Case 11 : pnlRENOMEAR_CAMPOS.Visible = True
            Case 12 : pnlTECNIBRA.Visible = True
            Case 13 : pnlTRIX.Visible = True
            Case 14 : pnlVISUALIZADOR_ACESSOS.Visible = True
            Case 15 : pnlFICHADETREINO.Visible = True
            Case 16 : pnlBIOMETRIA_GALNELIA.Visible = True
            Case 17 : pnlANVIZ.Visible = True
        End Select

    End Sub


    Private Sub cboTIPO_MSG_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTIPO_MSG.SelectedIndexChanged
        ' The count check keeps SelectedValue from being read on an empty combo. The message text
        ' is read from configuration under the key given by the selected value.
        If cboTIPO_MSG.Items.Count > 0 Then
            txtMENSAGEM.Text = DLLSessao.LerConfig(cboTIPO_MSG.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Stores txtMENSAGEM under the selected message type's key, the same key the combo handler
    ''' reads, so switching types and back shows the saved text.
    ''' </summary>
    Private Sub btnSALVAR_MSG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSALVAR_MSG.Click
        Cursor.Current = Cursors.WaitCursor

        DLLSessao.SalvarConfig(cboTIPO_MSG.SelectedValue.ToString, txtMENSAGEM.Text)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does nothing when objH7X is Nothing. A False result from RegistrarBiometriaOnline is
    ''' reported to the user as a missing registration file.
    ''' </summary>
    Private Sub lnkH7X_REGISTRAR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkH7X_REGISTRAR.LinkClicked
        If objH7X IsNot Nothing Then
            If objH7X.RegistrarBiometriaOnline = False Then
                MsgBox("Arquivo de registro não encontrado", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

#End Region

#Region "Carga de dados da Integração com Biometria Henry7x"

    ''' <summary>
    ''' When focus leaves the field, non-numeric text is replaced with "0" so EnviarDados stores a
    ''' number for Henry7x_Nivel_Seguranca. Text that IsNumeric accepts, such as a decimal, is kept
    ''' as typed. The three handlers below apply the same rule to the other Henry7x fields.
    ''' </summary>
    Private Sub txtNIVEL_SEGURANCA_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNIVEL_SEGURANCA.LostFocus
        If IsNumeric(txtNIVEL_SEGURANCA.Text) = False Then
            txtNIVEL_SEGURANCA.Text = "0"
        End If
    End Sub

    Private Sub txtTEMPO_PESQUISA_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTEMPO_PESQUISA.LostFocus
        If IsNumeric(txtTEMPO_PESQUISA.Text) = False Then
            txtTEMPO_PESQUISA.Text = "0"
        End If
    End Sub

    Private Sub txtQUALIDADE_MIN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQUALIDADE_MIN.LostFocus
        If IsNumeric(txtQUALIDADE_MIN.Text) = False Then
            txtQUALIDADE_MIN.Text = "0"
        End If
    End Sub

    Private Sub txtMINIMO_CAPTURA_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMINIMO_CAPTURA.LostFocus
        If IsNumeric(txtMINIMO_CAPTURA.Text) = False Then
            txtMINIMO_CAPTURA.Text = "0"
        End If
    End Sub


#End Region

#Region "Carga de dados da Integração com DVR"

    ''' <summary>
    ''' Unchecking DVR integration also unchecks and disables photo capture, so DVR_Capturar_Foto is
    ''' saved as False whenever the integration is off.
    ''' </summary>
    Private Sub chkUSAR_DVR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUSAR_DVR.CheckedChanged
        If chkUSAR_DVR.Checked = True Then
            chkDVR_CAPTURA_FOTOS.Enabled = True
        Else
            chkDVR_CAPTURA_FOTOS.Checked = False
            chkDVR_CAPTURA_FOTOS.Enabled = False
        End If
    End Sub


#End Region

#Region "Enviando Dados para a DLL"

    ''' <summary>
    ''' Writes every option on the form in one pass, with a wait cursor that is restored at the end.
    ''' Plain options go through SalvarConfig as text, and grouped options are saved as structures
    ''' by their own classes.
    ''' </summary>
    Private Sub EnviarDados()
        Cursor.Current = Cursors.WaitCursor

        ' Pastas Especiais
        DLLSessao.SalvarConfig("PastaFotos", txtPASTA_FOTOS.Text)
        DLLSessao.SalvarConfig("PastaDigitais", txtPASTA_DIGITAIS.Text)

        'Sistema / Acesso via Online
        DLLSessao.SalvarConfig("NIdentificadorAutomatico", chkIDENT_AUTO.Checked.ToString)
        DLLSessao.SalvarConfig("UsarControleVeiculos", chkATIVAR_ESTACIONAMENTO.Checked.ToString())
        DLLSessao.SalvarConfig("OcultarMaster", chkOCULTAR_MASTER.Checked.ToString())
        DLLSessao.SalvarConfig("SalvarImagensNoBancoDeDados", chkSALVAR_IMAGEM_BD.Checked.ToString())
        DLLSessao.SalvarConfig("Gravar_Aviso_Bloq_Extra", chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS.Checked.ToString())
        DLLSessao.SalvarConfig("UsarMascaraNIdentificador", chkUsarMascaraNIdentificador.Checked.ToString())
        DLLSessao.SalvarConfig("Config_Especial", txtESPECIAL.Text)


        'Filtros
        DLLSessao.SalvarConfig("Nome_Filtro1", txtFILTRO1_SINGULAR.Text)
        DLLSessao.SalvarConfig("Nome_Filtro1_Plural", txtFILTRO1_PLURAL.Text)
        DLLSessao.SalvarConfig("Nome_Filtro2", txtFILTRO2_SINGULAR.Text)
        DLLSessao.SalvarConfig("Nome_Filtro2_Plural", txtFILTRO2_PLURAL.Text)
        DLLSessao.SalvarConfig("Nome_Filtro3", txtFILTRO3_SINGULAR.Text)
        DLLSessao.SalvarConfig("Nome_Filtro3_Plural", txtFILTRO3_PLURAL.Text)
        DLLSessao.SalvarConfig("Nome_Filtro4", txtFILTRO4_SINGULAR.Text)
        DLLSessao.SalvarConfig("Nome_Filtro4_Plural", txtFILTRO4_PLURAL.Text)
        DLLSessao.SalvarConfig("Nome_Filtro5", txtFILTRO5_SINGULAR.Text)
        DLLSessao.SalvarConfig("Nome_Filtro5_Plural", txtFILTRO5_PLURAL.Text)

        ' Runs only after all five filter name pairs have been stored, so the main form's filter
        ' menus are rebuilt after the new names are saved.
        My.Forms.frmPRINCIPAL.ArrumaMenusFiltros()

        'Henry7X
        DLLSessao.SalvarConfig("Henry7x_Nivel_Seguranca", txtNIVEL_SEGURANCA.Text)
        DLLSessao.SalvarConfig("Henry7x_Tempo_Pesquisa", txtTEMPO_PESQUISA.Text)
        DLLSessao.SalvarConfig("Henry7x_Qualidade_Minima", txtQUALIDADE_MIN.Text)
        DLLSessao.SalvarConfig("Henry7x_Minimo_Captura", txtMINIMO_CAPTURA.Text)
        DLLSessao.SalvarConfig("Henry7x_Detectar_Centro_Dedo", chkDETECTAR_CENTRO.Checked.ToString())
        DLLSessao.SalvarConfig("Henry7x_Usa_Leitora_Mesa_Mifare", chkMIFARE_MESA.Checked.ToString())
        DLLSessao.SalvarConfig("Desativar_Provisorio", chkDESATIVAR_PROVISORIO.Checked.ToString())

        DLLSessao.SalvarConfig("HumamSMSConta", txtSMS_CONTA.Text)
        DLLSessao.SalvarConfig("HumamSMSSenha", txtSMS_SENHA.Text)


        ' Integração com DVR
        If chkUSAR_DVR.Checked = True Then
            ' DVR integration is stored as "0" when enabled and as an empty text when disabled,
            ' not as a Boolean.
            DLLSessao.SalvarConfig("IntegracaoDRV_Sistema", "0")
        Else
            DLLSessao.SalvarConfig("IntegracaoDRV_Sistema", "")
        End If

        'Email
        DLLSessao.SalvarConfig("Email_Endereco_Origem", txtEMAIL_ORIGEM.Text)
        DLLSessao.SalvarConfig("Email_Servidor_SMTP", txtEMAIL_SMTP.Text)
        DLLSessao.SalvarConfig("Email_Credencial_Usuario", txtEMAIL_USUARIO.Text)
        DLLSessao.SalvarConfig("Email_Credencial_Senha", txtEMAIL_SENHA.Text)
        ' The stored flag is the inverse of the checkbox, so a checked box saves "False" and an
        ' unchecked box saves "True".
        DLLSessao.SalvarConfig("IPServidor_Manualmente", CStr(Not chkIP_SERVIDOR_ONLINE.Checked))
        If chkIP_SERVIDOR_ONLINE.Checked = False Then
            ' The IP text is written only when the checkbox is unchecked. When it is checked, the
            ' previously stored IPServidorOnline is left unchanged.
            DLLSessao.SalvarConfig("IPServidorOnline", txtIP_SERVIDOR_ONLINE.Text)
        End If
        DLLSessao.SalvarConfig("DVR_Capturar_Foto", chkDVR_CAPTURA_FOTOS.Checked.ToString)
        DLLSessao.SalvarConfig("SugestaoNIdentificador", chkHABILITAR_SUGESTAO.Checked.ToString)
        DLLSessao.SalvarConfig("ExibirNFolhaDisplay", chkEXIBIR_NFOLHA_DISPLAY.Checked.ToString)
        DLLSessao.SalvarConfig("OnlineExibirFelizAniver", chkEXIBIR_FELIZ_ANIVER.Checked.ToString)

        DLLSessao.SalvarConfig("Anviz_Minimo_Captura", nudANVIZ_MIN_DIGITAIS.Value.ToString)

        ' A digit count is stored only when the option is checked and the text parses as an
        ' integer. For example, "6" saves "6", "6a" saves an empty text, and an unchecked box also
        ' saves an empty text.
        If chkSUGESTAO_N_DIGITOS.Checked = True Then
            Dim mValor As Integer
            If Integer.TryParse(txtSUGESTAO_N_DIGITOS.Text, mValor) = True Then
                DLLSessao.SalvarConfig("Sugestao_Quantidade_Digitos", mValor.ToString)
            Else
                DLLSessao.SalvarConfig("Sugestao_Quantidade_Digitos", "")
            End If
        Else
            DLLSessao.SalvarConfig("Sugestao_Quantidade_Digitos", "")
        End If

        DLLSessao.SalvarConfig("Sugestao_Copiar_N_Folha", chkSUGESTAO_COPIAR_N_FOLHA.Checked.ToString)

        'Cadastros Padrões novos
        DLLSessao.SalvarConfig("Padroes_Pessoas", chkPessoas_Padroes.Checked.ToString)
        ' The Padroes_Pessoas flag is always saved, but the default person record is built and
        ' saved only when the box is checked.
        If chkPessoas_Padroes.Checked = True Then
            Dim objPessoas As New Pessoas(DLLSessao)
            Dim mPadrao As New Pessoas.stuPESSOA_PADRAO

            ' Schedule and level default to 1. They take the combo values only when the state is
            ' Ativo and the combo has a selection, so with Bloqueado selected both IDs are saved
            ' as 1 whatever the combos show.
            Dim mIDHorario As Integer = 1
            Dim mIDNivel As Integer = 1

            mPadrao.ClassificacaoID = CInt(cboCLASSIF.SelectedValue)
            mPadrao.EmpresaID = CInt(cboEMPRESA.SelectedValue)

            ' Maps combo positions 0 to 3 to states. With no selection (-1), Estado keeps the
            ' value the structure had when it was created.
            Select Case cboESTADO.SelectedIndex
                Case 0 : mPadrao.Estado = Comum.TipoEstadoPessoa.Ativo
                Case 1 : mPadrao.Estado = Comum.TipoEstadoPessoa.Bloqueado
                Case 2 : mPadrao.Estado = Comum.TipoEstadoPessoa.Livre
                Case 3 : mPadrao.Estado = Comum.TipoEstadoPessoa.Desligado
            End Select

            If mPadrao.Estado = Comum.TipoEstadoPessoa.Ativo Then
                If cboHORARIO.SelectedIndex <> -1 Then mIDHorario = CInt(cboHORARIO.SelectedValue)
                If cboNIVEL.SelectedIndex <> -1 Then mIDNivel = CInt(cboNIVEL.SelectedValue)
            End If

            mPadrao.HorarioID = mIDHorario
            mPadrao.NivelID = mIDNivel

            mPadrao.Master = chkMASTER.Checked
            mPadrao.Obs = txtOBS.Text
            mPadrao.SemDigital = chkN_DIGITAL.Checked
            ' Dates that do not parse are saved as Nothing. The hour fields below are copied as
            ' raw text only when IsDate accepts them; otherwise they keep their initial value.
            If IsDate(mskDATA_INI.Text) = True Then
                mPadrao.ValidadeDataIni = CDate(mskDATA_INI.Text)
            Else
                mPadrao.ValidadeDataIni = Nothing
            End If

            If IsDate(mskDATA_FIM.Text) = True Then
                mPadrao.ValidadeDataFim = CDate(mskDATA_FIM.Text)
            Else
                mPadrao.ValidadeDataFim = Nothing
            End If

            If IsDate(mskHORA_INI.Text) = True Then
                mPadrao.ValidadeHoraIni = mskHORA_INI.Text
            End If
            If IsDate(mskHORA_FIM.Text) = True Then
                mPadrao.ValidadeHoraFim = mskHORA_FIM.Text
            End If

            objPessoas.SalvarPadroes(mPadrao)
        End If


        '########################## Telas de Cada Classificacao ######################################

        Dim objConfigTelasPessoas = New ConfigTelasPessoas(DLLSessao)
        ' All stored screen configurations are deleted first, then each row of
        ' dtConfigTelasClassif is inserted again. The table therefore fully replaces what was
        ' stored, and an empty table leaves no configurations.
        objConfigTelasPessoas.ApagaConfigTela()

        For Each drConfigTelaClassif As DataRow In dtConfigTelasClassif.Rows

            Dim mStruct As New ConfigTelasPessoas.stuConfigTela

            mStruct.ClassificacaoID = CInt(drConfigTelaClassif("classificacao_id"))
            ' The background colour is held in the table as a packed ARGB integer and converted
            ' back to a Color here.
            mStruct.CorFundoTela = Color.FromArgb(CInt(drConfigTelaClassif("cor_fundo_tela")))
            mStruct.BloqueiaFiltro1 = CBool(drConfigTelaClassif("bloqueia_filtro1"))
            mStruct.BloqueiaFiltro2 = CBool(drConfigTelaClassif("bloqueia_filtro2"))
            mStruct.BloqueiaFiltro3 = CBool(drConfigTelaClassif("bloqueia_filtro3"))
            mStruct.BloqueiaFiltro4 = CBool(drConfigTelaClassif("bloqueia_filtro4"))
            mStruct.BloqueiaFiltro5 = CBool(drConfigTelaClassif("bloqueia_filtro5"))


            objConfigTelasPessoas.IncluirConfigTela(mStruct)
        Next

        '########################### Renomear Campos ###################################################

        DLLSessao.SalvarConfig("CONFIG_Nome_Pessoas_NIdentificador", txtNOME_PESSOAS_N_IDENTIFICADOR.Text)
        DLLSessao.SalvarConfig("CONFIG_Nome_Pessoas_NFolha", txtNOME_PESSOAS_MATRICULA.Text)
        DLLSessao.SalvarConfig("CONFIG_Nome_Pessoas_NProvisorio", txtNOME_PESSOAS_N_PROVISORIO.Text)

        ' Email
        DLLSessao.SalvarConfig("Email_Usar_SSL", chkSSL.Checked.ToString)
        DLLSessao.SalvarConfig("Email_Porta_SMTP", txtPORTA_SMTP.Text)

        '        AVISOS DE VENCIMENTO NO ACESSO VIA VISUALIZADOR
        Dim objConfiguracoesAviso As New AvisosVencimento(DLLSessao)
        Dim mConfigAvisos As New AvisosVencimento.stuCONFIG_AVISOS

        ' Exibir Antes do Vencimento
        If chkEXIBIR_AVISO_VENCIMENTO_ANTES.Checked = True Then
            ' TryParse writes directly into the field. Text that does not parse sets it to 0, the
            ' same as leaving the option unchecked.
            Integer.TryParse(txtAVISO_VENCIMENTO_ANTES_DIAS.Text, mConfigAvisos.ExibirDiasAntesVencimento)
        Else
            mConfigAvisos.ExibirDiasAntesVencimento = 0
        End If
        ' Mensagem personalizada
        If chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Checked = True Then
            mConfigAvisos.MsgAntesVencimento = txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Text
        Else
            mConfigAvisos.MsgAntesVencimento = ""
        End If

        ' Exibir na Tolerancia
        If chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.Checked = True Then
            ' Each custom message is saved only when its own checkbox is on; otherwise it is
            ' cleared to an empty text.
            mConfigAvisos.ExibirDentroTolerancia = True
        Else
            mConfigAvisos.ExibirDentroTolerancia = False
        End If
        ' Mensagem personalizada
        If chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Checked = True Then
            mConfigAvisos.MsgDentroTolerancia = txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Text
        Else
            mConfigAvisos.MsgDentroTolerancia = ""
        End If

        objConfiguracoesAviso.SalvarConfigAvisosVencimento(mConfigAvisos)


        'Configurações Tecnibra:
        DLLSessao.SalvarConfig("IHM_Qualidade_Minima", nudTEC_QUALIDADE_MINIMA.Value.ToString)
        DLLSessao.SalvarConfig("IHM_Minimo_Cadastro", nudTEC_MINIMO_CAPTURA.Value.ToString)
        DLLSessao.SalvarConfig("IHM_Nivel_Seguranca", nudTEC_NIVEL_SEGURANCA.Value.ToString)
        DLLSessao.SalvarConfig("IHM_Timeout_Identificacao", nudTEC_TIMEOUT_IDENTIFICACAO.Value.ToString)

        'Config. Trix
        DLLSessao.SalvarConfig("TRIX_Qualidade_Minima", nudTRIX_QUALIDADE_MINIMA.Value.ToString)
        DLLSessao.SalvarConfig("TRIX_Minimo_Captura", nudTRIX_MINIMO_CAPTURA.Value.ToString)
        DLLSessao.SalvarConfig("TRIX_Detectar_Centro_Dedo", chkTRIX_DETECTAR_CENTRO_DEDO.Checked.ToString)

        'Filtro De Visualização
        If chkPERMITEVISUALIZAR.Checked Then
            ' When viewing is allowed, the selected equipment's value is stored. Otherwise an
            ' empty text is stored.
            DLLSessao.SalvarConfig("Permitir_Acessos_Via_Visualizador", cboEQUIPAMENTOS.SelectedValue.ToString)
        Else
            DLLSessao.SalvarConfig("Permitir_Acessos_Via_Visualizador", "")
        End If

        'Configurações de Ficha:
        Dim mFichaConfigImpressaoFicha As New Galnelia.Academia.ConfigImpressaoFicha(DLLSessao)
        Dim MstruConfigs As New ConfigImpressaoFicha.stuConfigs

        ' The list is always created, even when printing is off, so the saved structure never
        ' carries a Nothing list.
        MstruConfigs.ListaEspecifica = New List(Of Integer)
        MstruConfigs.AtivarImpressao = chkFICHA_IMPRIMIRACESSO.Checked
        If MstruConfigs.AtivarImpressao = True Then
            ' Combo positions are cast through CByte to the enums, so each combo's item order must
            ' match its enum's order. A combo with no selection gives -1, which makes CByte throw
            ' an OverflowException.
            MstruConfigs.Acesso = CType(CByte(cboFICHA_IMPRESSAOACESSO.SelectedIndex), ConfigImpressaoFicha.TipoAcesso)
            MstruConfigs.Impressao = CType(CByte(cboFICHA_TIPOIMPRESSAO.SelectedIndex), ConfigImpressaoFicha.TipoImpressao)
            MstruConfigs.Sentido = CType(CByte(cboFICHA_SENTIDO.SelectedIndex), ConfigImpressaoFicha.TipoSentido)
            MstruConfigs.NomeImpressora = cboIMPRESSORAS.SelectedItem.ToString

            If optFICHA_SELECIONAR.Checked = True Then
                ' Each item is selected in turn because SelectedValue only gives the value of the
                ' current item. Checked items add their values, and the list is left with its last
                ' item selected.
                For P As Integer = 0 To lstFICHA_EQUIPAMENTOS.Items.Count - 1
                    lstFICHA_EQUIPAMENTOS.SelectedIndex = P
                    If lstFICHA_EQUIPAMENTOS.GetItemChecked(P) Then
                        MstruConfigs.ListaEspecifica.Add(CInt(lstFICHA_EQUIPAMENTOS.SelectedValue))
                    End If
                Next
            Else
                MstruConfigs.TodosEquipamentos = True
            End If
        End If

        mFichaConfigImpressaoFicha.SalvaConfigs(MstruConfigs)

        ' Galnelia Biometria
        Dim objBiometria = New BiometriaGalnelia(DLLSessao)

        Dim stuConfiguracoes As New BiometriaGalnelia.ConfiguracaoGeral

        ' The quality value passes through Byte before the enum cast. The Convert.ToByte calls
        ' below throw an OverflowException for values outside 0 to 255.
        stuConfiguracoes.QualidadeMinima = CType(CByte(cboSECBIO_QUALIDADE_MINIMA.SelectedValue), BiometriaGalnelia.QualidadeBiometria)
        stuConfiguracoes.MinimoCapturaDigitais = Convert.ToByte(nudSECBIO_MINIMO_CAPTURAS.Value)
        stuConfiguracoes.DesativarConferencia = chkSECBIO_DESATIVAR_CONFERENCIA.Checked
        stuConfiguracoes.Tolerancia = Convert.ToByte(nudSECBIO_TOLERANCIA.Value)
        stuConfiguracoes.RotacaoMaxima = Convert.ToByte(nudSECBIO_ROTACAO_MAXIMA.Value)
        stuConfiguracoes.ChaveLicenca = txtSECBIO_CHAVELICENCA.Text

        objBiometria.SalvarConfiguracaoGeral(stuConfiguracoes)

        Cursor.Current = Cursors.Default
    End Sub


#End Region


    ''' <summary>
    ''' A checked box disables the manual IP field. This matches EnviarDados, which saves the typed
    ''' IP only when the box is unchecked.
    ''' </summary>
    Private Sub chkIP_SERVIDOR_ONLINE_CheckedChanged(sender As Object, e As EventArgs) Handles chkIP_SERVIDOR_ONLINE.CheckedChanged
        txtIP_SERVIDOR_ONLINE.Enabled = Not chkIP_SERVIDOR_ONLINE.Checked
    End Sub
End Class
