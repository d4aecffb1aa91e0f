' Copies stored settings into the special-configuration form's controls through one routine,
' RecebeDados, which reads plain keys with DLLSessao.LerConfig and structured settings from
' Pessoas, ConfigTelasPessoas, AvisosVencimento, ConfigImpressaoFicha and BiometriaGalnelia
' objects built on the same session. Most boolean keys only switch a checkbox on when the stored
' text is exactly "True". Numeric keys fall back to a fixed default when empty. Some
' CheckedChanged handlers are called directly so that dependent controls match the loaded state.
' The per-classification screen settings are loaded into a DataTable kept in the form field
' dtConfigTelasClassif and bound to a list.
Imports Galnelia.ControlsNet
Imports Galnelia.Comum
Imports Galnelia.Academia

Partial Public Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the loading steps in sequence. The combos and lists it selects in (classification,
    ''' company, schedule, level, equipment, printers, quality) must already hold their items,
    ''' because the method only picks entries and does not fill them. Checkboxes are not cleared
    ''' first, so calling it twice never unchecks a box that only the "True" branches touch.
    ''' </summary>
    Private Sub RecebeDados()
        Dim vLeitura As String = DLLSessao.LerConfig("PastaFotos")

        ' Text settings are copied as read, with no validation or trimming.
        txtPASTA_FOTOS.Text = vLeitura

        vLeitura = DLLSessao.LerConfig("PastaDigitais")
        txtPASTA_DIGITAIS.Text = vLeitura

        vLeitura = DLLSessao.LerConfig("NIdentificadorAutomatico")
        ' The comparison is exact and case-sensitive: "true" or "1" does not count. Any value
        ' other than "True" leaves the checkbox in its current state instead of setting it to
        ' False.
        If vLeitura = "True" Then
            chkIDENT_AUTO.Checked = True
        End If

        vLeitura = DLLSessao.LerConfig("OcultarMaster")
        If vLeitura = "True" Then
            chkOCULTAR_MASTER.Checked = True
        End If

        vLeitura = DLLSessao.LerConfig("SalvarImagensNoBancoDeDados")
        If vLeitura = "True" Then
            chkSALVAR_IMAGEM_BD.Checked = True
        End If

        vLeitura = DLLSessao.LerConfig("UsarMascaraNIdentificador")
        If vLeitura.Equals("True") Then
            chkUsarMascaraNIdentificador.Checked = True
        End If

        vLeitura = DLLSessao.LerConfig("UsarControleVeiculos")
        If vLeitura.Equals("True") Then
            chkATIVAR_ESTACIONAMENTO.Checked = True
        End If

        vLeitura = DLLSessao.LerConfig("Gravar_Aviso_Bloq_Extra")
        If vLeitura.Equals("True") Then
            chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS.Checked = True
        End If

        txtESPECIAL.Text = DLLSessao.LerConfig("Config_Especial")

        'Henry 7x
        If tem_henry7x Then
            ' The object is kept in the form field objH7X rather than a local, and it is created
            ' only when tem_henry7x is set.
            objH7X = New Comum.Henry7x(DLLSessao)
            txtCAM_KERNEL.Text = objH7X.RetornaCaminhoKernel7x(False)
            txtH7X_VERSAO.Text = objH7X.RetornaVersaoKernel()
        End If

        'Rótulos de filtros
        txtFILTRO1_SINGULAR.Text = DLLSessao.LerConfig("Nome_Filtro1")
        ' Five filter labels are stored as singular/plural key pairs, Nome_FiltroN and
        ' Nome_FiltroN_Plural.
        txtFILTRO1_PLURAL.Text = DLLSessao.LerConfig("Nome_Filtro1_Plural")
        txtFILTRO2_SINGULAR.Text = DLLSessao.LerConfig("Nome_Filtro2")
        txtFILTRO2_PLURAL.Text = DLLSessao.LerConfig("Nome_Filtro2_Plural")
        txtFILTRO3_SINGULAR.Text = DLLSessao.LerConfig("Nome_Filtro3")
        txtFILTRO3_PLURAL.Text = DLLSessao.LerConfig("Nome_Filtro3_Plural")
        txtFILTRO4_SINGULAR.Text = DLLSessao.LerConfig("Nome_Filtro4")
        txtFILTRO4_PLURAL.Text = DLLSessao.LerConfig("Nome_Filtro4_Plural")
        txtFILTRO5_SINGULAR.Text = DLLSessao.LerConfig("Nome_Filtro5")
        txtFILTRO5_PLURAL.Text = DLLSessao.LerConfig("Nome_Filtro5_Plural")

        vLeitura = DLLSessao.LerConfig("Henry7x_Nivel_Seguranca")
        ' VB's = operator treats a Nothing result like an empty string, so both a missing key and
        ' a blank value get the default. For example, a blank Henry7x_Nivel_Seguranca shows "5".
        If vLeitura = "" Then
            vLeitura = "5"
        End If
        txtNIVEL_SEGURANCA.Text = vLeitura

        vLeitura = DLLSessao.LerConfig("Henry7x_Tempo_Pesquisa")
        If vLeitura = "" Then
            vLeitura = "0"
        End If
        txtTEMPO_PESQUISA.Text = vLeitura

        vLeitura = DLLSessao.LerConfig("Henry7x_Qualidade_Minima")
        If vLeitura = "" Then
            vLeitura = "70"
        End If
        txtQUALIDADE_MIN.Text = vLeitura
        vLeitura = DLLSessao.LerConfig("Henry7x_Minimo_Captura")
        If vLeitura = "" Then
            vLeitura = "2"
        End If
        txtMINIMO_CAPTURA.Text = vLeitura
        vLeitura = DLLSessao.LerConfig("Henry7x_Detectar_Centro_Dedo")
        If vLeitura <> "" Then
            ' The string is converted implicitly to Boolean, so only text such as "True" or
            ' "False" works. Any other non-empty text throws InvalidCastException.
            chkDETECTAR_CENTRO.Checked = vLeitura
        End If
        vLeitura = DLLSessao.LerConfig("Henry7x_Usa_Leitora_Mesa_Mifare")
        If vLeitura <> "" Then
            chkMIFARE_MESA.Checked = vLeitura
        End If

        '2013-11-14 - Verificar uso do DVR
        vLeitura = DLLSessao.LerConfig("IntegracaoDRV_Sistema")
        ' Any non-empty value turns the option on, not just "True". Setting Checked to True raises
        ' CheckedChanged when the value changes. In the else branch nothing changes, so the
        ' handler is called by hand so that the controls that depend on it reflect the unchecked
        ' state.
        If vLeitura <> "" Then
            chkUSAR_DVR.Checked = True
        Else
            chkUSAR_DVR_CheckedChanged(Nothing, Nothing)
        End If

        vLeitura = DLLSessao.LerConfig("Desativar_Provisorio")
        If vLeitura = "True" Then
            chkDESATIVAR_PROVISORIO.Checked = True
        End If

        '07/04/2014
        'Sugestão de n.identificador
        vLeitura = DLLSessao.LerConfig("SugestaoNIdentificador")
        If vLeitura = "True" Then chkHABILITAR_SUGESTAO.Checked = True

        ' The sub-options are read only when the suggestion feature is on. Otherwise their
        ' controls keep their designer state.
        If chkHABILITAR_SUGESTAO.Checked Then
            vLeitura = DLLSessao.LerConfig("Sugestao_Quantidade_Digitos")
            If Not String.IsNullOrEmpty(vLeitura) Then
                ' A stored digit count both ticks the checkbox and fills the box. An empty value
                ' leaves both untouched.
                chkSUGESTAO_N_DIGITOS.Checked = True
                txtSUGESTAO_N_DIGITOS.Text = vLeitura
            End If

            vLeitura = DLLSessao.LerConfig("Sugestao_Copiar_N_Folha")
            If vLeitura = "True" Then chkSUGESTAO_COPIAR_N_FOLHA.Checked = True
        End If

        txtEMAIL_ORIGEM.Text = DLLSessao.LerConfig("Email_Endereco_Origem")
        txtEMAIL_SMTP.Text = DLLSessao.LerConfig("Email_Servidor_SMTP")
        txtEMAIL_USUARIO.Text = DLLSessao.LerConfig("Email_Credencial_Usuario")
        txtEMAIL_SENHA.Text = DLLSessao.LerConfig("Email_Credencial_Senha")

        '12/08/2014: Caso ela não exista, vai sair marcado a opção para puxar o IP do servidor online automaticamente.
        If DLLSessao.LerConfig("IPServidor_Manualmente") = "True" Then
            chkIP_SERVIDOR_ONLINE.Checked = False
        Else
            chkIP_SERVIDOR_ONLINE.Checked = True
        End If

        txtIP_SERVIDOR_ONLINE.Text = DLLSessao.LerConfig("IPServidorOnline")
        ' Called after both the checkbox and the IP text are set, so the handler applies the final
        ' state even when assigning Checked raised no event.
        chkIP_SERVIDOR_ONLINE_CheckedChanged(Nothing, Nothing)

        '17/07/2014
        vLeitura = DLLSessao.LerConfig("DVR_Capturar_Foto")
        If vLeitura = "True" Then
            chkDVR_CAPTURA_FOTOS.Checked = True
        End If

        txtSMS_CONTA.Text = DLLSessao.LerConfig("HumamSMSConta")
        txtSMS_SENHA.Text = DLLSessao.LerConfig("HumamSMSSenha")


        '23/11/2016: V1.6.1.0
        If DLLSessao.LerConfig("ExibirNFolhaDisplay") = "True" Then
            ' Unlike the earlier flags, both branches assign Checked, so this box always ends
            ' matching the stored value.
            chkEXIBIR_NFOLHA_DISPLAY.Checked = True
        Else
            chkEXIBIR_NFOLHA_DISPLAY.Checked = False
        End If

        '16/04/2018: V1.11.0.0
        If (DLLSessao.LerConfig("OnlineExibirFelizAniver").Equals("True")) Then
            chkEXIBIR_FELIZ_ANIVER.Checked = True
        Else
            chkEXIBIR_FELIZ_ANIVER.Checked = False
        End If

        '13/06/2018: V1.12.0.0
        vLeitura = DLLSessao.LerConfig("Padroes_Pessoas")
        If vLeitura = "True" Then
            chkPessoas_Padroes.Checked = True
        End If
        ' Called unconditionally for the same reason as the DVR handler: the box may stay
        ' unchecked, which fires no event.
        chkPessoas_Padroes_CheckedChanged(Nothing, Nothing)
        If chkPessoas_Padroes.Checked Then
            Dim objPessoas As New Pessoas(DLLSessao)
            Dim configPessoas As New Pessoas.stuPESSOA_PADRAO

            ' The fields of configPessoas are applied only when CarregarPadroes returns True. On
            ' False every default-person control keeps its current value.
            If objPessoas.CarregarPadroes(configPessoas) Then
                Procura_Item_Combo(cboCLASSIF, configPessoas.ClassificacaoID.ToString())
                Procura_Item_Combo(cboEMPRESA, configPessoas.EmpresaID.ToString())
                ' The combo order must be Ativo, Bloqueado, Livre, Desligado. Any other state
                ' leaves the current selection as it is.
                Select Case configPessoas.Estado
                    Case TipoEstadoPessoa.Ativo
                        cboESTADO.SelectedIndex = 0
                    Case TipoEstadoPessoa.Bloqueado
                        cboESTADO.SelectedIndex = 1
                    Case TipoEstadoPessoa.Livre
                        cboESTADO.SelectedIndex = 2
                    Case TipoEstadoPessoa.Desligado
                        cboESTADO.SelectedIndex = 3
                End Select
                Procura_Item_Combo(cboHORARIO, configPessoas.HorarioID.ToString())
                Procura_Item_Combo(cboNIVEL, configPessoas.NivelID.ToString())

                ' For a Date, Nothing is the default value (01/01/0001 00:00), so that value is
                ' treated as unset and the mask stays as it was.
                If configPessoas.ValidadeDataIni <> Nothing Then
                    ' The format gives day/month/year: 5 March 2020 becomes "05/03/2020". The "/"
                    ' is replaced by the current culture's date separator.
                    mskDATA_INI.Text = configPessoas.ValidadeDataIni.ToString("dd/MM/yyyy")
                End If
                If configPessoas.ValidadeDataFim <> Nothing Then
                    mskDATA_FIM.Text = configPessoas.ValidadeDataFim.ToString("dd/MM/yyyy")
                End If
                ' The hour fields are compared with IsNot, so a Nothing hour is skipped and any
                ' other string, even an empty one, is written to the mask.
                If configPessoas.ValidadeHoraIni IsNot Nothing Then
                    mskHORA_INI.Text = configPessoas.ValidadeHoraIni
                End If
                If configPessoas.ValidadeHoraFim IsNot Nothing Then
                    mskHORA_FIM.Text = configPessoas.ValidadeHoraFim
                End If
                txtOBS.Text = configPessoas.Obs
                chkN_DIGITAL.Checked = configPessoas.SemDigital
                chkMASTER.Checked = configPessoas.Master

            End If
        End If

        ' A new table is built on every call, replacing any earlier one in the field. The columns
        ' are declared in the exact order of the values passed to Rows.Add below.
        dtConfigTelasClassif = New DataTable
        dtConfigTelasClassif.Columns.Add("classificacao_id", GetType(Int32))
        dtConfigTelasClassif.Columns.Add("classificacao_nome", GetType(String))
        ' Stores the background color as an Int32 from Color.ToArgb, so it can be rebuilt later
        ' with Color.FromArgb.
        dtConfigTelasClassif.Columns.Add("cor_fundo_tela", GetType(Int32))
        dtConfigTelasClassif.Columns.Add("bloqueia_filtro1", GetType(Boolean))
        dtConfigTelasClassif.Columns.Add("bloqueia_filtro2", GetType(Boolean))
        dtConfigTelasClassif.Columns.Add("bloqueia_filtro3", GetType(Boolean))
        dtConfigTelasClassif.Columns.Add("bloqueia_filtro4", GetType(Boolean))
        dtConfigTelasClassif.Columns.Add("bloqueia_filtro5", GetType(Boolean))

        Dim objTelaPessoas As New Galnelia.Comum.ConfigTelasPessoas(DLLSessao)
        Dim objClassifs As New Galnelia.Comum.Classificacoes(DLLSessao)

        For Each cfgTela In objTelaPessoas.RetornaConfigsTelas()
            ' Values are matched to columns by position. Adding or reordering a column above
            ' without changing this call puts values in the wrong columns or raises a type error.
            ' The display name comes from the Classificacoes lookup, not from the screen config.
            dtConfigTelasClassif.Rows.Add(cfgTela.ClassificacaoID, objClassifs.RetornaDescricao(cfgTela.ClassificacaoID),
                                          cfgTela.CorFundoTela.ToArgb(), cfgTela.BloqueiaFiltro1, cfgTela.BloqueiaFiltro2,
                                          cfgTela.BloqueiaFiltro3, cfgTela.BloqueiaFiltro4, cfgTela.BloqueiaFiltro5)
        Next

        ' Binding happens after all rows are added. DisplayMember shows the name while ValueMember
        ' gives the classification id as the selected value.
        lstCLASSIFICACOES.DataSource = dtConfigTelasClassif
        lstCLASSIFICACOES.DisplayMember = "classificacao_nome"
        lstCLASSIFICACOES.ValueMember = "classificacao_id"

        'Configurações de nome de pessoas 21/08/2018
        txtNOME_PESSOAS_N_IDENTIFICADOR.Text = DLLSessao.LerConfig("CONFIG_Nome_Pessoas_NIdentificador")
        txtNOME_PESSOAS_MATRICULA.Text = DLLSessao.LerConfig("CONFIG_Nome_Pessoas_NFolha")
        txtNOME_PESSOAS_N_PROVISORIO.Text = DLLSessao.LerConfig("CONFIG_Nome_Pessoas_NProvisorio")

        vLeitura = DLLSessao.LerConfig("Email_Usar_SSL")
        If (vLeitura.Equals("True")) Then chkSSL.Checked = True
        txtPORTA_SMTP.Text = DLLSessao.LerConfig("Email_Porta_SMTP")

        Dim avisos As New AvisosVencimento(DLLSessao)
        Dim config As AvisosVencimento.stuCONFIG_AVISOS = avisos.RetornaConfigAvisosVencimento()

        ' A positive day count both enables the warning and shows the number. For example, 10
        ' checks the box and writes "10". Zero or a negative value unchecks it and leaves the day
        ' box as it was.
        If config.ExibirDiasAntesVencimento > 0 Then
            chkEXIBIR_AVISO_VENCIMENTO_ANTES.Checked = True
            txtAVISO_VENCIMENTO_ANTES_DIAS.Text = config.ExibirDiasAntesVencimento.ToString()
        Else
            chkEXIBIR_AVISO_VENCIMENTO_ANTES.Checked = False
        End If

        ' A specific message is considered set only when it is non-empty. Otherwise the box is
        ' unchecked and the old text is kept.
        If Not String.IsNullOrEmpty(config.MsgAntesVencimento) Then
            chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Checked = True
            txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Text = config.MsgAntesVencimento
        Else
            chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Checked = False
        End If

        If config.ExibirDentroTolerancia Then
            chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.Checked = True
        Else
            chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.Checked = False
        End If

        If Not String.IsNullOrEmpty(config.MsgDentroTolerancia) Then
            chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Checked = True
            txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Text = config.MsgDentroTolerancia
        Else
            chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Checked = False
        End If

        vLeitura = DLLSessao.LerConfig("IHM_Qualidade_Minima")
        If vLeitura = "" Then
            vLeitura = "70"
        End If
        ' CInt throws on non-numeric stored text. NumericUpDown.Value throws
        ' ArgumentOutOfRangeException when the number falls outside the control's Minimum and
        ' Maximum, so the defaults must lie within that range.
        nudTEC_QUALIDADE_MINIMA.Value = CInt(vLeitura)

        vLeitura = DLLSessao.LerConfig("IHM_Minimo_Cadastro")
        If vLeitura = "" Then
            vLeitura = "2"
        End If
        nudTEC_MINIMO_CAPTURA.Value = CInt(vLeitura)

        vLeitura = DLLSessao.LerConfig("IHM_Nivel_Seguranca")
        If vLeitura = "" Then
            vLeitura = "4"
        End If
        nudTEC_NIVEL_SEGURANCA.Value = CInt(vLeitura)

        vLeitura = DLLSessao.LerConfig("IHM_Timeout_Identificacao")
        If vLeitura = "" Then
            vLeitura = "0"
        End If
        nudTEC_TIMEOUT_IDENTIFICACAO.Value = CInt(vLeitura)

        'Trix

        vLeitura = DLLSessao.LerConfig("TRIX_Qualidade_Minima")
        If vLeitura = "" Then
            vLeitura = "70"
        End If
        nudTRIX_QUALIDADE_MINIMA.Value = CInt(vLeitura)
        vLeitura = DLLSessao.LerConfig("TRIX_Minimo_Captura")
        If vLeitura = "" Then
            vLeitura = "2"
        End If
        nudTRIX_MINIMO_CAPTURA.Value = CInt(vLeitura)

        vLeitura = DLLSessao.LerConfig("TRIX_Detectar_Centro_Dedo")
        ' Assigns the comparison result directly, so any value other than "True" actively unchecks
        ' the box.
        chkTRIX_DETECTAR_CENTRO_DEDO.Checked = vLeitura.Equals("True")

        vLeitura = DLLSessao.LerConfig("Permitir_Acessos_Via_Visualizador")
        ' The same key is both the on/off flag and the equipment value to select. A non-empty
        ' value must be numeric for CInt, and it selects something only if the combo holds a
        ' matching value.
        If vLeitura <> "" Then
            chkPERMITEVISUALIZAR.Checked = True
            cboEQUIPAMENTOS.SelectedValue = CInt(vLeitura)
        End If

        '20/08/2019 - Ficha de acesso
        Dim Impressao As New ConfigImpressaoFicha(DLLSessao)
        Dim cfgImpressao As ConfigImpressaoFicha.stuConfigs = Impressao.CarregaConfigs()

        chkFICHA_IMPRIMIRACESSO.Checked = cfgImpressao.AtivarImpressao
        ' The enable state is applied right away from the loaded flag. The remaining print
        ' settings below are read only when printing is active.
        HabilitarDesabilitarComponentes(chkFICHA_IMPRIMIRACESSO.Checked)

        If chkFICHA_IMPRIMIRACESSO.Checked Then
            optFICHA_TODOS.Checked = cfgImpressao.TodosEquipamentos
            ' When printing is not for all equipment, the "select" option is checked and each
            ' stored equipment is ticked in the checked list.
            If Not cfgImpressao.TodosEquipamentos Then
                optFICHA_SELECIONAR.Checked = True
                ' For each stored id, every list item is selected in turn so its SelectedValue can
                ' be compared as text. Matches are ticked. With 2 stored ids and 5 items this
                ' makes 10 selection changes and leaves the selection on the last item. An id that
                ' matches no item is ignored.
                For Each item In cfgImpressao.ListaEspecifica
                    For i = 0 To lstFICHA_EQUIPAMENTOS.Items.Count - 1
                        lstFICHA_EQUIPAMENTOS.SelectedIndex = i
                        If lstFICHA_EQUIPAMENTOS.SelectedValue.ToString() = item.ToString() Then
                            lstFICHA_EQUIPAMENTOS.SetItemChecked(i, True)
                        End If
                    Next
                Next
            End If
            ' The stored numbers are used directly as combo indexes, so the order of the combo
            ' items must match the stored values. A value outside the item range throws
            ' ArgumentOutOfRangeException.
            cboFICHA_IMPRESSAOACESSO.SelectedIndex = cfgImpressao.Acesso
            cboFICHA_SENTIDO.SelectedIndex = cfgImpressao.Sentido
            cboFICHA_TIPOIMPRESSAO.SelectedIndex = cfgImpressao.Impressao
            cboIMPRESSORAS.SelectedItem = cfgImpressao.NomeImpressora
        End If

        '[Início] Galnelia Bio - 14/11/2019
        Dim objSecBio As New Galnelia.Comum.BiometriaGalnelia(DLLSessao)
        Dim objBase As Galnelia.Comum.BiometriaGalnelia.ConfiguracaoGeral = objSecBio.RetornaConfiguracaoGeral

        ' The quality setting is converted to Byte and then to text, so the combo entry is located
        ' by its numeric form. For example, a quality of 3 is looked up as "3".
        Procura_Item_Combo(cboSECBIO_QUALIDADE_MINIMA, CType(objBase.QualidadeMinima, Byte).ToString)
        nudSECBIO_MINIMO_CAPTURAS.Value = objBase.MinimoCapturaDigitais
        chkSECBIO_DESATIVAR_CONFERENCIA.Checked = objBase.DesativarConferencia
        nudSECBIO_TOLERANCIA.Value = objBase.Tolerancia
        nudSECBIO_ROTACAO_MAXIMA.Value = objBase.RotacaoMaxima
        txtSECBIO_CHAVELICENCA.Text = objBase.ChaveLicenca
        '[Fim] Galnelia Bio - 14/11/2019

        'Anviz
        vLeitura = DLLSessao.LerConfig("Anviz_Minimo_Captura")
        If vLeitura = "" Then
            vLeitura = "2"
        End If
        ' Follows the same empty-means-default pattern as the other capture minimums, with a
        ' default of 2 and the same CInt and range limits.
        nudANVIZ_MIN_DIGITAIS.Value = CInt(vLeitura)

    End Sub
End Class
