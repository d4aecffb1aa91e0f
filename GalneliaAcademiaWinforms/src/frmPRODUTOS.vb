' Lists products in a grid, filters them as the user searches, and opens the detail form to add or
' edit a product. Load applies translation and the user's add/delete restrictions, then queries
' the products. AtualizaGrade reloads the table and ends by calling AplicaFiltro, so the current
' search text still applies after each reload. Deletion checks a password and asks for
' confirmation, then removes each selected row in turn and reloads the grid.
Imports Galnelia.Comum

Public Class frmPRODUTOS

    Private Sub frmPRODUTOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmPRODUTOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor covers both layout and the database query, and is restored once the grid
        ' is filled.
        Cursor.Current = Cursors.WaitCursor

        AjustaTela()
        AtualizaGrade()

        Cursor.Current = Cursors.Default
    End Sub

#Region "Funções Privadas"
    Private Sub AjustaTela()
        Me.Top = 10
        Me.Left = 10

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Me.Text = Me.Text + " " + DLLSessao.TraduzPalavra("Produtos", False, False)

        ' This runs after TraduzTela, so it uses Label1's current width; for example Left 12 and
        ' Width 60 place Label2 at 80.
        Me.Label2.Left = Me.Label1.Left + Me.Label1.Width + 8

        Me.txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        Dim rc As Comum.RestricoesCadastros = New Comum.RestricoesCadastros(DLLSessao)
        ' A button is disabled when VerificaRestricaoCadastro returns True for this user and
        ' action. The Delete-key handler checks btnEXCLUIR.Enabled, so the restriction also blocks
        ' that path.
        Me.btnINCLUIR.Enabled = Not rc.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.ConsumoProdutos, Comum.RestricoesCadastros.TiposAcao.Incluir)
        Me.btnEXCLUIR.Enabled = Not rc.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.ConsumoProdutos, Comum.RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    ''' <summary>
    ''' Each call replaces the grid's DataSource with a new table, which has no RowFilter of its
    ''' own. The column lookups below depend on the query returning the names id, codigo and
    ''' descricao.
    ''' </summary>
    Public Sub AtualizaGrade()

        Dim cons As Comum.Consultas = New Comum.Consultas(DLLSessao)
        Dim cmd As New Text.StringBuilder

        cmd.Append("select id, codigo, descricao ")
        cmd.Append("from produtos ")
        cmd.Append("order by codigo")

        Me.dgvGRADE.DataSource = cons.RetornaTabela(cmd.ToString, 0, False)

        Me.dgvGRADE.Columns("id").Visible = False
        Me.dgvGRADE.Columns("codigo").HeaderText = "Código"
        Me.dgvGRADE.Columns("codigo").Width = 150
        Me.dgvGRADE.Columns("descricao").HeaderText = "Descrição"
        Me.dgvGRADE.Columns("descricao").Width = 350

        ' Translation runs after the Portuguese headers are set, so it sees those texts.
        DLLSessao.TraduzGrid(Me.dgvGRADE, False)

        AplicaFiltro()
    End Sub
#End Region

#Region "Suporte"

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' btnALTERAR calls this with Nothing arguments, which works because neither argument is
        ' read. An empty grid has no current row, so the handler only beeps.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            Dim FormDados As New frmPRODUTOS_DADOS
            Abre_Form(FormDados)
            ' The id column is hidden but still holds the key passed to the detail form.
            FormDados.CarregaDados(CInt(Me.dgvGRADE.CurrentRow.Cells("id").Value))
        End If
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim msg As String = ""
        Dim cRegEx As Academia.Produtos

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
        Else
            If dgvGRADE.SelectedRows.Count = 1 Then
                msg = DLLSessao.TraduzPalavra("Deseja excluir", False, False) + " '" + dgvGRADE.SelectedRows(0).Cells("descricao").Value.ToString + "' ?"
            Else
                msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
            End If

            ' The password check comes before the confirmation box; if it fails, the handler exits
            ' without showing any dialog.
            If Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) = False Then
                Exit Sub
            End If

            If MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cursor.Current = Cursors.WaitCursor

                Me.btnEXCLUIR.Enabled = False

                cRegEx = New Academia.Produtos(DLLSessao)

                ' Rows are deleted one by one. Any of the three listed results shows a message and
                ' stops the loop, so rows deleted before it stay deleted and later rows are not
                ' tried. Other results let the loop continue.
                For Each item As DataGridViewRow In dgvGRADE.SelectedRows

                    Select Case cRegEx.ExcluirProduto(CInt(item.Cells("id").Value))
                        Case Academia.Produtos.ResultadoExclusaoProduto.RegistrosEmConsumoEstoque
                            MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) + _
                             " '" + DLLSessao.TraduzPalavra("Produto", False, False) + "' " + DLLSessao.TraduzPalavra("pois existem", False, False) + _
                             " " + DLLSessao.TraduzPalavra("lançamentos no estoque", False, False) + _
                             " " + DLLSessao.TraduzPalavra("cadastrados nele", False, False), MsgBoxStyle.Exclamation)
                            Exit For

                        Case Academia.Produtos.ResultadoExclusaoProduto.RegistroNaoEncontrado
                            MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
                            Exit For

                        Case Academia.Produtos.ResultadoExclusaoProduto.UsuarioNaoEncontrado
                            MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
                            Exit For
                    End Select
                Next

                ' The reload shows whatever deletions succeeded, even if the loop stopped early.
                AtualizaGrade()
                Me.btnEXCLUIR.Enabled = True

                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub
    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Dim FormDados As New frmPRODUTOS_DADOS
        Abre_Form(FormDados)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key reuses the button handler only while the button is enabled.
        If e.KeyCode = Keys.Delete AndAlso Me.btnEXCLUIR.Enabled Then btnEXCLUIR_Click(Nothing, Nothing)
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' Builds an OR of LIKE tests over every string column. For example, the text ab with string
    ''' columns codigo and descricao gives: codigo like '%ab%' or descricao like '%ab%'.
    ''' </summary>
    Private Sub AplicaFiltro()
        Dim dt As DataTable = CType(Me.dgvGRADE.DataSource, DataTable)

        ' The corrected form of the box text is embedded in quotes, and the box keeps the text as
        ' typed.
        Dim textoPesquisa As String = CorrigeCharsRowFilter(Me.txtPESQUISA_RAPIDA.Text)

        ' An empty search clears the filter so every row shows.
        If Not String.IsNullOrEmpty(textoPesquisa) Then

            Dim filtro As New Text.StringBuilder

            ' Columns that are not strings are skipped. If no column is a string, the filter stays
            ' empty and shows all rows.
            For Each column As DataColumn In dt.Columns
                If column.DataType Is GetType(String) Then
                    If filtro.Length > 0 Then filtro.Append(" or ")
                    filtro.Append(column.ColumnName + " like '%" + textoPesquisa + "%'")
                End If
            Next

            dt.DefaultView.RowFilter = filtro.ToString
        Else
            dt.DefaultView.RowFilter = ""
        End If

        Me.dgvGRADE.DataSource = dt
    End Sub
#End Region

End Class
