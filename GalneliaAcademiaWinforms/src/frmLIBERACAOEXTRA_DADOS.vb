Imports Galnelia.Comum

Public Class frmLIBERACAOEXTRA_DADOS

    Private xID_LIBERACAO As Integer
    Private UsarMascaraNIdentificador As Boolean = False

    ''' <summary>
    ''' Ajusta_Tela runs before Enche_combos, so the UsarMascaraNIdentificador flag is already read
    ''' before any person row is loaded into the grid.
    ''' </summary>
    Private Sub frmLIBERACAOEXTRA_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Ajusta_Tela()
        Enche_combos()
        txtDESCRICAO.Focus()

    End Sub

    Private Sub frmLIBERACAOEXTRA_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The search dialog is modal, so filtro_pessoas is read only after it closes. An empty filter
    ''' adds no one. A non-empty one is appended straight after the WHERE conditions in
    ''' AdicionaPessoa, the same way Carrega_dados passes " and pessoas.id = ...".
    ''' </summary>
    Private Sub btnADICIONAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnADICIONAR.Click

        Dim frmPESSOAS As New frmBUSCA_GRUPO_PESSOAS
        frmPESSOAS.InformaSubtitulo(frmBUSCA_GRUPO_PESSOAS.TipoBusca.LiberacaoExtra)
        frmPESSOAS.ShowDialog()

        If frmPESSOAS.filtro_pessoas <> "" Then
            AdicionaPessoa(frmPESSOAS.filtro_pessoas)
        End If

        frmPESSOAS = Nothing

    End Sub

    ''' <summary>
    ''' Removal touches only the grid. Nothing is persisted until btnCONCLUIR, which rebuilds the
    ''' whole set of liberations from the rows still present.
    ''' </summary>
    Private Sub btnREMOVER_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnREMOVER.Click
        If Not dgvGRADE.CurrentRow Is Nothing Then
            dgvGRADE.Rows.Remove(dgvGRADE.CurrentRow)
        End If
    End Sub

    ''' <summary>
    ''' pnlCOLETORES is an overlay inside this form. BringToFront keeps it drawn above the other
    ''' controls while the equipment list is edited.
    ''' </summary>
    Private Sub lnkEQUIPAMENTOS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEQUIPAMENTOS.LinkClicked
        pnlCOLETORES.BringToFront()
        pnlCOLETORES.Visible = True
    End Sub

    ''' <summary>
    ''' Hiding the panel keeps the checked items in lstEQUIPAMENTOS; btnCONCLUIR reads them later.
    ''' The close button below behaves identically.
    ''' </summary>
    Private Sub btnCOLETOR_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOLETOR_OK.Click
        pnlCOLETORES.Visible = False
    End Sub

    Private Sub btnCOLETORES_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOLETORES_FECHAR.Click
        pnlCOLETORES.Visible = False
    End Sub

    ''' <summary>
    ''' Leaving the "select" option disables the list and unchecks every item. The visible state
    ''' then matches what btnCONCLUIR saves in that case, which is no equipment list at all.
    ''' </summary>
    Private Sub optSELECIONAR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSELECIONAR.CheckedChanged
        If optSELECIONAR.Checked = True Then
            lstEQUIPAMENTOS.Enabled = True
        Else
            lstEQUIPAMENTOS.Enabled = False
            Dim i As Integer
            For i = 0 To lstEQUIPAMENTOS.Items.Count - 1
                lstEQUIPAMENTOS.SetItemChecked(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Both date buttons share the single calendar mc. The button's coordinates are relative to
    ''' Panel1, so Panel1's offset is added. Tag records which field receives the pick, and a valid
    ''' date already typed is preselected.
    ''' </summary>
    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        mc.Left = btnDATA_INI.Left + Panel1.Left
        mc.Top = btnDATA_INI.Top + Panel1.Top
        If IsDate(mskDATA_INI.Text) Then mc.SetDate(mskDATA_INI.Text)
        mc.Visible = True
        mc.Tag = "ini"
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        mc.Left = btnDATA_FIM.Left + Panel1.Left
        mc.Top = btnDATA_FIM.Top + Panel1.Top
        If IsDate(mskDATA_FIM.Text) Then mc.SetDate(mskDATA_FIM.Text)
        mc.Visible = True
        mc.Tag = "fim"
    End Sub

    ''' <summary>
    ''' The Tag value set by the clicked button decides which masked box gets the date. The
    ''' dd/MM/yyyy format matches the one Carrega_dados uses when filling the same boxes.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Select Case mc.Tag.ToString
            Case "ini"
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        mc.Visible = False
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: password check, then the group record, then the group ID, then a
    ''' snapshot of the group's existing liberations. Next it inserts one liberation per grid person
    ''' with shared field values, deletes the snapshot rows, refreshes the list form and closes.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' If Testa_Senha returns False the save stops without any message from this method.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        Dim xLiberacaoExtraGrupo As New LiberacoesExtrasGrupo(DLLSessao)

        Dim xStuLiberacaoGrupoExtra As LiberacoesExtrasGrupo.stuLIBEXTRAGRUPO
        xStuLiberacaoGrupoExtra.Descricao = txtDESCRICAO.Text

        Dim Resultado As LiberacoesExtrasGrupo.ResultadoGravacaoGrupoLibExtra

        ' A zero xID_LIBERACAO means the form was not loaded through Carrega_dados, so the group
        ' is inserted; otherwise the existing group is altered.
        If xID_LIBERACAO = 0 Then
            Resultado = xLiberacaoExtraGrupo.IncluirGrupoLibExtra(xStuLiberacaoGrupoExtra)
        Else
            Resultado = xLiberacaoExtraGrupo.AlterarGrupoLibExtra(xID_LIBERACAO, xStuLiberacaoGrupoExtra)
        End If

        Dim Mensagem As String = ""
        Select Case Resultado
            Case LiberacoesExtrasGrupo.ResultadoGravacaoGrupoLibExtra.DescricaoCaracsInvalidos
                Mensagem = DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Descrição") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + vbCr + modPRINCIPAL.MsgCaracteresInvalidos

            Case LiberacoesExtrasGrupo.ResultadoGravacaoGrupoLibExtra.DescricaoJaExistente
                Mensagem = DLLSessao.TraduzPalavra("Já existe uma liberação cadastrada com esta descrição")

            Case LiberacoesExtrasGrupo.ResultadoGravacaoGrupoLibExtra.DescricaoVazia
                Mensagem = DLLSessao.TraduzPalavra("Preencha o campo") + " " + DLLSessao.TraduzPalavra("descrição")

            Case LiberacoesExtrasGrupo.ResultadoGravacaoGrupoLibExtra.RegistroNaoEncontrado
                Mensagem = DLLSessao.TraduzPalavra("Registro não Encontrado")

            Case LiberacoesExtrasGrupo.ResultadoGravacaoGrupoLibExtra.UsuarioNaoEncontrado
                Mensagem = DLLSessao.TraduzPalavra("Usuário não Encontrado")
        End Select

        ' Zero is treated as success. Any other result shows the message built above, and a code
        ' not listed there leaves Mensagem empty.
        If Resultado <> 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation)
            txtDESCRICAO.Focus()
            Exit Sub
        End If

        ' IncluirGrupoLibExtra does not hand back the new ID, so it is looked up by description,
        ' which the DescricaoJaExistente check keeps unique. Storing it in the field means a
        ' second click after a later failure alters the group instead of inserting it again.
        If xID_LIBERACAO = 0 Then
            xID_LIBERACAO = xLiberacaoExtraGrupo.RetornaID(xStuLiberacaoGrupoExtra.Descricao)
        End If

        Dim xLiberacaoExtra As New LiberacoesExtras(DLLSessao)
        Dim xStuLiberacaoExtra As New LiberacoesExtras.stuLIBEXTRA
        Dim xConsultas As New Consultas(DLLSessao)
        Dim Tabela As New DataTable

        ' The IDs are captured before any new liberation is inserted, so the table holds only the
        ' previous rows. Running this query after the inserts would also catch the new rows and
        ' delete them at the end.
        Tabela = xConsultas.RetornaTabela("select id from liberacoes_extras where grupo_extra_id = " + xID_LIBERACAO.ToString(), 0, False)

        ' Text that is not a valid date becomes Nothing. IncluirLiberacaoExtra then decides the
        ' outcome through its result codes.
        If IsDate(mskDATA_INI.Text) Then
            xStuLiberacaoExtra.DataInicio = mskDATA_INI.Text
        Else
            xStuLiberacaoExtra.DataInicio = Nothing
        End If

        If IsDate(mskDATA_FIM.Text) Then
            xStuLiberacaoExtra.DataFim = mskDATA_FIM.Text
        Else
            xStuLiberacaoExtra.DataFim = Nothing
        End If

        ' Hours are passed as the raw masked text; their validation also comes back through
        ' ResultadoLib.
        xStuLiberacaoExtra.HoraInicio = mskHORA_INI.Text
        xStuLiberacaoExtra.HoraFim = mskHORA_FIM.Text
        xStuLiberacaoExtra.GrupoExtraID = xID_LIBERACAO

        Dim Equipamentos As New System.Text.StringBuilder

        ' Builds a comma-separated list of the checked items' id values. For example, ids 3 and 7
        ' give "3,7," and the trailing comma is removed to give "3,7". Setting SelectedIndex is
        ' how SelectedValue is read for item i. With the "all" option, Equipamentos is never
        ' assigned and stays Nothing.
        If optSELECIONAR.Checked Then
            For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                lstEQUIPAMENTOS.SelectedIndex = i
                If lstEQUIPAMENTOS.GetItemChecked(i) Then
                    Equipamentos.Append(lstEQUIPAMENTOS.SelectedValue.ToString)
                    Equipamentos.Append(",")
                End If
            Next
            If Equipamentos.Length > 0 Then Equipamentos.Remove(Equipamentos.Length - 1, 1)
            xStuLiberacaoExtra.Equipamentos = Equipamentos.ToString
        End If

        xStuLiberacaoExtra.Obs = txtOBS.Text

        Dim ResultadoLib As LiberacoesExtras.ResultadoGravacaoLibExtras

        ' The same structure is reused for every row, and only PessoaID changes. Cell 0 is the
        ' hidden pessoas.id column. With an empty grid nothing is inserted, and the old rows are
        ' still deleted below.
        For Each dr As DataGridViewRow In dgvGRADE.Rows
            xStuLiberacaoExtra.PessoaID = Convert.ToInt32(dr.Cells(0).Value)
            ResultadoLib = xLiberacaoExtra.IncluirLiberacaoExtra(xStuLiberacaoExtra)
            Select Case ResultadoLib
                Case LiberacoesExtras.ResultadoGravacaoLibExtras.DataInicioMaiorFinal
                    Mensagem = DLLSessao.TraduzPalavra("A data inicial não pode ser maior que a data final")
                    mskDATA_FIM.Focus()

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.DataFimVazia
                    Mensagem = DLLSessao.TraduzPalavra("Preencha o campo") + " " + DLLSessao.TraduzPalavra("Validade Fim")
                    mskDATA_FIM.Focus()

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.DataInicioVazia
                    Mensagem = DLLSessao.TraduzPalavra("Preencha o campo") + " " + DLLSessao.TraduzPalavra("Validade Início")
                    mskDATA_INI.Focus()

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.EquipamentosCaracsInvalidos
                    Mensagem = DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Equipamentos") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + vbCr + modPRINCIPAL.MsgCaracteresInvalidos
                    pnlCOLETORES.Visible = True
                    lstEQUIPAMENTOS.Focus()

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.HoraFimCaracsInvalidos
                    Mensagem = DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Hora Fim") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + vbCr + modPRINCIPAL.MsgCaracteresInvalidos
                    mskHORA_FIM.Focus()

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.HoraFimVazia
                    Mensagem = DLLSessao.TraduzPalavra("Preencha o campo") + " " + DLLSessao.TraduzPalavra("Hora Fim")
                    mskHORA_FIM.Focus()

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.HoraInicioCaracsInvalidos
                    Mensagem = DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Hora Início") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + vbCr + modPRINCIPAL.MsgCaracteresInvalidos
                    mskHORA_INI.Focus()

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.HoraInicioVazia
                    Mensagem = DLLSessao.TraduzPalavra("Preencha o campo") + " " + DLLSessao.TraduzPalavra("Hora Início")
                    mskHORA_INI.Focus()

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.ObsCaracsInvalidos
                    Mensagem = DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Obs") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + vbCr + modPRINCIPAL.MsgCaracteresInvalidos
                    txtOBS.Focus()

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.PessoaIDVazio
                    Mensagem = DLLSessao.TraduzPalavra("Preencha o campo") + " " + DLLSessao.TraduzPalavra("Pessoas")

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.RegistroNaoEncontrado
                    Mensagem = DLLSessao.TraduzPalavra("Registro não Encontrado")

                Case LiberacoesExtras.ResultadoGravacaoLibExtras.UsuarioNaoEncontrado
                    Mensagem = DLLSessao.TraduzPalavra("Usuário não Encontrado")

            End Select

            ' On the first failing row the method exits. Rows inserted earlier in this loop
            ' remain, and the snapshot rows in Tabela are not deleted.
            If ResultadoLib <> 0 Then
                MsgBox(Mensagem, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next

        ' Removes the previous liberations so that only the set just inserted belongs to the
        ' group.
        For Each xDr As DataRow In Tabela.Rows
            xLiberacaoExtra.ExcluirLiberacaoExtra(Convert.ToInt32(xDr(0)))
        Next

        ' Refreshes the list on the default instance of frmLIBERACAOEXTRA before closing.
        frmLIBERACAOEXTRA.Atualiza_Grade()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Places the form, centres the equipment overlay, reads the identifier-mask setting and
    ''' translates the screen. lblSTATUS is positioned after translation so it sits 8 pixels to the
    ''' right of Label1's final width.
    ''' </summary>
    Private Sub Ajusta_Tela()


        Me.Top = 30
        Me.Left = 110

        'Centraliza paineis se necessario
        CentralizaObjeto(pnlCOLETORES, Me)

        ' The flag changes only when the configuration text equals "True" exactly; any other value
        ' leaves it False.
        If DLLSessao.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
            UsarMascaraNIdentificador = True
        End If

        DLLSessao.TraduzTela(Me, ToolTip, False)

        Me.Text = Me.Text + " " + DLLSessao.TraduzPalavra("Liberações Extras")
        Me.lblSTATUS.Left = Me.Label1.Left + Me.Label1.Width + 8

    End Sub

    ''' <summary>
    ''' Fills the checked list of equipment, limited to the user's equipment restrictions. The
    ''' restriction text is appended directly after "in", so RetornaRestricoesEquipamentos must
    ''' return a ready list. ValueMember "id" supplies the values that btnCONCLUIR saves and
    ''' Carrega_dados compares.
    ''' </summary>
    Private Sub Enche_combos()

        Dim xConsultas As New Consultas(DLLSessao)
        Dim sSql As String
        Dim Restricoes As String

        'Restricoes Equipamentos
        Dim dc As New Usuarios(DLLSessao)
        Restricoes = dc.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)
        If Restricoes <> "" Then
            sSql = " where id in " + Restricoes
        Else
            sSql = ""
        End If
        'Equipamentos
        sSql = "select id, codigo + ' - ' + descricao as descricao from equipamentos" + sSql + " order by codigo"
        lstEQUIPAMENTOS.DataSource = xConsultas.RetornaTabela(sSql, 0, False)
        lstEQUIPAMENTOS.DisplayMember = "descricao"
        lstEQUIPAMENTOS.ValueMember = "id"

    End Sub

    ''' <summary>
    ''' Runs the people query with the given filter, narrowed further by the user's classification
    ''' and company restrictions, and excludes pessoas.estado 3. It then merges in the rows already
    ''' in the grid.
    ''' </summary>
    Private Sub AdicionaPessoa(ByVal filtro As String)

        Dim xConsultas As New Consultas(DLLSessao)
        Dim xTable As DataTable

        Dim Restricoes As String
        Dim dc As New Usuarios(DLLSessao)
        Restricoes = dc.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)

        If Restricoes <> "" Then filtro += " and pessoas.classificacao_id in " + Restricoes

        Restricoes = dc.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)

        If Restricoes <> "" Then filtro += " and pessoas.empresa_id in " + Restricoes

        xTable = xConsultas.RetornaTabela("Select pessoas.id, pessoas.n_identificador, pessoas.nome ,classificacoes.descricao from pessoas, classificacoes where pessoas.classificacao_id =  classificacoes.id and pessoas.estado <> " + 3.ToString + " " + filtro + " order by pessoas.nome", 0, False)

        'cria PrimaryKey na tabela de origem
        Dim pks(0) As DataColumn

        pks(0) = xTable.Columns(0)
        xTable.PrimaryKey = pks

        For Each irow As DataGridViewRow In dgvGRADE.Rows
            If xTable.Rows.Find(irow.Cells(0).Value.ToString) Is Nothing Then
                xTable.Rows.Add(irow.Cells(0).Value, irow.Cells(1).Value, irow.Cells(2).Value, irow.Cells(3).Value)
            End If
        Next


        ' The column is hidden on xTable before the copy, so the masked data is what reaches the
        ' grid.
        If UsarMascaraNIdentificador Then
            Comum.modPUBLICO.OcultaColuna(xTable, "n_identificador")
        End If

        xTable.DefaultView.Sort = "nome"
        ' ToTable copies the sorted view into a new table, which is why xTable can be disposed
        ' immediately afterwards.
        dgvGRADE.DataSource = xTable.DefaultView.ToTable()

        xTable.Dispose()

        ' Column positions follow the SELECT order: id, n_identificador, nome, classification
        ' description. Name takes the remaining width: 125 plus 110 leaves 30 extra pixels from
        ' the 265 subtracted.
        With dgvGRADE
            .Columns(1).HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            .Columns(2).HeaderText = "Nome"
            .Columns(3).HeaderText = "Classificação"
            .Columns(0).Visible = False
            .Columns(1).Width = 125
            .Columns(3).Width = 110
            .Columns(2).Width = dgvGRADE.Width - 265
        End With

        DLLSessao.TraduzGrid(dgvGRADE, False)

    End Sub

    ''' <summary>
    ''' Loads an existing group for editing. When the group is found, it sets xID_LIBERACAO, fills
    ''' the shared fields from the group's first liberation and adds each liberation's person to the
    ''' grid. When it is not found, the form keeps its blank new-record state.
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Integer)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim xConsultas As New Consultas(DLLSessao)
        Dim xLiberacaoExtraGrupo As LiberacoesExtrasGrupo

        Dim xStuLiberacaoExtraGrupo As LiberacoesExtrasGrupo.stuLIBEXTRAGRUPO

        Dim xTable As New DataTable

        xLiberacaoExtraGrupo = New LiberacoesExtrasGrupo(DLLSessao)
        xStuLiberacaoExtraGrupo = New LiberacoesExtrasGrupo.stuLIBEXTRAGRUPO

        Dim xLiberacaoExtra As New LiberacoesExtras(DLLSessao)
        Dim xStuLiberacaoExtra As New LiberacoesExtras.stuLIBEXTRA

        If xLiberacaoExtraGrupo.LocalizarGrupoLibExtra(xID, xStuLiberacaoExtraGrupo) Then

            xID_LIBERACAO = xID

            txtDESCRICAO.Text = xStuLiberacaoExtraGrupo.Descricao

            ' Ordering by id makes row 0 the earliest liberation. btnCONCLUIR writes the same
            ' dates, hours, observation and equipment to every row of a group, so one row is
            ' enough for these fields.
            xTable = xConsultas.RetornaTabela("SELECT ID FROM LIBERACOES_EXTRAS WHERE GRUPO_EXTRA_ID = " + xID_LIBERACAO.ToString + " order by id", 0, False)

            If xTable.Rows.Count > 0 Then
                xLiberacaoExtra.LocalizarLiberacaoExtra(Convert.ToInt32(xTable.Rows(0)(0)), xStuLiberacaoExtra)

                mskDATA_INI.Text = xStuLiberacaoExtra.DataInicio.ToString("dd/MM/yyyy")
                mskDATA_FIM.Text = xStuLiberacaoExtra.DataFim.ToString("dd/MM/yyyy")
                mskHORA_INI.Text = xStuLiberacaoExtra.HoraInicio.ToString()
                mskHORA_FIM.Text = xStuLiberacaoExtra.HoraFim.ToString()
                txtOBS.Text = xStuLiberacaoExtra.Obs

                ' A Nothing equipment list is what btnCONCLUIR stores for the "all" option, so it
                ' selects optTODOS here.
                If Not xStuLiberacaoExtra.Equipamentos Is Nothing Then
                    optSELECIONAR.Checked = True
                    Dim equipamentosSplit() As String
                    equipamentosSplit = xStuLiberacaoExtra.Equipamentos.ToString.Split(","c)

                    ' Each saved id is compared with every item's value, so "3,7" checks the items
                    ' whose id is 3 or 7. This relies on lstEQUIPAMENTOS already being filled by
                    ' Enche_combos.
                    For cont As Integer = 0 To equipamentosSplit.Length - 1
                        For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                            lstEQUIPAMENTOS.SelectedIndex = i
                            If (lstEQUIPAMENTOS.SelectedValue.ToString = equipamentosSplit(cont).ToString) Then
                                lstEQUIPAMENTOS.SetItemChecked(i, True)
                            End If
                        Next
                    Next
                Else
                    optTODOS.Checked = True
                End If

            End If


            ' Each liberation triggers its own AdicionaPessoa query for one person. The merge
            ' inside AdicionaPessoa keeps the grid growing with each call.
            For Each irow As DataRow In xTable.Rows
                xLiberacaoExtra.LocalizarLiberacaoExtra(Convert.ToInt32(irow(0)), xStuLiberacaoExtra)
                AdicionaPessoa(" and pessoas.id = " + xStuLiberacaoExtra.PessoaID.ToString)
            Next

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")

            Dim xRestricoes As New RestricoesCadastros(DLLSessao)
            ' In edit mode, saving is disabled when the user has a restriction on altering this
            ' registration screen.
            btnCONCLUIR.Enabled = Not xRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, RestricoesCadastros.TiposAcao.Alterar)
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

End Class
