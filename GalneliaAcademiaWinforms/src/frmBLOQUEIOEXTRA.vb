' Lists the extra-block groups stored in BLOQUEIOS_EXTRAS_GRUPO in a grid, sorted by description,
' and lets the user open, add or delete them. On load, the screen is translated and the include
' and delete buttons are set from the user's registration restrictions before the grid is filled.
' Every grid reload reapplies the quick-search filter. Editing and including both go through
' frmBLOQUEIOEXTRA_DADOS, and editing also passes the ID from the hidden first column. Deletion
' needs the deletion password and a confirmation, removes the selected rows one at a time, then
' reloads the grid.
Imports Galnelia.Comum
Imports Galnelia.Comum.Usuarios
Imports Galnelia.Comum.Consultas
Imports Galnelia.Comum.RestricoesCadastros
Imports Galnelia.Comum.BloqueiosExtrasGrupo

Public Class frmBLOQUEIOEXTRA

    Private Sub frmBLOQUEIOEXTRA_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmBLOQUEIOEXTRA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        Ajusta_Tela()
        Atualiza_Grade()

        Cursor.Current = Cursors.Default

    End Sub

    ' DESIGN
    Sub Ajusta_Tela()

        Me.Top = 10
        Me.Left = 10

        DLLSessao.TraduzTela(Me, Nothing, False, False)
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Bloqueios Extras", False, False)
        ' This runs after TraduzTela, so Label2 sits 8 pixels past Label1's current right edge;
        ' for example, Left 20 and Width 100 put Label2 at 128.
        Label2.Left = Label1.Left + Label1.Width + 8

        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        Dim RestricaoCadastro = New RestricoesCadastros(DLLSessao)
        ' VerificaRestricaoCadastro returns True when the action is restricted, so its result is
        ' negated to enable a button only for users allowed to perform that action.
        btnINCLUIR.Enabled = Not RestricaoCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, TiposTelasCadastro.BloqueiosExtras, TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not RestricaoCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, TiposTelasCadastro.BloqueiosExtras, TiposAcao.Excluir)

    End Sub

    Sub Atualiza_Grade()

        Dim Consultas As New Consultas(DLLSessao)
        Dim sql As New Text.StringBuilder()

        ' SELECIONA A TABELA
        dgvGRADE.DataSource = Nothing

        sql.Append("SELECT ID, descricao ")
        sql.Append("FROM BLOQUEIOS_EXTRAS_GRUPO ")
        sql.Append("ORDER BY descricao")

        dgvGRADE.DataSource = Consultas.RetornaTabela(sql.ToString, 0, False)

        ' Columns are addressed by position, so column 0 is the ID and column 1 is descricao from
        ' the SELECT above; reordering that SELECT would also break the Cells(0) and Cells(1)
        ' reads used for editing and deleting.
        dgvGRADE.Columns(0).Visible = False
        dgvGRADE.Columns(1).HeaderText = "Descrição"
        dgvGRADE.Columns(1).Width = 580

        ' Reapplying the filter here keeps the current quick-search text in effect after a reload,
        ' such as the one that follows a deletion.
        AplicaFiltro()

        ' TRADUz o GRID
        DLLSessao.TraduzGrid(dgvGRADE, False)

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' Beeps and stops when there is no row to open; the sender and e arguments are never read,
        ' which lets btnALTERAR call this handler with Nothing.
        If dgvGRADE.Rows.Count = 0 Or dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        Abre_Form(frmBLOQUEIOEXTRA_DADOS)

        frmBLOQUEIOEXTRA_DADOS.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))

    End Sub


    Private Sub btnEXCLUIR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEXCLUIR.Click

        Dim Mensagem As String = ""


        ' validação
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        ' A single selection is named in the prompt by its description cell, while several
        ' selected rows get a generic question.
        If dgvGRADE.SelectedRows.Count = 1 Then

            Mensagem = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "

        Else
            Mensagem = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' A failed password check returns before the confirmation dialog, so nothing is deleted.
        If Not Testa_Senha(TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(Mensagem, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim BloqueiosExtras As New BloqueiosExtrasGrupo(DLLSessao)
            For Each row As DataGridViewRow In dgvGRADE.SelectedRows
                ' Each selected row is deleted by its ID. Either error result shows a message and
                ' skips the remaining rows, while any other result moves on to the next row. The
                ' grid is reloaded in every case.
                Select Case BloqueiosExtras.ExcluirGrupoBloqueioExtra(CInt(row.Cells(0).Value))
                    Case ResultadoGravacaoGrupoBloqueioExtra.RegistroNaoEncontrado
                        MessageBox.Show(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    Case ResultadoGravacaoGrupoBloqueioExtra.UsuarioNaoEncontrado
                        MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                End Select
            Next

            Atualiza_Grade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default

        End If

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnINCLUIR.Click

        Abre_Form(frmBLOQUEIOEXTRA_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnALTERAR.Click

        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFECHAR.Click

        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvGRADE.KeyDown

        ' The Delete key follows the same restriction as the button, so a user who may not delete
        ' cannot bypass it from the keyboard.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()

        ' The grid is bound to the DataTable returned by RetornaTabela, so the filter is set on
        ' that table's DefaultView.
        Dim dataTable = CType(dgvGRADE.DataSource, DataTable)

        ' The escaped text is kept apart from the search box, so the filter below is built from
        ' an escaped copy of what the box shows.
        Dim textoFiltro As String = CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(txtPESQUISA_RAPIDA.Text) Then

            Dim sql = New Text.StringBuilder()

            ' Builds an OR of LIKE tests over every string column. If descricao is the only string
            ' column, typing ab gives descricao like '%ab%', and the ID column is never searched.
            For Each col As DataColumn In dataTable.Columns
                If col.DataType Is GetType(String) Then
                    If sql.Length > 0 Then
                        sql.Append(" or ")
                    End If
                    sql.Append(col.ColumnName & " like '%" & textoFiltro & "%'")
                End If
            Next

            dataTable.DefaultView.RowFilter = sql.ToString()
        Else
            ' An empty search box clears the filter and shows every row again.
            dataTable.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dataTable
    End Sub

End Class
