' Lets the user send the person's fingerprint templates to chosen equipment, or delete them from
' it, and handles choosing the scanner type and device for a new capture. btnCOM_OK_Click turns
' the combo choice into a list of equipment IDs, sets comunicando and starts thread t on
' ProcessaComunicacao. That thread reads the grid and calls ComunicacaoOffline once per ID,
' gathering error messages, then clears comunicando. The worker changes controls only through
' Invoke with the delegates below, and btnCANCELAR_Click can abort t. The capture handlers fill
' cmbCAP_EQUIP for the chosen biometric type and then open pnlDIGITAL and pnlCAPTURA.
Imports Galnelia.Comum
Imports Galnelia.Comum.ScannersDigitais
Imports Galnelia.Academia
Imports System.Threading
Imports System.Drawing

Partial Public Class frmPESSOA_DIGITAIS
    Inherits System.Windows.Forms.Form

#Region " Controles Thread Safe "
    Private Delegate Sub dlgCHAMA_SUB_SIMPLES()
    ''' <summary>
    ''' Signatures passed to Invoke so the worker thread can change controls on the UI thread;
    ''' CONTROLE_Ativar, CONTROLE_Visivel and pnlPROCESSANDO_Ativar must keep these parameter lists.
    ''' </summary>
    Private Delegate Sub dlgCONTROLE_Ativar(ByVal Controle As Control, ByVal acao As Boolean)
    Private Delegate Sub dlgCONTROLE_Visivel(ByVal Controle As Control, ByVal acao As Boolean)
    Private Delegate Sub dlgPROCESSANDO_Ativar(ByVal visivel As Boolean, ByVal mensagem As String)

    'Thread inicial da comunicação.
    Private Delegate Sub dlgPROCESSO_COMUNICACAO(ByVal array() As Integer)

#End Region

#Region " Sub de Processamento da Comunicação "
    ''' <summary>
    ''' Runs on thread t, started by btnCOM_OK_Click. The parameter is Object because Thread.Start
    ''' takes one Object, and it must hold an Integer() of equipment IDs or the CType below throws.
    ''' </summary>
    Private Sub ProcessaComunicacao(ByVal objARRAY As Object)

        Dim intCONT As Integer
        Dim arrayTEMPLATES() As String
        Dim retorno As stuRESPOSTA_OFFLINE
        Dim errosCOMUNICACAO As String = ""
        Dim array As Integer() = CType(objARRAY, Integer())
        ' Filled only in update mode. In delete mode only arrayTEMPLATES is used.
        Dim tabela As New DataTableListaDigitais With {.minhaSESSAO = DLLSessao}

        ' Sized to the grid row count, so an empty grid gives a zero-length array and nothing is
        ' filled. Slots are written only in delete mode.
        arrayTEMPLATES = New String(dgvGRADE.Rows.Count - 1) {}
        Cursor.Current = Cursors.WaitCursor

        ' The worker may not touch controls directly, so the panel is hidden through Invoke on the
        ' UI thread.
        Me.Invoke(New dlgCONTROLE_Visivel(AddressOf CONTROLE_Visivel), New Object() {pnlCOMUNICAR, False})

        ' This option decides the progress text here, and below it decides which of tabela or
        ' arrayTEMPLATES is built and whether EnviaDigitais or ApagarDigitais is called.
        If Me.optCOM_ATUALIZAR.Checked Then

            Me.MensagemProcesso(True, DLLSessao.TraduzPalavra("Atualizando biometrias"))
        Else

            Me.MensagemProcesso(True, DLLSessao.TraduzPalavra("Excluindo biometrias"))
        End If

        With dgvGRADE
            'Gerando o Array de Templates
            For intCONT = 0 To .Rows.Count - 1

                'Comunicação para atualizar
                If optCOM_ATUALIZAR.Checked Then
                    Dim tipo_bio As Comum.ScannersDigitais.TiposBiometrias = Comum.ScannersDigitais.TiposBiometrias.NaoInformado
                    ' An empty cell leaves NaoInformado. Otherwise the text is converted to Short
                    ' and then cast to the enum, e.g. "3" becomes value 3, and non-numeric text
                    ' throws.
                    If .Rows(intCONT).Cells("tipo_biometria").Value.ToString() <> String.Empty Then
                        tipo_bio = CType(.Rows(intCONT).Cells("tipo_biometria").Value.ToString(), Short)
                    End If
                    ' One row per grid row, all tied to the same PessoaNIdentificador, so every
                    ' equipment gets the full set of templates shown.
                    tabela.IncluirLinha(Me.PessoaNIdentificador, CType(.Rows(intCONT).Cells("dedo_nome").Value, String), CType(.Rows(intCONT).Cells("master").Value, Boolean), CType(.Rows(intCONT).Cells("panico").Value, Boolean), CType(.Rows(intCONT).Cells("template_codigo").Value, String), tipo_bio)

                Else
                    'Comunicação para apagar
                    arrayTEMPLATES(intCONT) = CType(.Rows(intCONT).Cells("template_codigo").Value, String)
                End If

            Next intCONT
        End With

        'inicializando o retorno para evitar erros de unboxing
        retorno.MensagemErro = ""

        'Mandando Mensagem para todos Equipamentos Selecionados
        For intCONT = 0 To array.Length - 1

            ' A new ComunicacaoOffline is created for each equipment and disposed by Using before
            ' the next one.
            Using objCOMUNICACAO As New ComunicacaoOffline(DLLSessao)

                'Se for Atualização encia as digitais, caso contrário apaga.
                If optCOM_ATUALIZAR.Checked Then
                    ' retorno is overwritten for each equipment, so its error message is collected
                    ' right after each call.
                    retorno = objCOMUNICACAO.EnviaDigitais(array(intCONT), tabela)
                    If retorno.ErroComunicacao Then errosCOMUNICACAO &= retorno.MensagemErro & vbCrLf
                Else
                    ' Anviz equipment is skipped in delete mode. The warning is shown once per
                    ' Anviz equipment in the list, and nothing is added to errosCOMUNICACAO for
                    ' it.
                    If Tem_Anviz(array(intCONT)) Then
                        Dim tipo = "Anviz"
                        Dim UTILIZAR_BIOIT As Boolean
                        ' TryParse leaves UTILIZAR_BIOIT False when the setting is missing or not
                        ' a Boolean. It only changes the name shown in the message.
                        Boolean.TryParse(DLLSessao.LerConfig("USAR_BIOIT"), UTILIZAR_BIOIT)
                        If UTILIZAR_BIOIT Then
                            tipo = "BioIT"
                        End If
                        MsgBox(DLLSessao.TraduzPalavra("Para equipamentos " & tipo & ", utilize a tela de manutenção de biometrias para excluir a biometria"), MsgBoxStyle.Exclamation)
                    Else
                        ' The same template array goes to every non-Anviz equipment in the list.
                        retorno = objCOMUNICACAO.ApagarDigitais(array(intCONT), arrayTEMPLATES)
                        If retorno.ErroComunicacao Then errosCOMUNICACAO &= retorno.MensagemErro & vbCrLf
                    End If
                End If

            End Using
        Next

        Cursor.Current = Cursors.Default

        'Tratando o possível erro de comunicação
        If errosCOMUNICACAO <> "" Then
            ' Every failure is shown in one box, one message per line, only after all equipment
            ' has been tried.
            MsgBox(errosCOMUNICACAO, MsgBoxStyle.Critical)
        End If

        ' Hides the processing panel and clears the comunicando flag that btnCOM_OK_Click set
        ' before it started the thread.
        Me.MensagemProcesso(False, "")
        comunicando = False

    End Sub

#End Region

    ''' <summary>
    ''' Looks the equipment up by ID and compares its brand in upper case, so "Anviz" and "anviz"
    ''' both return True.
    ''' </summary>
    Public Function Tem_Anviz(idEQUIP As Integer) As Boolean
        Dim equipamento As New Comum.Equipamentos.stuEQUIPAMENTO
        Dim eq As New Comum.Equipamentos(DLLSessao)
        Dim list As New Comum.ListaEquipamentosDisponiveis(DLLSessao, False)

        eq.LocalizarEquipamento(idEQUIP, equipamento)

        If list.RetornaMarca(equipamento.Tipo).ToUpper() = "ANVIZ" Then
            Return True
        End If

        Return False
    End Function

#Region " Prepara Combos "
    Private Sub PreparaComboEquipamentos()

        Dim intCONT As Integer
        Dim consulta As New Consultas(DLLSessao)
        Dim listaEquipamentos As New ListaEquipamentosDisponiveis(DLLSessao, False)
        Dim resultado As DataTable
        Dim tabela As New DataTable

        With tabela
            .Columns.Add("id", GetType(System.Int32))
            .Columns.Add("nome", GetType(System.String))
            .Rows.Add(0, DLLSessao.TraduzPalavra("Todos"))
            .Rows.Add(0, DLLSessao.TraduzPalavra("Todos que permitem acesso"))
        End With

        'Carregando os equipamentos cadastrados no banco de dados
        resultado = consulta.RetornaTabela("SELECT ID, CODIGO, descricao, tipo from equipamentos order by codigo")

        For intCONT = 0 To resultado.Rows.Count - 1
            ' Keeps only equipment types that use fingerprints, and leaves out ControleAcesso
            ' types.
            If listaEquipamentos.UsaDigital(CType(resultado.Rows(intCONT)("tipo"), Integer)) And CType(resultado.Rows(intCONT)("tipo"), Integer) <> Comum.Equipamentos.Equipamento.ControleAcesso Then
                tabela.Rows.Add(resultado.Rows(intCONT)("id"), CType(resultado.Rows(intCONT)("codigo"), String) & " - " & CType(resultado.Rows(intCONT)("descricao"), String))
            End If
        Next intCONT

        ' Carregando o combo de equipamentos
        With cmbEQUIPAMENTO
            .DisplayMember = "nome"
            .ValueMember = "id"
            .DataSource = tabela
            .SelectedIndex = 0
        End With
    End Sub

#End Region

#Region " Eventos "
    Private Sub btnCOM_ABRIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOM_ABRIR.Click
        ' The combo is rebuilt each time the panel opens, so newly registered equipment shows up,
        ' and the mode resets to update.
        Call PreparaComboEquipamentos()
        pnlCOMUNICAR.Visible = True
        optCOM_ATUALIZAR.Checked = True
    End Sub

    Private Sub btnCOM_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOM_OK.Click

        Dim arrayEQUIPS As List(Of Integer) = New List(Of Integer)()
        Dim todosEquip As Boolean = False

        ' Set before the thread starts and cleared only at the end of ProcessaComunicacao.
        comunicando = True

        ' Index 0 means all equipment, index 1 applies the person's access rules, and any other
        ' index sends only to the selected equipment's id.
        If Me.cmbEQUIPAMENTO.SelectedIndex = 0 Then
            todosEquip = True
        ElseIf Me.cmbEQUIPAMENTO.SelectedIndex = 1 Then

            'Verificando as regras, para equipamentos próprios.
            Dim pessoas As New Pessoas(DLLSessao)
            Dim pessoa As New Pessoas.stuPESSOA
            Dim consulta As New Consultas(DLLSessao)

            If pessoas.LocalizarPessoa(Me.PessoaID, pessoa) Then
                ' Ativo members go to every listed equipment. Livre members go to every
                ' equipment only when HorarioID > 1. Any other state, or a member not found,
                ' leaves the list empty, and the thread still starts with no equipment.
                If pessoa.Estado = TipoEstadoPessoa.Ativo Then
                    todosEquip = True
                ElseIf pessoa.Estado = TipoEstadoPessoa.Livre Then
                    If pessoa.HorarioID > 1 Then
                        todosEquip = True
                    Else
                        ' Starts at 2 to skip the two fixed rows. An equipment is added only when
                        ' niveis_itens links it to the level that
                        ' RetornaNivelIDPorPessoaEquipamento returns for this person and
                        ' equipment.
                        For PosicaoItem As Integer = 2 To cmbEQUIPAMENTO.Items.Count - 1
                            Dim equipamentoItemID As Integer = CType(CType(cmbEQUIPAMENTO.Items(PosicaoItem), DataRowView)("id"), Integer)

                            ' NivelID is overwritten on each pass and used only for the query that
                            ' follows.
                            pessoa.NivelID = RetornaNivelIDPorPessoaEquipamento(Me.PessoaID, equipamentoItemID, DLLSessao)
                            If consulta.TemRegistros("select equipamento_id from niveis_itens where nivel_id = " & pessoa.NivelID.ToString() & " and equipamento_id = " & equipamentoItemID.ToString()) Then
                                arrayEQUIPS.Add(equipamentoItemID)
                            End If

                        Next
                    End If
                End If
            End If
        Else
            ' SelectedValue is the "id" column because ValueMember was set to it when the combo
            ' was filled.
            arrayEQUIPS.Add(CType(Me.cmbEQUIPAMENTO.SelectedValue, Integer))
        End If

        'Essa solução não foi muito legal, mas foi a mais fácil encontrada.
        'Caso determine que deve ser mandado para todos ao invés de utilizar o .IncludeAll, tive que passar uma por uma.
        If todosEquip Then
            ' Expands "all" into every equipment row from index 2 on, because the worker only
            ' takes an explicit list of IDs.
            For PosicaoItem As Integer = 2 To cmbEQUIPAMENTO.Items.Count - 1
                Dim equipamentoItemID As Integer = CType(CType(cmbEQUIPAMENTO.Items(PosicaoItem), DataRowView)("id"), Integer)
                arrayEQUIPS.Add(equipamentoItemID)
            Next
        End If

        ' The ID list is passed as an Integer() through Start. Field t is what btnCANCELAR_Click
        ' aborts.
        t = New Thread(AddressOf ProcessaComunicacao)
        t.Start(arrayEQUIPS.ToArray())

    End Sub
#End Region

#Region " Controles da Mensagem de Processamento "
    ''' <summary>
    ''' Can be called from the worker or the UI thread. Invoke runs pnlPROCESSANDO_Ativar on the UI
    ''' thread and waits for it, and showing the panel also enables btnCANCELAR.
    ''' </summary>
    Private Sub MensagemProcesso(ByVal visivel As Boolean, ByVal Optional mensagem As String = "")

        Dim result = New Object() {visivel, mensagem}
        Invoke(New dlgPROCESSANDO_Ativar(AddressOf pnlPROCESSANDO_Ativar), result)

        'Habilitando o botão Cancelar
        If visivel Then Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), New Object() {btnCANCELAR, True})
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click

        ' The button is disabled and DoEvents lets the form repaint before the thread is aborted.
        btnCANCELAR.Enabled = False
        Application.DoEvents()

        If Not IsNothing(t) Then
            Try
                ' Any exception from Abort is swallowed, so the cursor and the panel are still
                ' reset below.
                t.Abort()
            Catch ex As Exception
            End Try
        End If

        'Restaurando o Mouse
        Cursor.Current = Cursors.Default

        ' Hides the processing panel, since the aborted worker may not have reached its own
        ' cleanup.
        Call MensagemProcesso(False, "")

    End Sub

#End Region

    Private Sub SecBOTAO1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecBOTAO1.Click
        Me.Close()
    End Sub

    Private Sub btnDATAS_ENVIOS_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATAS_ENVIOS_FECHAR.Click
        pnlDATAS_ENVIOS.Visible = False
    End Sub

    Private Sub lnkVER_DATAS_ENVIOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVER_DATAS_ENVIOS.LinkClicked
        Dim pessoasDigitais As New PessoasDigitais(DLLSessao)

        ' pnlDIGITAL.Tag must hold an Integer. The code below assumes the result has at least
        ' three columns in the order code, description, send date.
        dgvDATAS_ENVIOS.DataSource = pessoasDigitais.RetornaDatasEnvio(CType(pnlDIGITAL.Tag, Integer))
        dgvDATAS_ENVIOS.Columns(0).HeaderText = "Código"
        dgvDATAS_ENVIOS.Columns(1).HeaderText = "Descrição"
        dgvDATAS_ENVIOS.Columns(2).HeaderText = "Data de Envio"
        dgvDATAS_ENVIOS.Columns(0).Width = 70
        dgvDATAS_ENVIOS.Columns(1).Width = 140
        dgvDATAS_ENVIOS.Columns(2).Width = 115
        pnlDATAS_ENVIOS.Visible = True
        pnlDATAS_ENVIOS.BringToFront()
        DLLSessao.TraduzGrid(dgvDATAS_ENVIOS)
    End Sub

    Private Sub cmdOK_SEL_EQUIP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK_SEL_EQUIP.Click

        ' When cmbSEL_EQUIP is disabled, the current type is kept and the limit check, finger name
        ' and clearing are skipped.
        If cmbSEL_EQUIP.Enabled Then
            tipo_biometria_selecionada = CShort(cmbSEL_EQUIP.SelectedValue)
            ' Setting this can raise cboTIPO_BIOMETRIA_SelectedIndexChanged, which then updates
            ' chkMASTER for the new type.
            cboTIPO_BIOMETRIA.SelectedValue = tipo_biometria_selecionada

            ' If the limit check fails, the method exits before any panel changes, so the
            ' selection panel stays open.
            If Not VerificaLimiteMaximoCadastro() Then Exit Sub

            txtDEDO.Text = RetornaNomeDedo()
            LimparDigitais()
        End If

        If tipo_biometria_selecionada = TiposBiometrias.TecnibraIhm Then
            ' Saves the capture device so cmbSEL_EQUIP_SelectedIndexChanged can select it again
            ' next time.
            DLLSessao.SalvarConfig("IHM_Bio_Ult_Equip_Sel", cmbCAP_EQUIP.SelectedValue.ToString())
        End If

        pnlSELECIONAR_EQUIP.Visible = False
        pnlDIGITAL.Visible = True
        pnlDIGITAL.BringToFront()

        ' DigiconSagem captures right away; other types wait for cmdCAPTURAR on pnlCAPTURA.
        If tipo_biometria_selecionada = TiposBiometrias.DigiconSagem Then
            ' DigiconSagem starts capture at once. Other types wait for cmdCAPTURAR on pnlCAPTURA.
            CapturaSagem()
        Else
            pnlCAPTURA.Visible = True
            pnlCAPTURA.BringToFront()
        End If

        If tipo_biometria_selecionada = TiposBiometrias.HandKey Then
            imgDIG_PRINC.Image = My.Resources.mao
        ElseIf (tipo_biometria_selecionada = TiposBiometrias.TecnibraIhm And CInt(cmbCAP_EQUIP.SelectedValue) <> 0) Then
            imgDIG_PRINC.Image = My.Resources.biometria
        End If
    End Sub

    Private Sub cmdFECHAR_SEL_EQUIP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFECHAR_SEL_EQUIP.Click
        pnlSELECIONAR_EQUIP.Visible = False
    End Sub

    Private Function MSG_Insira_Biometria() As String
        If tipo_biometria_selecionada = TiposBiometrias.HandKey Then
            Return "Coloque a mão no scanner"
        Else
            Return "Coloque o dedo no scanner"
        End If
    End Function

    ''' <summary>
    ''' The master flag is allowed only for Henry7x, TecnibraIhm and NaoInformado. For any other
    ''' type it is unchecked as well as disabled, so a stale True cannot be saved.
    ''' </summary>
    Private Sub cboTIPO_BIOMETRIA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTIPO_BIOMETRIA.SelectedIndexChanged
        tipo_biometria_selecionada = CShort(cboTIPO_BIOMETRIA.SelectedValue)

        If (tipo_biometria_selecionada = TiposBiometrias.Henry7x Or tipo_biometria_selecionada = TiposBiometrias.TecnibraIhm Or tipo_biometria_selecionada = TiposBiometrias.NaoInformado) Then
            chkMASTER.Enabled = True
        Else
            chkMASTER.Checked = False
            chkMASTER.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills cmbCAP_EQUIP for the chosen type. HandKey lists equipment with tipo 14, TecnibraIhm
    ''' lists a "Scanner USB" row (id 0) when one is connected plus equipment with tipo 12, and any
    ''' other type empties and disables the combo.
    ''' </summary>
    Private Sub cmbSEL_EQUIP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSEL_EQUIP.SelectedIndexChanged

        Dim Scanner_Sagem As New ScannersDigitais(DLLSessao)
        Dim tabela_Equip As New DataTable
        Dim Consulta As New Consultas(DLLSessao)

        Dim TipoSelecionado As Comum.ScannersDigitais.TiposBiometrias = CShort(cmbSEL_EQUIP.SelectedValue)

        If TipoSelecionado = TiposBiometrias.HandKey Then

            Dim resultado As DataTable = Consulta.RetornaTabela("SELECT ID, CODIGO, descricao from equipamentos where tipo = 14 order by codigo")
            ' Setting SelectedIndex = 0 on an empty list would throw, so it is done only when rows
            ' exist.
            Dim selecionarPrimeiro As Boolean = resultado.Rows.Count > 0

            With tabela_Equip
                .Columns.Add("id", GetType(System.Int32))
                .Columns.Add("nome", GetType(System.String))
            End With

            For intCONT As Integer = 0 To resultado.Rows.Count - 1
                tabela_Equip.Rows.Add(resultado.Rows(intCONT)("id"), CType(resultado.Rows(intCONT)("codigo"), String) & " - " & CType(resultado.Rows(intCONT)("descricao"), String))
            Next intCONT


            With cmbCAP_EQUIP
                .DisplayMember = "nome"
                .ValueMember = "id"
                .DataSource = tabela_Equip
                If selecionarPrimeiro Then .SelectedIndex = 0
            End With

            Me.cmbCAP_EQUIP.Enabled = True
            Me.lblCAP_EQUIP.Enabled = True

        ElseIf TipoSelecionado = TiposBiometrias.TecnibraIhm Then

            Dim resultado As DataTable = Consulta.RetornaTabela("SELECT ID, CODIGO, descricao from equipamentos where tipo = 12 order by codigo")

            With tabela_Equip
                .Columns.Add("id", GetType(System.Int32))
                .Columns.Add("nome", GetType(System.String))
            End With

            'Verificando se tem uma seleção para esse dispositivo
            If Scanner_Sagem.ScannerConectado(TipoSelecionado) Then
                tabela_Equip.Rows.Add(0, "Scanner USB")
            End If

            For Each equipamento As DataRow In resultado.Rows
                tabela_Equip.Rows.Add(equipamento("id"), equipamento("codigo").ToString() & " - " & equipamento("descricao").ToString())
            Next

            With cmbCAP_EQUIP
                .DisplayMember = "nome"
                .ValueMember = "id"
                .DataSource = tabela_Equip
                .SelectedIndex = 0
            End With

            Me.cmbCAP_EQUIP.Enabled = True
            Me.lblCAP_EQUIP.Enabled = True

            ' The saved id is compared as text with each row's id, e.g. "0" selects "Scanner USB".
            ' With no match the first row stays selected.
            Dim ultimoEquip As String = DLLSessao.LerConfig("IHM_Bio_Ult_Equip_Sel")

            For Indice As Integer = 0 To cmbCAP_EQUIP.Items.Count - 1
                If CType(cmbCAP_EQUIP.Items(Indice), DataRowView)("id").ToString().Equals(ultimoEquip) Then
                    cmbCAP_EQUIP.SelectedIndex = Indice
                    Exit For
                End If
            Next

        Else
            ' The DataSource is released first because a bound ComboBox does not allow Items to be
            ' changed.
            cmbCAP_EQUIP.DataSource = Nothing
            cmbCAP_EQUIP.Items.Clear()
            Me.cmbCAP_EQUIP.Enabled = False
            Me.lblCAP_EQUIP.Enabled = False
        End If
    End Sub

    Private Sub pnlCAPTURA_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlCAPTURA.VisibleChanged
        ' Ignores visibility changes raised while the form is still loading.
        If Not telaCarregada Then Exit Sub
        If pnlCAPTURA.Visible Then
            LimparDigitais()
            cmdCAPTURAR.Enabled = True
            cmdCAPTURAR.Tag = Nothing
            ' Capture can only be cancelled from the button for Galnelia.
            btnCAP_CANCELAR.Visible = tipo_biometria_selecionada = TiposBiometrias.Galnelia
        Else
            ' Hiding the panel while capture can still be cancelled runs the same cancel as the
            ' button.
            If btnCAP_CANCELAR.Enabled Then
                btnCAP_CANCELAR_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels the capture for the current biometric type and sets cancelouCaptura.
    ''' </summary>
    Private Sub btnCAP_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCAP_CANCELAR.Click
        Dim Scanner_Sagem As New ScannersDigitais(DLLSessao)
        Scanner_Sagem.CancelaCapturaUma(tipo_biometria_selecionada)
        cancelouCaptura = True
    End Sub
End Class
