' Filters and maintains the access records shown per person on this form. The filter panel picks
' company, classification and five generic filters, and btnOK_Click rebuilds the person list
' before reloading the grid with Carrega_dados. Choosing a person loads their photo and records.
' Insert and edit share one record panel, whose Tag holds the record ID when editing and Nothing
' when inserting. One calendar control serves three date fields; its Tag names the mask box that
' receives the picked date.
Imports Galnelia.Comum
Imports Galnelia.Academia

Partial Public Class frmACESSOPESSOAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Confirms the filter panel: typed combo text that matches no item is reset to a known
    ''' selection before the person list and grid are rebuilt.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Reused for every combo: holds the exact-match index, or -1 when the typed text matches
        ' no item.
        Dim mIndice As Integer

        'Se existir algum filtro inválido
        If Not ConsisteFiltros() Then Exit Sub

        ' The first five combos always fall back to item 0 when their text matches nothing. Item 0
        ' counts as "no filter", because Lista_pessoas only filters on indexes above 0.
        mIndice = cboCLASSIF.FindStringExact(cboCLASSIF.Text)
        If mIndice = -1 Then
            cboCLASSIF.SelectedIndex = 0
        Else
            cboCLASSIF.SelectedIndex = mIndice
        End If

        mIndice = cboEMPRESA.FindStringExact(cboEMPRESA.Text)
        If mIndice = -1 Then
            cboEMPRESA.SelectedIndex = 0
        Else
            cboEMPRESA.SelectedIndex = mIndice
        End If

        mIndice = cboSENTIDO.FindStringExact(cboSENTIDO.Text)
        If mIndice = -1 Then
            cboSENTIDO.SelectedIndex = 0
        Else
            cboSENTIDO.SelectedIndex = mIndice
        End If

        mIndice = cboPERIFERICO.FindStringExact(cboPERIFERICO.Text)
        If mIndice = -1 Then
            cboPERIFERICO.SelectedIndex = 0
        Else
            cboPERIFERICO.SelectedIndex = mIndice
        End If

        mIndice = cboTIPO.FindStringExact(cboTIPO.Text)
        If mIndice = -1 Then
            cboTIPO.SelectedIndex = 0
        Else
            cboTIPO.SelectedIndex = mIndice
        End If

        ' The optional filters may be empty. For them the fallback to item 0 happens only when
        ' items exist; otherwise -1 is assigned and the combo is left with no selection.
        mIndice = cboFILTRO1.FindStringExact(cboFILTRO1.Text)
        If mIndice = -1 And cboFILTRO1.Items.Count <> 0 Then
            cboFILTRO1.SelectedIndex = 0
        Else
            cboFILTRO1.SelectedIndex = mIndice
        End If

        mIndice = cboFILTRO2.FindStringExact(cboFILTRO2.Text)
        If mIndice = -1 And cboFILTRO2.Items.Count <> 0 Then
            cboFILTRO2.SelectedIndex = 0
        Else
            cboFILTRO2.SelectedIndex = mIndice
        End If

        mIndice = cboFILTRO3.FindStringExact(cboFILTRO3.Text)
        If mIndice = -1 And cboFILTRO3.Items.Count <> 0 Then
            cboFILTRO3.SelectedIndex = 0
        Else
            cboFILTRO3.SelectedIndex = mIndice
        End If

        mIndice = cboFILTRO4.FindStringExact(cboFILTRO4.Text)
        If mIndice = -1 And cboFILTRO4.Items.Count <> 0 Then
            cboFILTRO4.SelectedIndex = 0
        Else
            cboFILTRO4.SelectedIndex = mIndice
        End If

        mIndice = cboFILTRO5.FindStringExact(cboFILTRO5.Text)
        If mIndice = -1 And cboFILTRO5.Items.Count <> 0 Then
            cboFILTRO5.SelectedIndex = 0
        Else
            cboFILTRO5.SelectedIndex = mIndice
        End If

        mIndice = cboFUNCAO.FindStringExact(cboFUNCAO.Text)
        If mIndice = -1 And cboFUNCAO.Items.Count <> 0 Then
            cboFUNCAO.SelectedIndex = 0
        Else
            cboFUNCAO.SelectedIndex = mIndice
        End If

        ' The person list is rebuilt before the grid is reloaded, so Carrega_dados sees the person
        ' selection that remains after the filters change.
        Lista_pessoas()

        Carrega_dados(True)

        pnlFILTROS.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the person combo from the chosen filters and the user's restrictions, and keeps the
    ''' current person if they are still in the new list.
    ''' </summary>
    Private Sub Lista_pessoas()
        Dim vConsultas As New Consultas(DLLSessao)
        Dim vDataTable As DataTable
        Dim bHaFiltro As Boolean
        Dim sComandoSQL As New System.Text.StringBuilder
        Dim iID_ATUAL As Integer
        Dim sClassifRestricao As String = ""
        Dim objUsuarios As Comum.Usuarios

        ' Any company, classification or generic filter past item 0 counts as a filter.
        bHaFiltro = cboEMPRESA.SelectedIndex > 0 Or cboCLASSIF.SelectedIndex > 0 Or cboFILTRO1.SelectedIndex > 0 Or
                    cboFILTRO2.SelectedIndex > 0 Or cboFILTRO3.SelectedIndex > 0 Or cboFILTRO4.SelectedIndex > 0 Or
                    cboFILTRO5.SelectedIndex > 0

        'conta quantas pessoas existem que sejam usuarios de acesso
        vDataTable = vConsultas.RetornaTabela("select count(id) c from pessoas where estado <> " & CInt(TipoEstadoPessoa.Desligado).ToString, 0, False)
        ' When the count of non-dismissed people is 600 or fewer, the list is always rebuilt. When
        ' it is above 600, or the count query returns no row, the list is rebuilt only if a filter
        ' is set. Example: 450 people gives 1, so the list reloads; 800 people with no filter
        ' gives 0, and the previous list stays as it is.
        If If(vDataTable.Rows.Count = 0 OrElse CInt(vDataTable.Rows(0)(0)) > 600, 0, 1) <> 0 Then bHaFiltro = True
        vDataTable.Dispose()

        ' Without a filter on a large base, the combo keeps its old contents.
        If bHaFiltro Then
            'Busca as pessoas de acordo com o filtro
            cboNOME.Tag = 0
            ' A non-Nothing Tag makes cboNOME_SelectedIndexChanged exit early, so rebinding the
            ' list does not load a photo or records for each transient selection. The current ID
            ' is saved here so the person can be selected again after the rebind.
            iID_ATUAL = cboNOME.SelectedValue

            sComandoSQL.Append("Select id,nome from pessoas where estado <> ")
            sComandoSQL.Append(CInt(TipoEstadoPessoa.Desligado).ToString)

            objUsuarios = New Comum.Usuarios(DLLSessao)

            ' An explicit classification replaces the user's classification restriction. With no
            ' classification chosen, the restriction list returned by Usuarios is appended as an
            ' IN clause, and it is omitted when empty.
            If cboCLASSIF.SelectedIndex <> 0 Then
                sComandoSQL.Append(" and classificacao_id = ")
                sComandoSQL.Append(cboCLASSIF.SelectedValue)
            Else
                sClassifRestricao = objUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
                If sClassifRestricao <> "" Then
                    sComandoSQL.Append(" and classificacao_id in ")
                    sComandoSQL.Append(sClassifRestricao)
                End If
            End If

            ' Company follows the same rule: an explicit choice, otherwise the user's company
            ' restriction, if there is one.
            If cboEMPRESA.SelectedIndex <> 0 Then
                sComandoSQL.Append(" and empresa_id = ")
                sComandoSQL.Append(cboEMPRESA.SelectedValue)
            Else
                sClassifRestricao = objUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
                If sClassifRestricao <> "" Then
                    sComandoSQL.Append(" and empresa_id in ")
                    sComandoSQL.Append(sClassifRestricao)
                End If
            End If

            ' The generic filters add a condition only when an item past 0 is selected. They have
            ' no restriction fallback.
            If cboFILTRO1.SelectedIndex > 0 Then
                sComandoSQL.Append(" and filtro1_id = ")
                sComandoSQL.Append(cboFILTRO1.SelectedValue)
            End If

            If cboFILTRO2.SelectedIndex > 0 Then
                sComandoSQL.Append(" and filtro2_id = ")
                sComandoSQL.Append(cboFILTRO2.SelectedValue)
            End If

            If cboFILTRO3.SelectedIndex > 0 Then
                sComandoSQL.Append(" and filtro3_id = ")
                sComandoSQL.Append(cboFILTRO3.SelectedValue)
            End If

            If cboFILTRO4.SelectedIndex > 0 Then
                sComandoSQL.Append(" and filtro4_id = ")
                sComandoSQL.Append(cboFILTRO4.SelectedValue)
            End If

            If cboFILTRO5.SelectedIndex > 0 Then
                sComandoSQL.Append(" and filtro5_id = ")
                sComandoSQL.Append(cboFILTRO5.SelectedValue)
            End If

            sComandoSQL.Append(" order by nome")

            ' dtPESSOAS is replaced here and PreparaComboPessoas works from it.
            dtPESSOAS = vConsultas.RetornaTabela(sComandoSQL.ToString, 0, False)

            Call PreparaComboPessoas()

            ' If the previously selected person is not in the new result, the combo is cleared
            ' rather than left on an arbitrary person.
            If Not Procura_Item_Combo(cboNOME, CStr(iID_ATUAL)) Then cboNOME.SelectedIndex = -1

            cboNOME.Enabled = True
            ' Tag is cleared only after the reselection, so restoring the previous person does not
            ' raise a second load.
            cboNOME.Tag = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Brings the filter panel to the front, centered on the form, with focus on the company combo.
    ''' </summary>
    Private Sub btnFILTRAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFILTRAR.Click
        pnlFILTROS.BringToFront()
        CentralizaObjeto(pnlFILTROS, Me)
        pnlFILTROS.Visible = True
        cboEMPRESA.Focus()
    End Sub

    ''' <summary>
    ''' The button stays disabled while Carrega_dados(False) runs and is enabled again afterwards.
    ''' </summary>
    Private Sub btnATUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATUALIZAR.Click
        btnATUALIZAR.Enabled = False

        Carrega_dados(False)

        btnATUALIZAR.Enabled = True
    End Sub

    ''' <summary>
    ''' All three date buttons position the shared calendar mc and set its Tag. mc_DateSelected uses
    ''' that Tag to decide which mask box receives the date.
    ''' </summary>
    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        mc.BringToFront()
        mc.Left = btnDATA_INI.Left
        mc.Top = btnDATA_INI.Top

        ' The calendar opens on the date already typed, if it is valid; otherwise it keeps its
        ' current date.
        If IsDate(mskDATA_INI.Text) Then
            mc.SetDate(CDate(mskDATA_INI.Text))
        End If

        mc.Visible = True
        mc.Tag = "ini"
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        mc.BringToFront()
        ' Shifted left by half the calendar's width, so the calendar opens centred on the button's
        ' left edge.
        mc.Left = btnDATA_FIM.Left - (mc.Width \ 2)
        mc.Top = btnDATA_FIM.Top

        If IsDate(mskDATA_FIM.Text) Then
            mc.SetDate(CDate(mskDATA_FIM.Text))
        End If

        mc.Visible = True
        mc.Tag = "fim"
    End Sub

    ''' <summary>
    ''' Writes the picked date into the field named by the Tag, formatted as dd/MM/yyyy, then hides
    ''' the calendar. Any other Tag value only hides it.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Select Case mc.Tag.ToString
            Case "ini"
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "data"
                mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select

        mc.Visible = False
    End Sub

    ''' <summary>
    ''' Centres the four overlay panels on the form using integer division. Example: a form width of
    ''' 1000 and a panel width of 400 give Left = 500 - 200 = 300.
    ''' </summary>
    Private Sub frmACESSOPESSOAL_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.SecPANEL1.Refresh()

        pnlVAZIO.Left = (Me.Width \ 2) - (pnlVAZIO.Width \ 2)
        pnlVAZIO.Top = (Me.Height \ 2) - (pnlVAZIO.Height \ 2)

        pnlREGISTRO.Left = (Me.Width \ 2) - (pnlREGISTRO.Width \ 2)
        pnlREGISTRO.Top = (Me.Height \ 2) - (pnlREGISTRO.Height \ 2)

        pnlIMPRIMIR.Left = (Me.Width \ 2) - (pnlIMPRIMIR.Width \ 2)
        pnlIMPRIMIR.Top = (Me.Height \ 2) - (pnlIMPRIMIR.Height \ 2)

        pnlARQUIVO.Left = (Me.Width \ 2) - (pnlARQUIVO.Width \ 2)
        pnlARQUIVO.Top = (Me.Height \ 2) - (pnlARQUIVO.Height \ 2)
    End Sub

    Private Sub btnDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA.Click
        mc.BringToFront()
        ' btnDATA's coordinates are relative to pnlREGISTRO, so the panel's offset is added to
        ' place the calendar in form coordinates.
        mc.Left = pnlREGISTRO.Left + btnDATA.Left - (mc.Width \ 2)
        mc.Top = pnlREGISTRO.Top + btnDATA.Top

        If IsDate(mskDATA.Text) Then
            mc.SetDate(CDate(mskDATA.Text))
        End If

        mc.Visible = True
        mc.Tag = "data"
    End Sub

    ''' <summary>
    ''' Deletes the selected access record after a technical password and a confirmation. The grid's
    ''' first cell is taken as the record ID.
    ''' </summary>
    Private Sub lnkEXCLUIR_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEXCLUIR.LinkClicked
        Dim iRET As Acessos.ResultadoExclusaoAcesso
        Dim objFUNCAO As Acessos
        Dim Result As DialogResult

        ' Beeps and stops when there is no row or no current row.
        If dgvGRADE.Rows.Count = 0 Or IsNothing(dgvGRADE.CurrentRow) = True Then
            Beep()
            Exit Sub
        End If

        'PEDE A SENHA DO tecnico
        If Not Testa_Senha(Usuarios.TipoSenha.Tecnica) Then Exit Sub

        Result = MessageBox.Show("Tem certeza que deseja excluir o registro selecionado?", Me.ProductName,
                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Result = System.Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor

            objFUNCAO = New Acessos(DLLSessao, False)

            iRET = objFUNCAO.ExcluirAcessos(dgvGRADE.CurrentRow.Cells(0).Value)

            Select Case iRET
                Case Is = Acessos.ResultadoExclusaoAcesso.RegistroNaoEncontrado
                    MessageBox.Show("Registro não encontrado", Me.ProductName,
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)

                Case Is = Acessos.ResultadoExclusaoAcesso.UsuarioNaoEncontrado
                    MessageBox.Show("Usuário não encontrado", Me.ProductName,
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

            ' The grid is reloaded after every attempt, whether or not the delete succeeded.
            Carrega_dados(False)

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Clicking a column header can re-sort the grid, so the cell painting is applied again
    ''' afterwards.
    ''' </summary>
    Private Sub dgvGRADE_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvGRADE.ColumnHeaderMouseClick
        PintarCelulas()
    End Sub

    ''' <summary>
    ''' Opens the record panel in edit mode. The ID in pnlREGISTRO.Tag is what btnREG_OK_Click uses
    ''' to choose AlterarAcessos.
    ''' </summary>
    Private Sub dgvGRADE_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvGRADE.DoubleClick
        If IsNothing(dgvGRADE.CurrentRow) Then Exit Sub

        Dim bLocalizarObj As New Acessos(DLLSessao, False)
        Dim stuACESSO As New Acessos.stuACESSO

        pnlREGISTRO.Tag = CInt(dgvGRADE.CurrentRow.Cells(0).Value)

        bLocalizarObj.LocalizarAcessos(pnlREGISTRO.Tag, stuACESSO)

        mskDATA.Text = stuACESSO.Data.ToString("dd/MM/yyyy")
        mskHORA.Text = Galnelia.Comum.modPUBLICO.HoraSegundos(stuACESSO.Hora)
        Procura_Item_Combo(cboEQUIPAMENTO, stuACESSO.EquipamentoID.ToString)
        txtDESC.Text = stuACESSO.Descricao
        ' The direction combo's index is the stored access type, so its items must follow the
        ' order of TipoAcesso values.
        cboREG_SENTIDO.SelectedIndex = stuACESSO.TipoAcesso

        pnlREGISTRO.Visible = True
        mskDATA.Focus()
    End Sub

    ''' <summary>
    ''' Validates and saves the record panel. When the panel Tag is Nothing it inserts; otherwise it
    ''' updates the record with that ID.
    ''' </summary>
    Private Sub btnREG_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREG_OK.Click
        Dim objFUNCAO As New Acessos(DLLSessao, False)
        Dim stuACESSO As New Acessos.stuACESSO
        Dim stMENSAGEM As String
        Dim iRET As Acessos.ResultadoGravacaoAcesso

        ' When editing, the stored record is loaded first, so fields not set below keep their
        ' stored values.
        If Not pnlREGISTRO.Tag Is Nothing Then
            objFUNCAO.LocalizarAcessos(pnlREGISTRO.Tag, stuACESSO)
        End If

        ' Time is checked before date and date before person. Each failure focuses the field
        ' concerned and saves nothing.
        If Not IsDate(mskHORA.Text) Then
            MsgBox("Preencha a hora corretamente", MsgBoxStyle.Exclamation)
            mskHORA.Focus()
        ElseIf Not IsDate(mskDATA.Text) Then
            MsgBox("Preencha a data corretamente", MsgBoxStyle.Exclamation)
            mskDATA.Focus()
        ElseIf cboNOME.SelectedIndex = -1 Then
            MsgBox("Preencha uma pessoa corretamente", MsgBoxStyle.Exclamation)
        Else
            stuACESSO.PessoaID = cboNOME.SelectedValue

            If IsDate(mskDATA.Text) Then stuACESSO.Data = CType(mskDATA.Text, DateTime)
            If IsDate(mskHORA.Text) Then stuACESSO.Hora = Segundos(mskHORA.Text)

            stuACESSO.Descricao = txtDESC.Text

            If cboEQUIPAMENTO.SelectedIndex <> -1 Then
                stuACESSO.EquipamentoID = cboEQUIPAMENTO.SelectedValue
            Else
                stuACESSO.EquipamentoID = 0
            End If

            ' Records saved from this panel are always marked confirmed.
            stuACESSO.Confirmado = True
            stuACESSO.TipoAcesso = cboREG_SENTIDO.SelectedIndex

            ' The change password is asked only after the form passes validation, and refusing it
            ' leaves the panel open with nothing saved.
            If Not Testa_Senha(Usuarios.TipoSenha.Alteracao) Then Exit Sub

            'Grava o registro
            If IsNothing(pnlREGISTRO.Tag) Then
                iRET = objFUNCAO.IncluirAcessos(stuACESSO)
            Else
                iRET = objFUNCAO.AlterarAcessos(pnlREGISTRO.Tag, stuACESSO)
            End If

            stMENSAGEM = ""

            ' Maps each rejection from Acessos to a message and moves focus to the field at fault.
            ' A missing person also closes the panel, because the person is chosen outside it.
            Select Case iRET
                Case Is = Acessos.ResultadoGravacaoAcesso.DataInvalida
                    stMENSAGEM = "Preencha a data corretamente"
                    mskDATA.Focus()

                Case Is = Acessos.ResultadoGravacaoAcesso.EquipamentoIDVazio
                    stMENSAGEM = "Informe o equipamento corretamente"
                    cboEQUIPAMENTO.Focus()

                Case Is = Acessos.ResultadoGravacaoAcesso.HoraVazia
                    stMENSAGEM = "Preencha a hora corretamente"
                    mskHORA.Focus()

                Case Is = Acessos.ResultadoGravacaoAcesso.PessoaIDVazia
                    stMENSAGEM = "Nenhuma pessoa selecionada para salvar o registro"
                    cboNOME.Focus()
                    pnlREGISTRO.Visible = False

                Case Is = Acessos.ResultadoGravacaoAcesso.RegistroNaoEncontrado
                    stMENSAGEM = "Registro não Encontrado"

                Case Is = Acessos.ResultadoGravacaoAcesso.DescricaoCaracsInvalidos
                    stMENSAGEM = "O campo 'Descrição' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos()
                    txtDESC.Focus()

                Case Is = Acessos.ResultadoGravacaoAcesso.UsuarioNaoEncontrado
                    stMENSAGEM = "Usuário não Encontrado"

            End Select

            ' Only a successful save refreshes the grid and closes the panel; on failure the panel
            ' stays open for correction.
            If iRET <> Acessos.ResultadoGravacaoAcesso.Ok Then
                MsgBox(stMENSAGEM, MsgBoxStyle.Exclamation)
            Else
                Carrega_dados(False)
                pnlREGISTRO.Visible = False
            End If
        End If
    End Sub

    Private Sub btnREG_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREG_CANCELAR.Click
        pnlREGISTRO.Visible = False
    End Sub

    ''' <summary>
    ''' Ignored while Lista_pessoas is rebinding the list (Tag set) and when the selection is
    ''' cleared.
    ''' </summary>
    Private Sub cboNOME_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNOME.SelectedIndexChanged
        If Not cboNOME.Tag Is Nothing Then Exit Sub
        If cboNOME.SelectedIndex = -1 Then Exit Sub

        Carrega_foto()
        Carrega_dados(True)
    End Sub

    ''' <summary>
    ''' Clears the panel and sets Tag to Nothing, so the next OK inserts a new record. The direction
    ''' combo defaults to its first item.
    ''' </summary>
    Private Sub lnkINCLUIR_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkINCLUIR.LinkClicked
        pnlREGISTRO.Tag = Nothing
        mskDATA.Clear()
        mskHORA.Clear()
        txtDESC.Clear()

        cboEQUIPAMENTO.SelectedIndex = -1
        cboREG_SENTIDO.SelectedIndex = 0

        pnlREGISTRO.Visible = True
        mskDATA.Focus()
    End Sub

    Private Sub lnkALTERAR_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkALTERAR.LinkClicked
        ' Editing reuses the double-click handler, which reads only dgvGRADE and not its
        ' arguments.
        dgvGRADE_DoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Any exception from AbreFoto is swallowed. The assignment is then skipped, so the image shown
    ''' before stays in place.
    ''' </summary>
    Private Sub Carrega_foto()
        Dim bFOTO = New Academia.Pessoas(DLLSessao)

        Try
            Me.imgFOTO.Image = bFOTO.AbreFoto(cboNOME.SelectedValue, 1)
        Catch ex As Exception
        End Try

        Me.imgFOTO.Refresh()
    End Sub

    ''' <summary>
    ''' Empties the grid, the photo and both counters.
    ''' </summary>
    Private Sub LimpaCampos()
        dgvGRADE.DataSource = Nothing
        imgFOTO.Image = Nothing
        lblTOTAL.Text = "0"
        lblNEGADOS.Text = "0"
    End Sub

    ''' <summary>
    ''' The print panel is only shown here and hidden by btnIMP_FECHAR_Click; Resize keeps it
    ''' centred.
    ''' </summary>
    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        pnlIMPRIMIR.Visible = True
    End Sub
    Private Sub btnIMP_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMP_FECHAR.Click
        pnlIMPRIMIR.Visible = False
    End Sub
End Class
