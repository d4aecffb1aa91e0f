' Lists the product types from produtos_tipos in a grid, narrows it with a quick search, opens the
' detail form to add or edit, and deletes the selected rows. On load, AjustaTela translates the
' screen and sets button rights, then AtualizaGrade binds the grid and calls AplicaFiltro.
' AplicaFiltro casts the grid's DataSource to a DataTable, so it relies on AtualizaGrade having
' bound one. Edit and delete read the hidden id column. The Delete key follows the same rights as
' the delete button.
Imports Galnelia.Comum

Public Class frmTIPOS_PRODUTOS

    Private Sub frmTIPOS_PRODUTOS_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        System.GC.Collect()
    End Sub

    Private Sub frmTIPOS_PRODUTOS_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        AjustaTela()
        AtualizaGrade()
        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub AjustaTela()

        Me.Top = 10
        Me.Left = 10
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Tipos de Produtos", False, False)

        ' Set after translation so the gap follows Label1's final width, e.g. Left 10 and Width 60
        ' put Label2 at 78.
        Label2.Left = Label1.Left + Label1.Width + 8

        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        ' Aplica restrições
        Dim Restricoes As New RestricoesCadastros(DLLSessao)

        ' A button is enabled only when no restriction is found for this user, screen and action.
        btnINCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.ConsumoTiposProdutos, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.ConsumoTiposProdutos, RestricoesCadastros.TiposAcao.Excluir)

    End Sub

    ''' <summary>
    ''' Public, so other code can reload the list; here it also runs after deletions.
    ''' </summary>
    Public Sub AtualizaGrade()

        Dim Consultas As New Comum.Consultas(DLLSessao)
        Dim Comando As New System.Text.StringBuilder

        Comando.Append("select id, descricao ")
        Comando.Append("from produtos_tipos ")
        Comando.Append("order by descricao")

        dgvGRADE.DataSource = Consultas.RetornaTabela(Comando.ToString, 0, False)

        ' The id column stays in the table, hidden, because editing and deleting read Cells("id").
        dgvGRADE.Columns("id").Visible = False
        dgvGRADE.Columns("descricao").HeaderText = "Descrição"
        dgvGRADE.Columns("descricao").Width = 500

        DLLSessao.TraduzGrid(dgvGRADE, False)

        ' Reapplied so a reload keeps the current search text in effect.
        AplicaFiltro()

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' btnALTERAR calls this handler with Nothing arguments; this is safe because only
        ' CurrentRow is used.
        If dgvGRADE.CurrentRow Is Nothing Then

            Beep()

        Else

            Dim frm As New frmTIPOS_PRODUTOS_DADOS

            Abre_Form(frm)

            frm.CarregaDados(CInt(dgvGRADE.CurrentRow.Cells("id").Value))

        End If

    End Sub

    Private Sub btnEXCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim celula As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then

            Beep()

        Else

            ' One selected row is named by its description in the question; several rows get a
            ' generic question.
            If dgvGRADE.SelectedRows.Count = 1 Then
                celula = DLLSessao.TraduzPalavra("Deseja excluir", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells("descricao").Value.ToString & "' ?"
            Else
                celula = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
            End If


            ' The password is checked before the confirmation, and a failed check leaves without
            ' deleting anything.
            If Not Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

            If (MessageBox.Show(celula, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' Disabled while deleting, so the Delete key handler, which checks Enabled, cannot
                ' start a second run.
                btnEXCLUIR.Enabled = False

                Dim Produtos As New Galnelia.Academia.TiposProdutos(DLLSessao)

                ' Rows are deleted one at a time. Each of the three results listed below shows a
                ' message and stops the loop. Rows already deleted stay deleted, and later rows
                ' are not tried. Any other result moves on to the next row silently.
                For Each r As DataGridViewRow In dgvGRADE.SelectedRows

                    Select Case Produtos.ExcluirTipoProduto(CInt(r.Cells("id").Value))

                        Case Galnelia.Academia.TiposProdutos.ResultadoExclusaoTipoProduto.RegistrosEmProdutos

                            MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " '" & DLLSessao.TraduzPalavra("Tipo de Produto", False, False) & "' " & _
                            DLLSessao.TraduzPalavra("pois existem", False, False) & " '" & DLLSessao.TraduzPalavra("Produtos", False, False) & "' " & _
                            DLLSessao.TraduzPalavra("cadastrados nele", False, False), MsgBoxStyle.Exclamation)

                            Exit For

                        Case Galnelia.Academia.TiposProdutos.ResultadoExclusaoTipoProduto.RegistroNaoEncontrado

                            MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)

                            Exit For

                        Case Galnelia.Academia.TiposProdutos.ResultadoExclusaoTipoProduto.UsuarioNaoEncontrado

                            MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)

                            Exit For

                    End Select
                Next

                ' The grid is reloaded whatever the outcome, so it shows what remains in the
                ' table.
                AtualizaGrade()

                btnEXCLUIR.Enabled = True

                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If

        End If

    End Sub

    Private Sub btnINCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnINCLUIR.Click

        Dim frm As New frmTIPOS_PRODUTOS_DADOS

        Abre_Form(frm)

    End Sub

    Private Sub btnALTERAR_Click(sender As System.Object, e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' Routes through the same handler, so the password and confirmation still apply.
        If (e.KeyCode = Windows.Forms.Keys.Delete) AndAlso btnEXCLUIR.Enabled Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

#Region " Pesquisa "

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(sender As System.Object, e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()

        Dim tabela As DataTable = CType(dgvGRADE.DataSource, DataTable)

        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        ' Empty corrected text clears the filter and shows every row.
        If Not String.IsNullOrEmpty(textoPesquisa) Then

            Dim cmd As New System.Text.StringBuilder

            ' Only string columns take part; with search text ab, a string column descricao adds
            ' descricao like '%ab%', and further string columns are joined with or.
            For Each c As DataColumn In tabela.Columns
                If c.DataType Is GetType(String) Then
                    If cmd.Length > 0 Then cmd.Append(" or ")
                    cmd.Append(c.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            tabela.DefaultView.RowFilter = cmd.ToString
        Else
            tabela.DefaultView.RowFilter = ""
        End If

        ' The same table is reassigned after the DefaultView filter changes.
        dgvGRADE.DataSource = tabela

    End Sub

#End Region

End Class
