' Shows the filtro3 records (ID and description) in a grid, with quick search, add, edit and
' delete. Loading translates the screen, enables buttons from the user's restrictions and fills
' the grid through Atualiza_Grade. Atualiza_Grade re-queries the table and then calls
' AplicaFiltro, so the current search text is reapplied after every refresh. Adding and editing
' open frmFILTRO3_DADOS, and editing then loads the chosen record by its hidden ID. The Alterar
' button and the Delete key reuse the double-click and delete handlers, passing Nothing for both
' arguments.
Imports Galnelia.Comum.Filtro3

Public Class frmFILTRO3

    Private Sub frmFILTRO3_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmFILTRO3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Ajusta_Tela()
        Dim RestricoesCadastros As Galnelia.Comum.RestricoesCadastros

        Me.Location = New Point(10, 10)

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro3_Plural")
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 8

        Me.Text += " " + lblTITULO.Text

        lblTITULO.Text += " |"
        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        RestricoesCadastros = New Galnelia.Comum.RestricoesCadastros(DLLSessao)
        ' Incluir and Excluir are enabled only when no restriction is found for the current user
        ' on this screen; Alterar is not checked here.
        btnINCLUIR.Enabled = Not RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro3, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro3, RestricoesCadastros.TiposAcao.Excluir)

    End Sub

    Public Sub Atualiza_Grade()
        Dim Consulta As New Comum.Consultas(DLLSessao)
        Dim SQL As New System.Text.StringBuilder

        dgvGRADE.DataSource = Nothing

        SQL.Append("SELECT ID, descricao ")
        SQL.Append("FROM filtro3 ")
        SQL.Append("ORDER BY descricao")

        ' The table is built from the query's column order, so column 0 is ID and column 1 is
        ' descricao, which the indexed accesses below rely on.
        dgvGRADE.DataSource = Consulta.RetornaTabela(SQL.ToString, Comum.TiposSistema.SistemaPrincipal, False)

        ' The ID stays hidden but is still read through Cells(0) by the edit and delete handlers.
        dgvGRADE.Columns.Item(0).Visible = False
        dgvGRADE.Columns.Item(1).HeaderText = "Descrição"
        dgvGRADE.Columns.Item(1).Width = 500

        ' AplicaFiltro reads DataSource back as a DataTable, so it must run after the new table is
        ' assigned; this keeps the search text in force after a refresh.
        AplicaFiltro()


        DLLSessao.TraduzGrid(dgvGRADE, False)
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' The handler never reads sender or e, because btnALTERAR calls it with Nothing for both;
        ' only CurrentRow decides whether anything opens.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        ' The form is opened before Carrega_dados is called with the ID from hidden column 0.
        Abre_Form(frmFILTRO3_DADOS)
        frmFILTRO3_DADOS.Carrega_dados(dgvGRADE.CurrentRow.Cells(0).Value)
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim mensagem As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        If dgvGRADE.SelectedRows.Count = 1 Then
            ' With exactly one row selected, the prompt names that record by its description from
            ' column 1.
            mensagem = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) + " '" + dgvGRADE.SelectedRows(0).Cells(1).Value.ToString + "' ? "
        Else
            mensagem = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' The password check comes before the confirmation, and a failed check leaves without
        ' deleting anything.
        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(mensagem, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim objFiltro3 As New Galnelia.Comum.Filtro3(DLLSessao)

            ' Rows are deleted one at a time by ID. Results not listed below let the loop
            ' continue, while each listed failure shows a message and skips the remaining rows.
            ' Rows already deleted stay deleted, and the grid is refreshed either way.
            For Each selLinha As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case objFiltro3.ExcluirFiltro3(selLinha.Cells(0).Value)
                    Case ResultadoExclusaoFiltro3.RegistrosEmPessoas
                        MessageBox.Show(DLLSessao.TraduzPalavra("O registro não pode ser excluído pois existem pessoas cadastradas nele", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    Case ResultadoExclusaoFiltro3.RegistroNaoEncontrado
                        MessageBox.Show(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    Case ResultadoExclusaoFiltro3.UsuarioNaoEncontrado
                        MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                End Select
            Next

            Atualiza_Grade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmFILTRO3_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' Because this reads the button's state, the Delete key obeys the same restriction and is
        ' also blocked while a deletion is running.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        Dim tabela As DataTable
        Dim filtro As System.Text.StringBuilder
        Dim column As DataColumn

        tabela = dgvGRADE.DataSource

        ' The search box text is corrected into a local copy before the filter is built, and the
        ' box itself keeps what the user typed.
        Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            filtro = New System.Text.StringBuilder

            ' Every string column is combined with OR. For example, if descricao is the only
            ' string column and the search text is ab, the filter becomes descricao like '%ab%'.
            For Each column In tabela.Columns
                If column.DataType Is GetType(String) Then
                    If filtro.Length > 0 Then
                        filtro.Append(" or ")
                    End If
                    filtro.Append(column.ColumnName + " like '%" + textoPesquisa + "%'")
                End If
            Next

            tabela.DefaultView.RowFilter = filtro.ToString
        Else
            ' An empty search clears the filter, so all rows are shown again.
            tabela.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = tabela
    End Sub
End Class
