' Provides the form for creating or editing one scheduled communication with the registered
' equipment: which task recurrence, date and hour, what to send or receive, fingerprint options
' and which devices take part. Ajusta_Tela (run on Load) fills the task combo and the equipment
' list and reveals the fingerprint controls. Carrega_dados then copies a stored schedule into
' those controls and records its ID in xID_AGENDAMENTO. btnCONCLUIR_Click validates the controls,
' inserts or updates the schedule depending on that ID, and rewrites its equipment links.
' Carrega_dados matches task indexes and equipment descriptions against the filled controls, so it
' expects Ajusta_Tela to have run first.
Imports Galnelia.Comum


Public Class frmAGENDACOMUNICACAO_DADOS

    ''' <summary>
    ''' ID of the schedule being edited; 0 means a new one, which makes btnCONCLUIR_Click insert
    ''' instead of update. It is set by Carrega_dados and again after an insert.
    ''' </summary>
    Public xID_AGENDAMENTO As Integer

    Public Sub Carrega_dados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim xAGENDA As New Galnelia.Comum.AgendaComunicacao(DLLSessao)

        Dim xDADOS As New Galnelia.Comum.AgendaComunicacao.stuAGENDACOM
        Dim xCONSULTA As New Galnelia.Comum.Consultas(DLLSessao)


        ' The controls are only filled when the lookup finds the record; otherwise the form keeps
        ' its defaults and xID_AGENDAMENTO is left unchanged.
        If xAGENDA.LocalizarAgendaCom(xID, xDADOS) = True Then
            xID_AGENDAMENTO = xID
            ' Tarefa is stored as the combo index, so 0 = daily, 1 = weekly, 2 = monthly,
            ' following the order in Enche_combos.
            cboTAREFA.SelectedIndex = xDADOS.Tarefa

            ' The Date default value (midnight, year 1) marks "no date", matching what
            ' btnCONCLUIR_Click saves when the date field is not a valid date.
            If xDADOS.Data <> #12:00:00 AM# Then
                mskDATA.Text = xDADOS.Data.ToString("dd/MM/yyyy")
            End If

            If xDADOS.Hora <> "" Then
                If IsNothing(xDADOS.Hora) = False Then
                    mskHORA.Text = xDADOS.Hora
                End If
            End If

            chkDATAHORA.Checked = xDADOS.EnviarData
            chkLISTA.Checked = xDADOS.EnviarPessoas
            chkHORARIOS.Checked = xDADOS.EnviarHorarios
            chkACIONAMENTO.Checked = xDADOS.EnviarAcionamentos
            chkRECEBER.Checked = xDADOS.ReceberRegistros
            chkENVIAR_DIGITAIS.Checked = xDADOS.EnviarDigitais
            ' Any transfer type other than "erase all and send all" shows as the "new only"
            ' option.
            If xDADOS.TipoEnvioDigital = Galnelia.Comum.AgendaComunicacao.stuAGENDACOM.TipoTransferenciaDigital.APAGAR_TODAS_E_ENVIAR_TODAS Then
                optENV_DIG_TODAS.Checked = True
            Else
                optENV_DIG_NOVAS.Checked = True
            End If
            chkENV_DIG_LIBERADOS.Checked = xDADOS.EnviarDigitaisLiberados

            chkRECEBER_BIOMETRIAS.Checked = xDADOS.ReceberDigitais
            If xDADOS.ReceberSomenteDigitaisNovas = True Then
                optRECEBER_BIOMETRIAS_NOVAS.Checked = True
            Else
                optRECEBER_TODAS_BIOMETRIAS.Checked = True
            End If

            Dim xREGS As DataTable
            ' Fetches the descriptions of the equipment linked to this schedule through
            ' agenda_comunicacao_equips.
            xREGS = xCONSULTA.RetornaTabela("select descricao from equipamentos, agenda_" & _
                "comunicacao_equips  where equipamentos.id = equipamento_id and agenda_id = " & xDADOS.ID, 0, False)

            For xCont As Integer = 0 To xREGS.Rows.Count - 1
                ' Equipment is matched by exact displayed description, so the first list item with
                ' that text is the one checked.
                Dim xind As Integer = lstEQUIPAMENTOS.FindStringExact(xREGS.Rows(xCont).Item(0))
                lstEQUIPAMENTOS.SetItemChecked(xind, True)
            Next

            xREGS.Dispose()

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)

            Dim xRESTRICAO As New RestricoesCadastros(DLLSessao)

            ' Only in edit mode, the Conclude button is disabled when the user has a restriction
            ' on altering communication schedules; a new schedule keeps it enabled.
            btnCONCLUIR.Enabled = Not xRESTRICAO.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.AgendamentoDeComunicacao, RestricoesCadastros.TiposAcao.Alterar)

        End If


        Cursor.Current = Cursors.Default

    End Sub

    Private Sub frmAGENDACOMUNICACAO_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DLLSessao.TraduzTela(Me, ToolTip, False, False)
        Ajusta_Tela()
    End Sub

    Public Sub Ajusta_Tela()
        Me.Top = 30
        Me.Left = 110
        Enche_combos()


        Dim xCONSULTA As New Galnelia.Comum.Consultas(DLLSessao)
        Dim xLISTA As New ListaEquipamentosDisponiveis(DLLSessao, False)

        ' The fingerprint controls stay hidden unless at least one registered equipment type uses
        ' fingerprints; the loop stops at the first such type.
        Using xREG As DataTable = xCONSULTA.RetornaTabela("select tipo from equipamentos", 0, False)
            For Each linha As DataRow In xREG.Rows
                If xLISTA.UsaDigital(CType(linha("tipo"), Integer)) = True Then
                    chkENVIAR_DIGITAIS.Visible = True
                    optENV_DIG_TODAS.Visible = True
                    optENV_DIG_NOVAS.Visible = True
                    chkENV_DIG_LIBERADOS.Visible = True
                    chkRECEBER_BIOMETRIAS.Visible = True
                    optRECEBER_BIOMETRIAS_NOVAS.Visible = True
                    optRECEBER_TODAS_BIOMETRIAS.Visible = True
                    Exit For
                End If
            Next
        End Using

        ' The form height follows whether the fingerprint controls were made visible: 515 with
        ' them, 388 without.
        If chkENVIAR_DIGITAIS.Visible = True Then
            Me.Height = 515
        Else
            Me.Height = 388
        End If


    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub


    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' Nothing is validated or saved unless the registration password check passes.
        If Testa_Senha(Usuarios.TipoSenha.Cadastro) = False Then
            Exit Sub
        End If

        ' Date and hour are only required while their fields are enabled;
        ' cboTAREFA_SelectedIndexChanged is what enables or disables them.
        If mskDATA.Enabled = True Then
            If Not IsDate(mskDATA.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), MsgBoxStyle.Exclamation)
                mskDATA.Focus()
                Exit Sub
            End If
        End If

        If mskHORA.Enabled = True Then
            If Not IsDate(mskHORA.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha a hora corretamente", False, False), MsgBoxStyle.Exclamation)
                mskHORA.Focus()
                Exit Sub
            End If
        End If

        If lstEQUIPAMENTOS.CheckedItems.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Informe ao menos um equipamento para a comunicação", False, False), MsgBoxStyle.Exclamation)
            lstEQUIPAMENTOS.Focus()
            Exit Sub
        End If

        Dim xAGENDA As New Galnelia.Comum.AgendaComunicacao(DLLSessao)
        Dim xDADOS As New Galnelia.Comum.AgendaComunicacao.stuAGENDACOM

        xDADOS.Tarefa = cboTAREFA.SelectedIndex

        ' An invalid or empty date is saved as the Date default, the same "no date" value
        ' Carrega_dados skips.
        If IsDate(mskDATA.Text) Then
            xDADOS.Data = mskDATA.Text
        Else
            xDADOS.Data = #12:00:00 AM#
        End If

        ' An hour field still showing the blank mask "__:__" is saved as an empty string.
        If mskHORA.Text <> "__:__" Then
            xDADOS.Hora = mskHORA.Text
        Else
            xDADOS.Hora = ""
        End If

        xDADOS.EnviarData = chkDATAHORA.Checked
        xDADOS.EnviarHorarios = chkHORARIOS.Checked
        xDADOS.EnviarPessoas = chkLISTA.Checked
        xDADOS.EnviarAcionamentos = chkACIONAMENTO.Checked
        xDADOS.ReceberRegistros = chkRECEBER.Checked
        xDADOS.EnviarDigitais = chkENVIAR_DIGITAIS.Checked
        If optENV_DIG_TODAS.Checked = True Then
            xDADOS.TipoEnvioDigital = Galnelia.Comum.AgendaComunicacao.stuAGENDACOM.TipoTransferenciaDigital.APAGAR_TODAS_E_ENVIAR_TODAS
        Else
            xDADOS.TipoEnvioDigital = Galnelia.Comum.AgendaComunicacao.stuAGENDACOM.TipoTransferenciaDigital.ENVIAR_NOVAS_ALTERADAS
        End If
        xDADOS.EnviarDigitaisLiberados = chkENV_DIG_LIBERADOS.Checked
        xDADOS.ReceberDigitais = chkRECEBER_BIOMETRIAS.Checked
        xDADOS.ReceberSomenteDigitaisNovas = optRECEBER_BIOMETRIAS_NOVAS.Checked

        Dim xRESULTADO As Galnelia.Comum.AgendaComunicacao.ResultadoGravacaoAgendaCom

        If xID_AGENDAMENTO = 0 Then
            xRESULTADO = xAGENDA.IncluirAgendaCom(xDADOS)
        Else
            xRESULTADO = xAGENDA.AlterarAgendaCom(xID_AGENDAMENTO, xDADOS)
        End If

        ' Only these three results stop the save; any other result goes on to store the equipment
        ' links and close the form.
        Select Case xRESULTADO
            Case Galnelia.Comum.AgendaComunicacao.ResultadoGravacaoAgendaCom.HoraCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Hora", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskHORA.Focus()
                Exit Sub

            Case Galnelia.Comum.AgendaComunicacao.ResultadoGravacaoAgendaCom.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            Case Galnelia.Comum.AgendaComunicacao.ResultadoGravacaoAgendaCom.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
        End Select

        If xID_AGENDAMENTO = 0 Then
            Dim xCONSULTA As New Galnelia.Comum.Consultas(DLLSessao)
            Dim xREG As New DataTable
            ' The new schedule's ID is read back as the highest ID in AGENDA_COMUNICACAO among
            ' this user's rows, so one saved meanwhile by another user is not taken.
            xCONSULTA.PreparaSelectComando("SELECT ID FROM AGENDA_COMUNICACAO WHERE CRIACAO_USU_ID = @usuario_id ORDER BY ID DESC", 1)
            xCONSULTA.Insere_Parametro("@usuario_id", DLLSessao.DadosUsuario.ID, Galnelia.DBA.TiposCampos.Inteiro)
            xREG = xCONSULTA.RetornaSelectComando()
            xID_AGENDAMENTO = CType(xREG.Rows(0).Item(0), Integer)
            xREG.Dispose()
        End If


        Me.lstEQUIPAMENTOS.BeginUpdate()

        ' Equipment links are replaced as a whole: all existing links for the schedule are
        ' deleted, then one is added per checked item.
        xAGENDA.ApagaEquipamentoAgenda(Me.xID_AGENDAMENTO)

        For ind As Integer = 0 To Me.lstEQUIPAMENTOS.Items.Count - 1
            ' Selecting each row makes SelectedValue return that row's "id" column (the list's
            ' ValueMember), which is the equipment ID to link.
            Me.lstEQUIPAMENTOS.SelectedIndex = ind
            If Me.lstEQUIPAMENTOS.GetItemChecked(ind) = True Then
                xAGENDA.IncluiEquipamentoAgenda(Me.xID_AGENDAMENTO, CInt(Me.lstEQUIPAMENTOS.SelectedValue))
            End If
        Next

        Me.lstEQUIPAMENTOS.EndUpdate()


        ' Refreshes the grid on the schedule list form so the saved schedule shows there before
        ' this form closes.
        frmAGENDACOMUNICACAO.Atualiza_Grade()
        Me.Close()

    End Sub

    Private Sub mc_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' Writes the picked date in the same dd/MM/yyyy format Carrega_dados uses, then hides the
        ' calendar.
        mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        mc.Visible = False
    End Sub

    Private Sub Enche_combos()

        With cboTAREFA
            .BeginUpdate()

            .Items.Clear()
            ' The order of these items defines the stored Tarefa value: 0 daily, 1 weekly, 2
            ' monthly.
            .Items.Add(DLLSessao.TraduzPalavra("Diariamente", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Semanalmente", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Mensalmente", False, False))

            .SelectedIndex = 0

            .EndUpdate()

        End With

        Dim xCONSULTA As New Galnelia.Comum.Consultas(DLLSessao)

        With lstEQUIPAMENTOS
            ' The list is bound to equipment rows ordered by description, displaying "descricao"
            ' and carrying "id" as the value used when saving links.
            .DataSource = xCONSULTA.RetornaTabela("Select id, descricao from equipamentos " & _
            "order by descricao", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
            ' Clears the selection that binding sets so no item starts selected.
            .SelectedIndex = -1
        End With

    End Sub

    Private Sub lstEQUIPAMENTOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEQUIPAMENTOS.Click
        If lstEQUIPAMENTOS.SelectedIndex = -1 Then Exit Sub
        ' Tag holds the index last toggled by this handler, so clicking the same item again does
        ' not toggle it back.
        If lstEQUIPAMENTOS.SelectedIndex = CInt(lstEQUIPAMENTOS.Tag) Then Exit Sub

        If lstEQUIPAMENTOS.GetItemChecked(lstEQUIPAMENTOS.SelectedIndex) = True Then
            lstEQUIPAMENTOS.SetItemChecked(lstEQUIPAMENTOS.SelectedIndex, False)
        Else
            lstEQUIPAMENTOS.SetItemChecked(lstEQUIPAMENTOS.SelectedIndex, True)
        End If
        lstEQUIPAMENTOS.Tag = lstEQUIPAMENTOS.SelectedIndex
        lstEQUIPAMENTOS.Refresh()
    End Sub


    Private Sub btnMARCAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMARCAR.Click
        ' Each row is selected before checking it, then the selection is cleared once all items
        ' are checked.
        For ind As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
            lstEQUIPAMENTOS.SelectedIndex = ind
            lstEQUIPAMENTOS.SetItemChecked(lstEQUIPAMENTOS.SelectedIndex, True)
        Next
        lstEQUIPAMENTOS.SelectedIndex = -1
    End Sub

    Private Sub btnDESMARCAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDESMARCAR.Click
        ' Same pattern as btnMARCAR_Click, but unchecks every item.
        For ind As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
            lstEQUIPAMENTOS.SelectedIndex = ind
            lstEQUIPAMENTOS.SetItemChecked(lstEQUIPAMENTOS.SelectedIndex, False)
        Next
        lstEQUIPAMENTOS.SelectedIndex = -1
    End Sub

    Private Sub btnVALIDADE_INICIO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVALIDADE_INICIO.Click
        mc.Left = 100
        mc.Top = 50
        ' Opens the calendar at the typed date when it is valid; otherwise it keeps its current
        ' date.
        If IsDate(mskDATA.Text) Then mc.SetDate(CDate(mskDATA.Text))
        mc.Visible = True
    End Sub

    Private Sub cboTAREFA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTAREFA.SelectedIndexChanged
        If cboTAREFA.SelectedIndex = 3 Or cboTAREFA.SelectedIndex = 4 Then
            ' Disabling these fields also makes btnCONCLUIR_Click skip their date and hour checks.
            mskDATA.Enabled = False
            mskDATA.Clear()
            mskHORA.Enabled = False
            mskHORA.Clear()
            btnVALIDADE_INICIO.Enabled = False
        Else
            mskDATA.Enabled = True
            mskHORA.Enabled = True
            btnVALIDADE_INICIO.Enabled = True
        End If
    End Sub

    Private Sub chkENVIAR_DIGITAIS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkENVIAR_DIGITAIS.CheckedChanged
        ' The transfer-type options and "released only" box are usable only while sending
        ' fingerprints is checked.
        optENV_DIG_TODAS.Enabled = chkENVIAR_DIGITAIS.Checked
        optENV_DIG_NOVAS.Enabled = chkENVIAR_DIGITAIS.Checked
        chkENV_DIG_LIBERADOS.Enabled = chkENVIAR_DIGITAIS.Checked

        ' Unchecking resets the options to "erase all and send all" with "released only" off, so
        ' those defaults are what gets saved.
        If chkENVIAR_DIGITAIS.Checked = False Then
            optENV_DIG_TODAS.Checked = True
            chkENV_DIG_LIBERADOS.Checked = False
        End If
    End Sub

    Private Sub chkRECEBER_BIOMETRIAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRECEBER_BIOMETRIAS.CheckedChanged
        optRECEBER_BIOMETRIAS_NOVAS.Enabled = chkRECEBER_BIOMETRIAS.Checked
        optRECEBER_TODAS_BIOMETRIAS.Enabled = chkRECEBER_BIOMETRIAS.Checked
        ' Unchecking resets the receive option to "new only", which is the value saved in
        ' ReceberSomenteDigitaisNovas.
        If chkRECEBER_BIOMETRIAS.Checked = False Then
            optRECEBER_BIOMETRIAS_NOVAS.Checked = True
        End If
    End Sub
End Class
