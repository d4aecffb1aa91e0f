' Lists the extra-release groups in a grid, sorted by description, and lets the user open one in
' frmLIBERACAOEXTRA_DADOS, start a new one or delete the selected rows. On load, the screen setup
' runs before the grid is filled, so translations and button permissions are in place first. Each
' reload of the grid re-applies the quick-search text as a filter on the in-memory DataTable's
' default view, with no new query. Deletion, from the button or the Delete key, asks for the
' deletion password and a confirmation, deletes each selected ID and then reloads the grid.
Imports Galnelia.Comum.Usuarios

Public Class frmLIBERACAOEXTRA

#Region " Fechar "

    Private Sub frmLIBERACAOEXTRA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

#End Region

#Region " Procedures de tela "

    Private Sub frmLIBERACAOEXTRA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Public Sub Ajusta_Tela()

        Top = 10
        Left = 10

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Text &= " " & DLLSessao.TraduzPalavra("Liberações Extras", False, False)
        ' This runs after the screen is translated, so the 8-pixel gap is measured from Label1's
        ' final width. For example, Label1 at Left 12 with Width 90 puts Label2 at 110.
        Label2.Left = Label1.Left + Label1.Width + 8

        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        'restrições dos botões
        Dim Restricoes As New Galnelia.Comum.RestricoesCadastros(DLLSessao)
        ' A restriction found for the user turns the button off, so Enabled is the negation of the
        ' check.
        btnINCLUIR.Enabled = Not (Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, Comum.RestricoesCadastros.TiposAcao.Incluir))
        ' The Delete-key handler also checks this Enabled state, so the restriction applies to the
        ' keyboard too.
        btnEXCLUIR.Enabled = Not (Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, Comum.RestricoesCadastros.TiposAcao.Excluir))

    End Sub

    Public Sub Atualiza_Grade()

        Dim Bd As New Comum.Consultas(DLLSessao)

        Dim sb As New System.Text.StringBuilder
        ' The grid is unbound before the query runs, so it is bound again to the new table.
        dgvGRADE.DataSource = Nothing
        sb.Append("SELECT ID, descricao ")
        sb.Append("FROM LIBERACOES_EXTRAS_GRUPO ")
        sb.Append("ORDER BY descricao")

        dgvGRADE.DataSource = Bd.RetornaTabela(sb.ToString, 0, False)

        ' Column 0 holds the ID. It is hidden but still read through Cells(0) by the edit and
        ' delete handlers.
        dgvGRADE.Columns(0).Visible = False

        dgvGRADE.Columns(1).HeaderText = "Descrição"
        dgvGRADE.Columns(1).Width = 580

        ' Re-filtering here keeps any quick-search text in effect after a reload.
        AplicaFiltro()
        DLLSessao.TraduzGrid(dgvGRADE, False)

    End Sub

#End Region

#Region " Grade "

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' btnALTERAR reaches this path with Nothing arguments, so neither argument is used.
        If dgvGRADE.Rows.Count = 0 Or dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            ' The form is opened first and then filled with the current row's ID.
            Abre_Form(frmLIBERACAOEXTRA_DADOS)
            frmLIBERACAOEXTRA_DADOS.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
        End If

    End Sub


    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim Msg As String = ""

        ' A single selected row is named by its description in column 1. Several rows get a
        ' generic question.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            Msg = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) + " '" + dgvGRADE.SelectedRows(0).Cells(1).Value.ToString + "' ? "
        Else
            Msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' The password is checked after the message is built and before the confirmation. A failed
        ' check leaves every row untouched.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(Msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            ' The button stays disabled while the rows are deleted and is re-enabled only after
            ' the grid reloads.
            btnEXCLUIR.Enabled = False

            Dim Bd As New Comum.LiberacoesExtrasGrupo(DLLSessao)
            Dim ResultadoExclusao As Galnelia.Comum.LiberacoesExtrasGrupo.ResultadoExclusaoGrupoLibExtra

            For Each Row As DataGridViewRow In dgvGRADE.SelectedRows
                ResultadoExclusao = Bd.ExcluirGrupoLibExtra(CInt(Row.Cells(0).Value))

                ' OK moves on to the next row. Either not-found result shows an error and ends the
                ' loop, so rows already deleted stay deleted, later rows are kept, and the grid
                ' still reloads.
                Select Case ResultadoExclusao
                    Case Galnelia.Comum.LiberacoesExtrasGrupo.ResultadoExclusaoGrupoLibExtra.OK
                    Case Galnelia.Comum.LiberacoesExtrasGrupo.ResultadoExclusaoGrupoLibExtra.RegistroNaoEncontrado
                        MessageBox.Show(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    Case Galnelia.Comum.LiberacoesExtrasGrupo.ResultadoExclusaoGrupoLibExtra.UsuarioNaoEncontrado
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
        Abre_Form(frmLIBERACAOEXTRA_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region " Pesquisa Rápida "

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()

        ' This relies on the grid being bound to the DataTable that Atualiza_Grade assigned.
        Dim DT As DataTable = CType(dgvGRADE.DataSource, DataTable)

        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then

            Dim RowFilter As New System.Text.StringBuilder

            ' Only string columns take part, joined with "or". If descricao is the only string
            ' column, typing ab gives the filter descricao like '%ab%'.
            For Each Coluna As DataColumn In DT.Columns
                If Coluna.DataType Is GetType(System.String) Then
                    If RowFilter.Length > 0 Then RowFilter.Append(" or ")
                    RowFilter.Append(Coluna.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            DT.DefaultView.RowFilter = RowFilter.ToString()

        Else

            ' Empty search text clears the filter, so every loaded row is shown.
            DT.DefaultView.RowFilter = ""

        End If

        dgvGRADE.DataSource = DT

    End Sub

#End Region

End Class
