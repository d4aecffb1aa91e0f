' Fills the person-editing form from stored records. Carrega_dados looks up one person by id and,
' when the lookup succeeds, copies each field into the form's controls, resolves who created and
' last changed the record, and loads photos, per-function schedules, extra levels, classes and
' vehicle links before applying change restrictions. Carrega_Dados_Padroes instead pre-fills a
' smaller set of fields from saved defaults, and only when the "Padroes_Pessoas" setting reads
' "True". Both need the combo boxes already bound, because Procura_Item_Combo picks an entry by
' the id as text. Carrega_dados keeps the id and the state as loaded in the form fields xID_PESSOA
' and estado_antigo.
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Galnelia.ControlsNet

Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the person with id xID into the form. If LocalizarPessoa returns False, no control is
    ''' touched and only CalculaIdade runs before the cursor is restored.
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Integer)

        Cursor.Current = Cursors.WaitCursor

        Dim objPESSOAS As New Pessoas(DLLSessao)
        Dim stuPESS As New Pessoas.stuPESSOA
        Dim objUsu As New Usuarios(DLLSessao)
        Dim objconsultas As New Comum.Consultas(DLLSessao)
        Dim objhenry7x As New Henry7x(DLLSessao)
        Dim stuHENRY7x As New Henry7x.Config7xPessoa

        ' All loading below depends on the lookup returning True and filling stuPESS.
        If objPESSOAS.LocalizarPessoa(xID, stuPESS) = True Then

            ' Stored before the photo and schedule steps, which read xID_PESSOA rather than xID.
            Me.xID_PESSOA = xID

            txtMATRICULA.Text = stuPESS.NIdentificador
            txtNOME.Text = stuPESS.Nome
            ' Each id is passed as text, so the combo must already hold entries whose ids match
            ' that text.
            Procura_Item_Combo(cboCLASSIF, stuPESS.ClassificacaoID.ToString)
            Procura_Item_Combo(cboEMPRESA, stuPESS.EmpresaID.ToString)
            Procura_Item_Combo(cboHORARIO, stuPESS.HorarioID.ToString)
            Procura_Item_Combo(cboNIVEL, stuPESS.NivelID.ToString)
            txtFOLHA.Text = stuPESS.NFolha

            ' The combo items must be in the order Ativo, Bloqueado, Livre, Desligado. Any
            ' other state leaves the current selection unchanged.
            Select Case stuPESS.Estado
                Case TipoEstadoPessoa.Ativo
                    cboESTADO.SelectedIndex = 0
                Case TipoEstadoPessoa.Bloqueado
                    cboESTADO.SelectedIndex = 1
                Case TipoEstadoPessoa.Livre
                    cboESTADO.SelectedIndex = 2
                Case TipoEstadoPessoa.Desligado
                    cboESTADO.SelectedIndex = 3
            End Select
            ' Keeps the state as it was loaded, before the user can change cboESTADO.
            Me.estado_antigo = stuPESS.Estado

            ' A Date compared with Nothing is tested against its default value, so an unset date
            ' leaves the masked box as it was.
            If stuPESS.ValidadeDataIni <> Nothing Then
                mskDATA_INI.Text = stuPESS.ValidadeDataIni.ToString("dd/MM/yyyy")
            End If
            If stuPESS.ValidadeDataFim <> Nothing Then
                mskDATA_FIM.Text = stuPESS.ValidadeDataFim.ToString("dd/MM/yyyy")
            End If
            ' Hours are strings; only Nothing is skipped, and an empty string is still written.
            If stuPESS.ValidadeHoraIni IsNot Nothing Then
                mskHORA_INI.Text = stuPESS.ValidadeHoraIni
            End If
            If stuPESS.ValidadeHoraFim IsNot Nothing Then
                mskHORA_FIM.Text = stuPESS.ValidadeHoraFim
            End If
            txtOBS.Text = stuPESS.Obs
            chkN_DIGITAL.Checked = stuPESS.SemDigital
            chkMASTER.Checked = stuPESS.Master
            ' The creation stamp is always shown, as the user name, a dash and the date with time
            ' to the second.
            txtINCLUIDO.Text = objUsu.RetornaNome(stuPESS.ControleReg.CriacaoIDUsuario) & " - " & stuPESS.ControleReg.CriacaoData.ToString("dd/MM/yyyy HH:mm:ss")
            ' An editor id of 0 marks a record never changed; in that case txtALTERADO keeps its
            ' current text.
            If stuPESS.ControleReg.AlteracaoIDUsuario <> 0 Then
                txtALTERADO.Text = objUsu.RetornaNome(stuPESS.ControleReg.AlteracaoIDUsuario) & " - " & stuPESS.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")
            End If
            txtENDERECO.Text = stuPESS.Endereco
            txtBAIRRO.Text = stuPESS.Bairro
            txtCIDADE.Text = stuPESS.Cidade
            txtESTADO.Text = stuPESS.UF
            mskCEP.Text = stuPESS.Cep
            txtTELEFONE.Text = stuPESS.Telefone
            txtCELULAR.Text = stuPESS.Celular
            txtEMAIL.Text = stuPESS.EMail
            txtRG.Text = stuPESS.RG
            If stuPESS.RGExped <> Nothing Then
                mskEXPEDICAO.Text = stuPESS.RGExped.ToString("dd/MM/yyyy")
            End If
            txtSSP.Text = stuPESS.RGSSP
            txtCPF.Text = stuPESS.CPF
            txtPAI.Text = stuPESS.NomePai
            txtMAE.Text = stuPESS.NomeMae
            txtNOME_EMPRESA.Text = stuPESS.EmpresaNome
            txtCARGO.Text = stuPESS.Cargo
            txtEMPRESA_FONE.Text = stuPESS.EmpresaFone
            txtEMPRESA_RAMAL.Text = stuPESS.Ramal
            ' Item 0 of cboSEXO must be the masculine entry; any other value selects item 1.
            If stuPESS.SexoMasculino = True Then
                cboSEXO.SelectedIndex = 0
            Else
                cboSEXO.SelectedIndex = 1
            End If
            If stuPESS.Nascimento <> Nothing Then
                mskNASCIMENTO.Text = stuPESS.Nascimento.ToString("dd/MM/yyyy")
            End If
            Procura_Item_Combo(cboESTADO_CIVIL, stuPESS.EstadoCivilID.ToString)
            txtNACIONALIDADE.Text = stuPESS.Pais
            txtNATURALIDADE.Text = stuPESS.Naturalidade
            ' A filter combo is set only when its label has text; an empty label leaves that combo
            ' untouched.
            If lblFILTRO1.Text <> "" Then
                Procura_Item_Combo(cboFILTRO1, stuPESS.Filtro1ID.ToString)
            End If
            If lblFILTRO2.Text <> "" Then
                Procura_Item_Combo(cboFILTRO2, stuPESS.Filtro2ID.ToString)
            End If
            If lblFILTRO3.Text <> "" Then
                Procura_Item_Combo(cboFILTRO3, stuPESS.Filtro3ID.ToString)
            End If
            If lblFILTRO4.Text <> "" Then
                Procura_Item_Combo(cboFILTRO4, stuPESS.Filtro4ID.ToString)
            End If
            If lblFILTRO5.Text <> "" Then
                Procura_Item_Combo(cboFILTRO5, stuPESS.Filtro5ID.ToString)
            End If
            txtPROVISORIO.Text = stuPESS.NProvisorio
            If stuPESS.ProvisorioInicio <> Nothing Then
                mskPROVISORIO_INICIO.Text = stuPESS.ProvisorioInicio.ToString("dd/MM/yyyy")
            End If
            If stuPESS.ProvisorioFim <> Nothing Then
                mskPROVISORIO_FIM.Text = stuPESS.ProvisorioFim.ToString("dd/MM/yyyy")
            End If

            pnlUSUARIOS.Visible = True

            ' The person's H7xConfig value is converted into a configuration whose three relay
            ' flags drive the checkboxes below.
            stuHENRY7x = objhenry7x.RetornaConfig7xPessoa(stuPESS.H7xConfig)

            chk7XRELE1.Checked = stuHENRY7x.Rele1
            chk7XRELE2.Checked = stuHENRY7x.Rele2
            chk7XRELE3.Checked = stuHENRY7x.Rele3

            Procura_Item_Combo(cboPROC_LIBERADO, stuPESS.ProcessoLiberadoID.ToString)
            Procura_Item_Combo(cboPROC_NEGADO, stuPESS.ProcessoNegadoID.ToString)

            chkNAO_UTILIZAR_TECLADO.Checked = stuPESS.NaoUtilizarTeclado
            chkGERAR_AUTO_COBRANCA.Checked = stuPESS.GerarBoletoAutomaticamente
            chkUSAR_ENDERECO_COBRANCA.Checked = stuPESS.UsarEnderecoCobranca
            Procura_Item_Combo(cboCONTA_BOLETO, stuPESS.ContaBoletoID.ToString)
            txtCOBRANCA_BAIRRO.Text = stuPESS.CobrancaBairro
            txtCOBRANCA_CEP.Text = stuPESS.CobrancaCEP
            txtCOBRANCA_CIDADE.Text = stuPESS.CobrancaCidade
            txtCOBRANCA_ENDERECO.Text = stuPESS.CobrancaEndereco
            txtCOBRANCA_ESTADO.Text = stuPESS.CobrancaUF

            ' A null or empty password clears the checkbox. Otherwise the stored value fills the
            ' password box and the confirmation box is disabled.
            If String.IsNullOrEmpty(stuPESS.SenhaConsumo) = True Then
                chkEXIGIR_SENHA_CONSUMO.Checked = False
            Else
                chkEXIGIR_SENHA_CONSUMO.Checked = True
                txtSENHA_CONSUMO.Text = stuPESS.SenhaConsumo
                txtREPETIR_SENHA_CONSUMO.Enabled = False
            End If

            ' Photo slots follow the table bound to cboFOTOS: row i's "id" picks the photo opened
            ' into arrFOTOS(i). For example, rows with ids 4 and 9 fill slots 0 and 1. The combo
            ' must be bound to a DataTable before this runs.
            Dim dtFotos As DataTable = CType(cboFOTOS.DataSource, DataTable)
            For i As Integer = 0 To dtFotos.Rows.Count - 1
                arrFOTOS(i) = objPESSOAS.AbreFoto(xID_PESSOA, CInt(dtFotos.Rows(i).Item("id")))
            Next i

            ' Calling the handler directly, with no sender or arguments, shows the photo for the
            ' current combo selection.
            cboFOTOS_SelectedIndexChanged(Nothing, Nothing)

            ' The grid is expected to hold one row per function already. Each schedule link
            ' returned for this person writes its schedule name into the first row with the same
            ' funcao_id, and links with no matching row are ignored.
            If dgvFUNCOES_HORARIOS.Rows.Count <> 0 Then
                Using objConf As DataTable = objconsultas.RetornaTabela("select h.nome as horario, f.id as funcao_id from horarios h, pessoas p, equipamentos_funcoes f, pessoas_hor_funcoes phf where p.id = " & xID_PESSOA.ToString & " and phf.pessoa_id = p.id and phf.horario_id = h.id and phf.funcao_id = f.id", 0, False)
                    For Each conf As DataRow In objConf.Rows
                        For i As Integer = 0 To dgvFUNCOES_HORARIOS.Rows.Count - 1
                            If CInt(dgvFUNCOES_HORARIOS.Item("funcao_id", i).Value) = CInt(conf("funcao_id")) Then
                                dgvFUNCOES_HORARIOS.Item("horario", i).Value = conf("horario").ToString
                                Exit For
                            End If
                        Next
                    Next
                End Using
                ' The id column is hidden only after matching, since the match reads its values.
                dgvFUNCOES_HORARIOS.Columns.Item("funcao_id").Visible = False
            End If

            ' Vehicle links are loaded into Me.veiculos only when the vehicles link is visible.
            If lnkVEICULOS.Visible = True Then
                Dim objVeiculos As New Veiculos(DLLSessao)
                Me.veiculos = objVeiculos.RetornaLigacoesVeiculos(Me.xID_PESSOA)
            End If

            ' The result is placed straight after "in" in the query, so it must already be a
            ' bracketed id list such as "(3,7)". An empty or null result means no extra levels and
            ' clears the checkbox.
            Dim outros_niveis_id As String = objPESSOAS.RetornaLigacoesNiveis(xID)
            ' Clearing first means loading again does not duplicate rows.
            dtOUTROS_NIVEIS.Rows.Clear()
            If Not String.IsNullOrEmpty(outros_niveis_id) Then
                chkOUTROS_NIVEIS.Checked = True
                Using outrosNiveis As DataTable = objconsultas.RetornaTabela("select id, descricao from niveis where id in " & outros_niveis_id & " order by descricao", 0, False)
                    For Each outroNivel As DataRow In outrosNiveis.Rows
                        Me.AdicionarOutroNivel(outroNivel("descricao").ToString, CInt(outroNivel("id")))
                    Next
                End Using
            Else
                chkOUTROS_NIVEIS.Checked = False
            End If

            Dim objTurmas As New Turmas(DLLSessao)
            Dim turmas_id As String = objTurmas.RetornaTurmasPessoa(xID)
            ' Same pattern as the levels: the list is cleared, then refilled from the id list, but
            ' no checkbox is toggled here.
            dtTURMAS.Rows.Clear()
            If Not String.IsNullOrEmpty(turmas_id) Then
                Using turmas As DataTable = objconsultas.RetornaTabela("select id, nome from turmas where id in " & turmas_id & " order by nome", 0, False)
                    For Each turma As DataRow In turmas.Rows
                        Me.AdicionarTurma(CInt(turma("id")), turma("nome").ToString)
                    Next
                End Using
            End If

            ' The translated word "Editar" marks the form as editing an existing record.
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)
            txtMATRICULA.Focus()

            Dim objRestriCad As New RestricoesCadastros(DLLSessao)

            ' With a positive xClassifID the restriction is checked for that classification;
            ' otherwise it is checked for the Pessoas screen. A restriction on Alterar disables
            ' Concluir and sets restri_alt, and neither branch re-enables them.
            If xClassifID > 0 Then
                If objRestriCad.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, xClassifID, RestricoesCadastros.TiposAcao.Alterar) = True Then
                    btnCONCLUIR.Enabled = False
                    restri_alt = True
                End If
            Else
                If objRestriCad.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Alterar) = True Then
                    btnCONCLUIR.Enabled = False
                    restri_alt = True
                End If
            End If
        End If

        ' Runs whether or not the person was found.
        CalculaIdade()

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Pre-fills defaults for a new person, mirroring the first part of Carrega_dados, with the
    ''' same date, hour and state rules.
    ''' </summary>
    Public Sub Carrega_Dados_Padroes()

        ' The setting must equal the exact text "True"; any other value skips the defaults
        ' entirely.
        If DLLSessao.LerConfig("Padroes_Pessoas") = "True" Then

            Dim objPESSOAS As New Pessoas(DLLSessao)
            Dim stuPESS As New Pessoas.stuPESSOA_PADRAO

            If objPESSOAS.CarregarPadroes(stuPESS) = True Then
                ' The default classification is applied only while cboCLASSIF is enabled, so a
                ' disabled combo keeps its current choice.
                If cboCLASSIF.Enabled = True Then
                    Procura_Item_Combo(cboCLASSIF, stuPESS.ClassificacaoID.ToString)
                End If
                Procura_Item_Combo(cboEMPRESA, stuPESS.EmpresaID.ToString)
                ' Uses the same item order for cboESTADO as Carrega_dados; any other state leaves
                ' the selection unchanged.
                Select Case stuPESS.Estado
                    Case TipoEstadoPessoa.Ativo
                        cboESTADO.SelectedIndex = 0
                    Case TipoEstadoPessoa.Bloqueado
                        cboESTADO.SelectedIndex = 1
                    Case TipoEstadoPessoa.Livre
                        cboESTADO.SelectedIndex = 2
                    Case TipoEstadoPessoa.Desligado
                        cboESTADO.SelectedIndex = 3
                End Select
                Procura_Item_Combo(cboHORARIO, stuPESS.HorarioID.ToString)
                Procura_Item_Combo(cboNIVEL, stuPESS.NivelID.ToString)
                If stuPESS.ValidadeDataIni <> Nothing Then
                    mskDATA_INI.Text = stuPESS.ValidadeDataIni.ToString("dd/MM/yyyy")
                End If
                If stuPESS.ValidadeDataFim <> Nothing Then
                    mskDATA_FIM.Text = stuPESS.ValidadeDataFim.ToString("dd/MM/yyyy")
                End If
                If stuPESS.ValidadeHoraIni IsNot Nothing Then
                    mskHORA_INI.Text = stuPESS.ValidadeHoraIni
                End If
                If stuPESS.ValidadeHoraFim IsNot Nothing Then
                    mskHORA_FIM.Text = stuPESS.ValidadeHoraFim
                End If
                txtOBS.Text = stuPESS.Obs
                chkN_DIGITAL.Checked = stuPESS.SemDigital
                chkMASTER.Checked = stuPESS.Master
            End If

        End If

    End Sub

End Class
