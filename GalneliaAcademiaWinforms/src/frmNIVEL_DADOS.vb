' A WinForms dialog that edits one access level: its description, its route settings, and, for
' each piece of equipment, whether access is blocked, free or limited to a named schedule. On
' Load, Ajusta_Tela fills dtITENS with every equipment marked "(Bloqueado)" and binds it to
' dgvGRADE. For an existing level, Carrega_dados then lays the stored items over those rows, so
' dtITENS must already be filled when it runs. A route panel lets the user choose and order
' equipment, and closing it writes the order back into the "rota" column. Saving writes the level
' first, then deletes its items and inserts one item for each row that is not blocked.
Imports Galnelia.ControlsNet
Imports Galnelia.Academia
Imports Galnelia.Academia.Niveis
Imports Galnelia.Comum


Public Class frmNIVEL_DADOS
    ''' <summary>
    ''' Id of the level being edited. 0 means a new level, which makes btnCONCLUIR call
    ''' IncluirNivelDeAcesso instead of AlterarNivelDeAcesso. After a save it is re-read from the
    ''' description.
    ''' </summary>
    Public xID_NIVEL As Integer
    ''' <summary>
    ''' Holds one row per equipment and is bound to dgvGRADE, so edits in the grid land here.
    ''' "acesso" holds "(Bloqueado)", "(Livre)" or a schedule name. "rota" holds the route position,
    ''' where 0 or empty means the equipment is not on the route.
    ''' </summary>
    Dim dtITENS As New DataTable

    ''' <summary>
    ''' Fills the controls from the stored level. If LocalizarNivel finds nothing, the controls stay
    ''' as they are and only the cursor is reset.
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Integer)
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Dim linha As Integer

        Dim DLLConsultas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim dtGRADE As New DataTable
        Dim rgNIVEL As Niveis.stuNIVEL
        Dim DllNivel As New Galnelia.Academia.Niveis(DLLSessao)
        Dim DLLHorarios As New Horarios(DLLSessao)

        rgNIVEL = Nothing
        Dim DllUsuarios As New Galnelia.Comum.Usuarios(DLLSessao)

        If DllNivel.LocalizarNivel(xID, rgNIVEL) = True Then
            xID_NIVEL = xID
            txtDESCRICAO.Text = rgNIVEL.Descricao

            'Rotas
            chkROTAS.Checked = rgNIVEL.UsarRota
            ' The closing time is stored as seconds, and only a positive value counts as set.
            ' Saving stores Integer.MinValue when no time is used, and that value lands in the
            ' Else branch here.
            If rgNIVEL.FechamentoRota > 0 Then
                chkUSAR_FECHAMENTO.Checked = True
                mskFECHAMENTO.Text = Comum.modPUBLICO.HoraSegundos(rgNIVEL.FechamentoRota)
            Else
                chkUSAR_FECHAMENTO.Checked = False
                mskFECHAMENTO.Text = "__:__:__"
            End If
            chkN_ROTAS_FUNCAO.Checked = rgNIVEL.RotaSemFuncao

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            ' Joins the level's items with their schedules to get the schedule name. The level id
            ' is an Integer, so only digits are concatenated into the SQL.
            dtGRADE = DLLConsultas.RetornaTabela("SELECT NIVEIS_ITENS.equipamento_id, NIVEIS_ITENS.horario_id, niveis_itens.rota_ordem, " & _
             " HORARIOS.NOME FROM NIVEIS_ITENS, HORARIOS WHERE HORARIO_ID = HORARIOS.ID AND NIVEL_ID = " & xID_NIVEL, 0, False)

            ' Each stored item is matched to its equipment row by id. An item whose equipment has
            ' no row in dtITENS is skipped.
            For Each LINHAS As DataRow In dtGRADE.Rows
                linha = Procura_Item_Datatable(dtITENS, "id", LINHAS("equipamento_id").ToString)
                If linha <> -1 Then
                    ' Schedule id 1 is the marker for free access, the same value btnCONCLUIR
                    ' writes for "(Livre)". Any other id is shown by its name, which must match an
                    ' entry in the Acesso combo.
                    If CInt(LINHAS("horario_id")) = 1 Then
                        dtITENS.Rows(linha)("acesso") = "(Livre)"
                    Else
                        dtITENS.Rows(linha)("acesso") = LINHAS("nome")
                    End If
                    dtITENS.Rows(linha)("rota") = LINHAS("rota_ordem")
                End If
            Next
            txtDESCRICAO.Focus()
            pnlUSUARIOS.Visible = True
            txtINCLUIDO.Text = DllUsuarios.RetornaNome(rgNIVEL.ControleReg.CriacaoIDUsuario) + " - " + rgNIVEL.ControleReg.CriacaoData.ToString("dd/MM/yyyy HH:mm:ss")
            ' An AlteracaoIDUsuario of 0 means the level was never altered, so txtALTERADO is left
            ' as it is.
            If rgNIVEL.ControleReg.AlteracaoIDUsuario <> 0 Then
                txtALTERADO.Text = DllUsuarios.RetornaNome(rgNIVEL.ControleReg.AlteracaoIDUsuario) + " - " + rgNIVEL.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")
            End If

            Dim rstCADASTRO As New Galnelia.Comum.RestricoesCadastros(DLLSessao)

            ' Saving is disabled when the current user has a restriction on altering access
            ' levels.
            btnCONCLUIR.Enabled = Not rstCADASTRO.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.NiveisDeAcesso, Galnelia.Comum.RestricoesCadastros.TiposAcao.Alterar)


        End If
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Disposes the items table that is bound to dgvGRADE when the form closes.
    ''' </summary>
    Private Sub frmNIVEL_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        dtITENS.Dispose()
        GC.Collect()
    End Sub

    Private Sub frmNIVEL_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
    End Sub

    ''' <summary>
    ''' Sets up the form and the equipment grid. It must run only once per form instance, because
    ''' adding the same column names to dtITENS a second time throws DuplicateNameException.
    ''' </summary>
    Public Sub Ajusta_Tela()
        'TRADUZ A FORM
        Me.Top = 30
        Me.Left = 110


        DLLSessao.TraduzTela(Me)

        With dtITENS
            .Columns.Add("ID", GetType(Integer))
            .Columns.Add("codigo", GetType(String))
            .Columns.Add("descricao", GetType(String))
            .Columns.Add("tipo", GetType(String))
            .Columns.Add("rota", GetType(Integer))
            .Columns.Add("acesso", GetType(String))
        End With


        Dim DLLvContas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim SQL As New System.Text.StringBuilder
        Dim DLLListaEQUIPAMENTOS As New Galnelia.Comum.ListaEquipamentosDisponiveis(DLLSessao, False)

        Dim cmbACCESS As New DataGridViewComboBoxColumn
        ' Only schedules with ID greater than 2 are offered by name. The fixed combo entries
        ' "(Bloqueado)" and "(Livre)" are added separately below.
        Dim dtHORARIOS As DataTable = DLLvContas.RetornaTabela("SELECT NOME FROM HORARIOS WHERE ID > 2 ORDER BY NOME", 0, False)
        ' Type lookup table, whose rows supply "marca" and "modelo" for each equipment type id.
        Dim dtTIPOS As DataTable = DLLListaEQUIPAMENTOS.RetornaLista(True)
        Dim DTTABELA As DataTable
        SQL.Append("SELECT ID, codigo, descricao,tipo ")
        SQL.Append("FROM equipamentos ")
        SQL.Append("ORDER BY CODIGO, descricao")

        DTTABELA = DLLvContas.RetornaTabela(SQL.ToString, 0, False)
        For I As Integer = 0 To DTTABELA.Rows.Count - 1
            Dim rgUSUARIOSITENS As DataRow = dtITENS.NewRow
            rgUSUARIOSITENS("id") = DTTABELA.Rows(I)("id")
            rgUSUARIOSITENS("codigo") = DTTABELA.Rows(I)("codigo")
            rgUSUARIOSITENS("descricao") = DTTABELA.Rows(I)("descricao")

            ' When the type id is not found, "tipo" stays DBNull and shows as blank.
            Dim Linha As Integer = Procura_Item_Datatable(dtTIPOS, "id", DTTABELA.Rows(I)("tipo").ToString)
            If Linha <> -1 Then
                rgUSUARIOSITENS("tipo") = CStr(dtTIPOS.Rows(Linha)("marca")) & " - " & CStr(dtTIPOS.Rows(Linha)("modelo"))
            End If

            ' Every equipment starts blocked. Carrega_dados replaces this only for items already
            ' stored for the level.
            rgUSUARIOSITENS("acesso") = "(Bloqueado)"

            dtITENS.Rows.Add(rgUSUARIOSITENS)
        Next
        ' The columns are generated automatically in dtITENS column order, so index 0 is ID, 1
        ' codigo, 2 descricao, 3 tipo, 4 rota and 5 acesso.
        With dgvGRADE
            .DataSource = dtITENS
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Código"
            .Columns(1).Width = 60

            .Columns(2).HeaderText = "Descrição"
            .Columns(2).Width = 200
            .Columns(3).HeaderText = "Tipo"
            .Columns(3).Width = 200
            .Columns(4).Visible = False
            .Columns(5).Visible = False

            ' The combo is bound to the same property as the hidden column 5, so picking a value
            ' in it writes straight into dtITENS "acesso".
            cmbACCESS.DataPropertyName = .Columns(5).DataPropertyName
            cmbACCESS.Items.Add("(Bloqueado)")
            cmbACCESS.Items.Add("(Livre)")
            For I As Integer = 0 To dtHORARIOS.Rows.Count - 1
                cmbACCESS.Items.Add(dtHORARIOS.Rows(I)("NOME"))
            Next

            cmbACCESS.DisplayIndex = 6
            cmbACCESS.HeaderText = "Acesso"
            .Columns.Add(cmbACCESS)
            ' Once added, the combo is the seventh column, index 6.
            .Columns(6).Width = 200

            ' Locks the six generated columns, which leaves the Acesso combo as the only editable
            ' column.
            For I As Integer = 0 To 5
                .Columns(I).ReadOnly = True
            Next


        End With

        'CENTRALIZA OS FORMS
        CentralizaObjeto(pnlROTAS, Me)
        CentralizaObjeto(pnlALTERAR_ORDEM, pnlROTAS)

        Me.Text = Me.Text + " " + DLLSessao.TraduzPalavra("Níveis de Acesso")
        lblSTATUS.Left = Label1.Left + Label1.Width + CInt(8)

      
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for the registration password, saves the level, and only if that succeeds rewrites all
    ''' of its equipment items.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        If Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Cadastro) = False Then
            Exit Sub
        End If

        Dim DllNivel As New Galnelia.Academia.Niveis(DLLSessao)
        Dim rgNIVEL As New Galnelia.Academia.Niveis.stuNIVEL
        Dim DllNivelItens As New Galnelia.Academia.NiveisItens(DLLSessao)
        Dim rgNIVELITENS As New Galnelia.Academia.NiveisItens.stuNIVEISITENS
        Dim DLLConsultas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim conDADOS As New DataTable


        rgNIVEL.Descricao = txtDESCRICAO.Text
        rgNIVEL.UsarRota = chkROTAS.Checked
        ' IsDate rejects an incomplete mask such as "__:__:__". In that case, as when the box is
        ' unchecked, Integer.MinValue is stored, which Carrega_dados reads as no closing time.
        If chkUSAR_FECHAMENTO.Checked AndAlso IsDate(mskFECHAMENTO.Text) Then
            rgNIVEL.FechamentoRota = Comum.modPUBLICO.Segundos(mskFECHAMENTO.Text)
        Else
            rgNIVEL.FechamentoRota = Integer.MinValue
        End If
        rgNIVEL.RotaSemFuncao = chkN_ROTAS_FUNCAO.Checked

        Dim eStatus As Niveis.ResultadoGravacaoNivelDeAcesso
        If xID_NIVEL = 0 Then
            eStatus = DllNivel.IncluirNivelDeAcesso(rgNIVEL)
        Else
            eStatus = DllNivel.AlterarNivelDeAcesso(xID_NIVEL, rgNIVEL)
        End If

        ' Each listed failure shows a message and stops before any items are touched. Any other
        ' result lets the save continue.
        Select Case eStatus

            Case Niveis.ResultadoGravacaoNivelDeAcesso.DescricaoCaracsInvalidos

                MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " " & "'" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & ChrW(13) & "" & Galnelia.AcademiaWinforms.MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
                Exit Sub

            Case Niveis.ResultadoGravacaoNivelDeAcesso.DescricaoJaExistente

                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um nivel cadastrado com esta descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
                Exit Sub

            Case Niveis.ResultadoGravacaoNivelDeAcesso.DescricaoVazio
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
                Exit Sub

            Case Niveis.ResultadoGravacaoNivelDeAcesso.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            Case Niveis.ResultadoGravacaoNivelDeAcesso.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
        End Select


        ' Re-reads the id by description so a new level, for which xID_NIVEL was 0, gets its real
        ' id. This depends on descriptions being unique.
        xID_NIVEL = DllNivel.RetornaID(txtDESCRICAO.Text)

        Dim DLLHorarios As New Horarios(DLLSessao)
        ' All items of the level are removed and then re-inserted from the grid. An Exit Sub in
        ' the loop leaves only the items inserted before it.
        DllNivelItens.ExcluirItemNivelGrupo(xID_NIVEL)
        For I As Integer = 0 To dtITENS.Rows.Count - 1

            ' Blocked equipment gets no item at all, which matches the loader defaulting every row
            ' to "(Bloqueado)".
            If CStr(dtITENS.Rows(I)("acesso")) <> "(Bloqueado)" Then
                rgNIVELITENS.EquipamentoID = CInt(dtITENS.Rows(I)("id"))
                If CStr(dtITENS.Rows(I)("acesso")) = "(Livre)" Then
                    rgNIVELITENS.HorarioID = 1
                Else
                    ' A named schedule is turned back into its id by name. Names therefore need to
                    ' be unique for the right id to be stored.
                    rgNIVELITENS.HorarioID = DLLHorarios.RetornaID(CStr(dtITENS.Rows(I)("acesso")))
                End If

                rgNIVELITENS.NivelID = xID_NIVEL
                ' A DBNull route cell gives "" from ToString, so equipment that was never placed
                ' on the route is saved with order 0.
                If dtITENS.Rows(I)("rota") IsNot Nothing AndAlso dtITENS.Rows(I)("rota").ToString <> "" Then
                    rgNIVELITENS.RotaOrdem = Integer.Parse(dtITENS.Rows(I)("rota").ToString)
                Else
                    rgNIVELITENS.RotaOrdem = 0
                End If

                Dim eStatusDois As NiveisItens.ResultadoGravacaoItensNivelDeAcesso
                eStatusDois = DllNivelItens.IncluirItemNivel(rgNIVELITENS)

                Select Case eStatusDois
                    Case NiveisItens.ResultadoGravacaoItensNivelDeAcesso.NivelIDVazio
                        MessageBox.Show(DLLSessao.TraduzPalavra("Erro ao salvar nível de acesso"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Case NiveisItens.ResultadoGravacaoItensNivelDeAcesso.EquipamentoIDVazio
                        MessageBox.Show(DLLSessao.TraduzPalavra("Erro ao salvar nível de acesso"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Case NiveisItens.ResultadoGravacaoItensNivelDeAcesso.RegistroNaoEncontrado
                        MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Case NiveisItens.ResultadoGravacaoItensNivelDeAcesso.UsuarioNaoEncontrado
                        MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                End Select


            End If
        Next
        ' Refreshes the list on the parent form before closing, so the saved level shows up there.
        frmNIVEL.Atualiza_Grade()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the route panel from the rows that are not blocked. Rows with a route position above
    ''' 0 go into dgvROTA, and the rest go into the outside list as "codigo - descricao". The "id"
    ''' value is kept as the list's ValueMember.
    ''' </summary>
    Private Sub lnkROTAS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkROTAS.LinkClicked
        Dim DTDADOS As New DataTable
        Dim rota As Integer = 0

        With DTDADOS
            .Columns.Add("equipamento_id", GetType(Integer))
            .Columns.Add("equipamento_codigo", GetType(String))
            .Columns.Add("equipamento_descricao", GetType(String))
            .Columns.Add("ordem", GetType(Integer))
        End With
        Dim listaForaRota As New DataTable
        listaForaRota.Columns.Add("id", GetType(Integer))
        listaForaRota.Columns.Add("descricao", GetType(String))
        For Each item As DataGridViewRow In dgvGRADE.Rows
            If item.Cells("acesso").Value.ToString <> "(Bloqueado)" Then

                If item.Cells("rota").Value Is Nothing OrElse item.Cells("rota").Value.ToString = "" Then
                    rota = 0
                Else
                    rota = Integer.Parse(item.Cells("rota").Value.ToString)
                End If

                If rota = 0 Then
                    listaForaRota.Rows.Add(item.Cells("id").Value, item.Cells("codigo").Value.ToString + " - " + item.Cells("descricao").Value.ToString)
                Else
                    DTDADOS.Rows.Add(item.Cells("id").Value, item.Cells("codigo").Value, item.Cells("descricao").Value, rota)
                End If
            End If
        Next

        dgvROTA.DataSource = DTDADOS
        ' Shows the route in position order, whatever order the equipment has in dgvGRADE.
        dgvROTA.Sort(dgvROTA.Columns("ordem"), System.ComponentModel.ListSortDirection.Ascending)
        dgvROTA.Columns("equipamento_id").Visible = False

        dgvROTA.Columns("equipamento_codigo").HeaderText = "Código"
        ' The widths split the grid minus 20 pixels into quarters. For a 420-pixel grid that gives
        ' 100 for the code, 300 - 70 = 230 for the description and 70 for the order.
        dgvROTA.Columns("equipamento_codigo").Width = (dgvROTA.Width - 20) \ 4

        dgvROTA.Columns("equipamento_descricao").HeaderText = "Descrição"
        dgvROTA.Columns("equipamento_descricao").Width = ((dgvROTA.Width - 20) \ 4) * 3 - 70

        dgvROTA.Columns("ordem").HeaderText = "Ordem"
        dgvROTA.Columns("ordem").Width = 70

        pnlROTAS.BringToFront()
        pnlROTAS.Visible = True

        lstEQUIPAMENTOS_FORA.DataSource = listaForaRota
        lstEQUIPAMENTOS_FORA.DisplayMember = "descricao"
        lstEQUIPAMENTOS_FORA.ValueMember = "id"

        DLLSessao.TraduzGrid(dgvROTA)
    End Sub

    ''' <summary>
    ''' Moves the current route row up (-1) or down (+1) by swapping order values with the row next
    ''' to it. For example, with orders 1, 2, 3 and row 3 current, -1 gives it 2 and the row above
    ''' 3. Each update is skipped when its result would not be positive. The grid is then sorted
    ''' again.
    ''' </summary>
    Private Sub AlterarOrdem(ByVal direcao As Integer)
        If dgvROTA.CurrentRow IsNot Nothing Then
            Dim linhaAtual As Integer = dgvROTA.CurrentRow.Index
            ' Stops the first row from moving up and the last row from moving down.
            If linhaAtual + direcao >= 0 And linhaAtual + direcao < dgvROTA.Rows.Count Then
                Dim ordem As Integer = CInt(dgvROTA.Rows(linhaAtual).Cells("ordem").Value) + direcao

                If ordem > 0 Then
                    dgvROTA.Rows(linhaAtual).Cells("ordem").Value = ordem
                    ordem = CInt(dgvROTA.Rows(linhaAtual + direcao).Cells("ordem").Value) - direcao
                    If ordem > 0 Then
                        dgvROTA.Rows(linhaAtual + direcao).Cells("ordem").Value = ordem
                    End If
                End If
            End If
            Windows.Forms.Application.DoEvents()
            ' Sorts again so the swapped rows change places on screen, and the current row follows
            ' its new position.
            dgvROTA.Sort(dgvROTA.Columns("ordem"), System.ComponentModel.ListSortDirection.Ascending)
        End If
    End Sub

    ''' <summary>
    ''' Writes the route back into dgvGRADE, and through it into dtITENS. Every row is reset to 0
    ''' first, so equipment taken off the route ends up outside it. Each remaining route row then
    ''' gets its order.
    ''' </summary>
    Private Sub btnROTAS_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnROTAS_FECHAR.Click
        For Each linha As DataGridViewRow In dgvGRADE.Rows
            linha.Cells("rota").Value = 0
        Next

        For Each linha As DataGridViewRow In dgvROTA.Rows
            ' Finds the grid row by equipment id. That row's "rota" cell then takes the order from
            ' the panel.
            Dim linhaGRADE As Integer = Procura_Item_Datagrid(dgvGRADE, "id", linha.Cells("equipamento_id").Value)
            dgvGRADE.Rows(linhaGRADE).Cells("rota").Value = linha.Cells("ordem").Value
        Next

        pnlROTAS.Visible = False
    End Sub    

    Private Sub chkROTAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkROTAS.CheckedChanged
        Me.lnkROTAS.Enabled = chkROTAS.Checked
    End Sub

    Private Sub btnCIMA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCIMA.Click
        AlterarOrdem(-1)
    End Sub

    Private Sub btnBAIXO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBAIXO.Click
        AlterarOrdem(1)
    End Sub

    ''' <summary>
    ''' Moves the selected route row back to the outside list. The remaining rows are then
    ''' renumbered 1..n in their current order, so 1, 2, 3 with 2 removed becomes 1, 2.
    ''' </summary>
    Private Sub btnDIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDIR.Click
        If dgvROTA.SelectedRows.Count > 0 Then
            Dim idx As Integer = dgvROTA.SelectedRows(0).Index
            ' The list entry is built from the selected row before anything is removed, because
            ' the removal below shifts the row indexes.
            DirectCast(lstEQUIPAMENTOS_FORA.DataSource, DataTable).Rows.Add(CInt(dgvROTA("equipamento_id", idx).Value), dgvROTA("equipamento_codigo", idx).Value.ToString + " - " + dgvROTA("equipamento_descricao", idx).Value.ToString)
            Dim dtDADOS As DataTable = CType(dgvROTA.DataSource, DataTable)
            For I As Integer = 0 To dtDADOS.Rows.Count - 1
                If CInt(dtDADOS.Rows(I)("equipamento_id")) = CInt(dgvROTA("equipamento_id", idx).Value) Then
                    dtDADOS.Rows.RemoveAt(I)
                    Exit For
                End If
            Next
            Dim ordenadas As DataRow() = dtDADOS.Select("", "ordem ASC")
            For I As Integer = 0 To ordenadas.Length - 1
                ordenadas(I)("ordem") = I + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends the selected outside equipment to the end of the route with order Count + 1. The
    ''' list text is split at the first " - " into code and description, so "A01 - Catraca" becomes
    ''' "A01" and "Catraca".
    ''' </summary>
    Private Sub btnESQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnESQ.Click
        If lstEQUIPAMENTOS_FORA.SelectedItem IsNot Nothing Then
            Dim dt As DataTable = CType(dgvROTA.DataSource, DataTable)
            dt.Rows.Add(CInt(lstEQUIPAMENTOS_FORA.SelectedValue), _
                        lstEQUIPAMENTOS_FORA.Text.Substring(0, lstEQUIPAMENTOS_FORA.Text.IndexOf(" - ")), _
                        lstEQUIPAMENTOS_FORA.Text.Substring(lstEQUIPAMENTOS_FORA.Text.IndexOf(" - ") + 3), _
                        dt.Rows.Count + 1)
            ' Removes the entry from the outside list once it is on the route, so the same
            ' equipment cannot be added twice from the list.
            DirectCast(lstEQUIPAMENTOS_FORA.DataSource, DataTable).Rows.RemoveAt(lstEQUIPAMENTOS_FORA.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Opens the order editor for the double-clicked row. The row index is kept in the panel's Tag
    ''' so btnALTERAR_ORDEM_OK knows which row to update.
    ''' </summary>
    Private Sub dgvROTA_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvROTA.CellDoubleClick
        If dgvROTA.CurrentRow Is Nothing Then Exit Sub

        pnlALTERAR_ORDEM.Tag = dgvROTA.CurrentRow.Index
        txtNOVA_ORDEM.Text = dgvROTA.CurrentRow.Cells("ordem").Value.ToString
        pnlALTERAR_ORDEM.BringToFront()
        pnlALTERAR_ORDEM.Visible = True

        txtNOVA_ORDEM.Focus()
    End Sub

    Private Sub btnALTERAR_ORDEM_CANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnALTERAR_ORDEM_CANCELAR.Click
        pnlALTERAR_ORDEM.Visible = False
    End Sub

    ''' <summary>
    ''' Accepts only a positive integer. The value is written to the row saved in the Tag, and the
    ''' route is sorted again. Other rows are not renumbered, so two rows can end up with the same
    ''' order.
    ''' </summary>
    Private Sub btnALTERAR_ORDEM_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnALTERAR_ORDEM_OK.Click
        Dim ordem As Integer
        If Integer.TryParse(txtNOVA_ORDEM.Text, ordem) AndAlso ordem > 0 Then
            dgvROTA.Rows(CInt(pnlALTERAR_ORDEM.Tag)).Cells("ordem").Value = ordem
            dgvROTA.Sort(dgvROTA.Columns("ordem"), System.ComponentModel.ListSortDirection.Ascending)
            pnlALTERAR_ORDEM.Visible = False
        Else
            MsgBox(DLLSessao.TraduzPalavra("Preencha a nova ordem corretamente"), MsgBoxStyle.Exclamation)
            txtNOVA_ORDEM.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enables the closing-time box only when a closing time is used. Clearing it when the box is
    ''' unchecked means the save never reads a leftover time.
    ''' </summary>
    Private Sub chkUSAR_FECHAMENTO_CheckedChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles chkUSAR_FECHAMENTO.CheckedChanged
        If chkUSAR_FECHAMENTO.Checked Then
            mskFECHAMENTO.Enabled = True
        Else
            mskFECHAMENTO.Clear()
            mskFECHAMENTO.Enabled = False
        End If
    End Sub
End Class
