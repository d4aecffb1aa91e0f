' Lists class records (turmas) by name in a grid. The user can narrow the list with a quick-search
' box, open a record in frmTURMA_DADOS to edit it or create one, and delete the selected rows. On
' load, the screen is positioned and translated, and the include and delete buttons are enabled
' according to the user's registration restrictions before the grid is filled. AtualizaGrade
' reloads the table and then reapplies the current search text through AplicaFiltro, so a refresh
' keeps the filter. The Delete key and the Alterar button reuse the delete and double-click
' handlers.
Imports Galnelia.Comum

Public Class frmTURMA

    Private Sub frmTURMA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmTURMA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        AtualizaGrade()
    End Sub

    Private Sub AjustaTela()
        Me.Top = 10
        Me.Left = 10
        DLLSessao.TraduzTela(Me)
        Me.Text = Me.Text + " " + DLLSessao.TraduzPalavra("Turmas")
        ' Places Label2 8 pixels to the right of Label1. This runs after TraduzTela, so the
        ' position uses Label1's width after translation.
        Label2.Left = Label1.Left + Label1.Width + 8
        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida")

        Dim restricoes As New RestricoesCadastros(DLLSessao)
        ' VerificaRestricaoCadastro returning True means the action is restricted for this user,
        ' so its result is negated to enable the button.
        btnINCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Turmas, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Turmas, RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Sub AtualizaGrade()
        Dim objGrade As New Consultas(DLLSessao)

        dgvGRADE.DataSource = objGrade.RetornaTabela("select id, nome from turmas order by nome")

        ' The id column stays in the table so records can be opened and deleted, but it is hidden
        ' from view.
        dgvGRADE.Columns.Item("id").Visible = False
        dgvGRADE.Columns.Item("nome").HeaderText = "Nome"
        dgvGRADE.Columns.Item("nome").Width = 500
        ' The new table replaces the old DataSource without any row filter, so the current search
        ' text must be applied again.
        AplicaFiltro()
        DLLSessao.TraduzGrid(dgvGRADE)

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' When there is no current row, for example in an empty grid, it beeps and stops. The
        ' Alterar button relies on this check, since it passes Nothing as the event args.
        If dgvGRADE.CurrentRow Is Nothing Then Beep() : Exit Sub

        Abre_Form(frmTURMA_DADOS)
        frmTURMA_DADOS.CarregaDados(dgvGRADE.CurrentRow.Cells("id").Value)
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim Msg As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then Beep() : Exit Sub

        ' A single selected row names the turma in the question. Several selected rows get a
        ' generic question instead.
        If dgvGRADE.SelectedRows.Count = 1 Then
            Msg = DLLSessao.TraduzPalavra("Deseja excluir a turma") + " '" + dgvGRADE.SelectedRows(0).Cells("nome").Value.ToString() + "'?"
        Else
            Msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
        End If

        ' The password check runs before the confirmation box, so a failed check cancels the
        ' deletion without asking anything.
        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(Msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim objGrade As New Turmas(DLLSessao)

            ' Cells(0) is the id, which is the first column of the query. Any of the three handled
            ' results shows a message and stops the loop, leaving the remaining selected rows
            ' untouched. Other results move on to the next row.
            For Each linha As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case objGrade.ExcluirTurma(linha.Cells(0).Value)
                    Case Turmas.ResultadoExclusaoTurma.RegistrosEmPessoas
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir esta") + " '" + DLLSessao.TraduzPalavra("Turma") + "' " + DLLSessao.TraduzPalavra("pois existem") + " '" + _
                        DLLSessao.TraduzPalavra("Pessoas") + "' " + DLLSessao.TraduzPalavra("associadas a ela"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Turmas.ResultadoExclusaoTurma.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Turmas.ResultadoExclusaoTurma.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                End Select
            Next

            ' The reload runs whether the loop finished or stopped early, so the grid reflects
            ' what was deleted.
            AtualizaGrade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmTURMA_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(sender, nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key does nothing while the delete button is disabled by the user's
        ' restrictions.
        If btnEXCLUIR.Enabled = False Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(sender, Nothing)
        End If
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        Dim dtbGrade As DataTable = CType(dgvGRADE.DataSource, DataTable)

        Dim strFiltro As String = CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(strFiltro) Then
            Dim sbFiltro As New Text.StringBuilder

            ' Builds an OR of LIKE conditions over the string-typed columns only. For example,
            ' with nome as the only string column, the text ab gives nome like '%ab%'.
            For Each dtcColuna As DataColumn In dtbGrade.Columns
                If dtcColuna.DataType Is GetType(String) Then
                    If sbFiltro.Length > 0 Then
                        sbFiltro.Append(" or ")
                    End If
                    sbFiltro.Append(dtcColuna.ColumnName + " like '%" + strFiltro + "%'")
                End If
            Next

            dtbGrade.DefaultView.RowFilter = sbFiltro.ToString
        Else
            ' An empty search clears the filter, so all rows show again.
            dtbGrade.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dtbGrade
    End Sub

End Class
