Imports Galnelia.Comum

''' <summary>
''' Lists all services with their type name and value in a grid and filters them in memory. Adding
''' and editing open frmSERVICOS_DADOS, while deleting runs here after the permission and password
''' checks.
''' </summary>
Public Class frmSERVICOS
    Private Sub frmSERVICOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The wait cursor spans the layout and the first query. Ajusta_Tela translates the screen
    ''' before Atualiza_Grade binds and translates the grid.
    ''' </summary>
    Private Sub frmSERVICOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each call appends the translated word to Text again, so calling it a second time would
    ''' repeat the word in the title.
    ''' </summary>
    Public Sub Ajusta_Tela()
        Top = 10
        Left = 10

        DLLSessao.TraduzTela(Me, Nothing, False, False)
        Text = Text & " " & DLLSessao.TraduzPalavra("Serviços", False, False)
        ' Runs after TraduzTela so Label2 follows Label1's width as it stands after translation,
        ' with an 8-pixel gap.
        Label2.Left = Label1.Left + Label1.Width + 8
        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)
        Dim restricoesCadastro As New Comum.RestricoesCadastros(DLLSessao)

        ' VerificaRestricaoCadastro returning True for this user on the Servicos screen disables
        ' the action. Editing is not checked here; frmSERVICOS_DADOS.CarregaDados disables its
        ' Concluir button instead.
        btnINCLUIR.Enabled = Not restricoesCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Servicos,
                                                                              Comum.RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not restricoesCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Servicos,
                                                                              Comum.RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    ''' <summary>
    ''' Public because frmSERVICOS_DADOS calls it after a successful save. Clearing DataSource first
    ''' makes the grid drop the old columns before it rebinds. The column indexes 0 to 3 below
    ''' follow the SELECT order, as do the Cells(0) and Cells(1) reads in the handlers, so
    ''' reordering the query breaks all of them.
    ''' </summary>
    Public Sub Atualiza_Grade()
        Dim script As New System.Text.StringBuilder
        Dim consultas As New Comum.Consultas(DLLSessao)

        dgvGRADE.DataSource = Nothing

        script.Append("SELECT servicos.id, servicos.descricao, tipos_servicos.descricao AS tipo, servicos.valor ")
        ' The LEFT JOIN keeps services with no type or with a type id that has no row, and their
        ' tipo column comes back null.
        script.Append("FROM servicos LEFT JOIN tipos_servicos ON tipos_servicos.id = servicos.tipo_servico_id ")
        script.Append("ORDER BY servicos.descricao")

        dgvGRADE.DataSource = consultas.RetornaTabela(script.ToString, 0, False)

        ' Column 0 holds the id; it is hidden but read by the double-click and delete handlers.
        dgvGRADE.Columns(0).Visible = False

        dgvGRADE.Columns(1).HeaderText = "Descrição"
        dgvGRADE.Columns(1).Width = 300
        dgvGRADE.Columns(2).HeaderText = "Tipo de Serviço"
        dgvGRADE.Columns(2).Width = 170
        dgvGRADE.Columns(3).HeaderText = "Valor"
        dgvGRADE.Columns(3).Width = 100
        ' Shows two decimals. For example, 45.5 displays as 45.50 with the culture's decimal
        ' separator.
        dgvGRADE.Columns(3).DefaultCellStyle.Format = "0.00"
        dgvGRADE.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Reapplies whatever is in the quick-search box to the newly loaded table, so a refresh
        ' after saving or deleting keeps the user's filter.
        AplicaFiltro()

        DLLSessao.TraduzGrid(dgvGRADE, False)
    End Sub

    ''' <summary>
    ''' btnALTERAR calls this with Nothing for both arguments, so the body must not use sender or e.
    ''' The edit form is opened first and then filled from the hidden id in column 0.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        Abre_Form(frmSERVICOS_DADOS)
        frmSERVICOS_DADOS.CarregaDados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
    End Sub

    ''' <summary>
    ''' With no selection it beeps. One row builds the question from its description in column 1,
    ''' and several rows use a generic question. The password is asked before the confirmation, and
    ''' a False from Testa_Senha stops with nothing deleted.
    ''' </summary>
    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim quest As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            quest = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
        Else
            quest = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        If Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) = False Then Exit Sub

        If MessageBox.Show(quest, ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False
            Dim servico As New Servicos(DLLSessao)

            ' The first refused row stops the loop; rows before it stay deleted.
            For Each linha As DataGridViewRow In dgvGRADE.SelectedRows
                Dim tabela As String = ""
                ' Results that are not listed here, such as a successful deletion, leave tabela
                ' empty, and the loop goes on to the next row.
                Select Case servico.ExcluirServico(CInt(linha.Cells(0).Value))
                    Case Servicos.ResultadoExclusaoServico.RegistrosEmPessoas
                        tabela = "Pessoas"
                    Case Servicos.ResultadoExclusaoServico.RegistrosEmContasReceber
                        tabela = "Contas a Receber"
                    Case Servicos.ResultadoExclusaoServico.RegistrosEmTurmas
                        tabela = "Turmas"
                    Case Servicos.ResultadoExclusaoServico.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Servicos.ResultadoExclusaoServico.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
                        Exit For
                End Select

                ' A non-empty tabela means linked records blocked this row. The message is built
                ' from separately translated pieces, including the table name.
                If tabela <> "" Then
                    MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " " & DLLSessao.TraduzPalavra("Serviço", False, False) & ", " &
                           DLLSessao.TraduzPalavra("pois há registros em", False, False) & " " & DLLSessao.TraduzPalavra(tabela, False, False) & " " &
                           DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Critical)
                    Exit For
                End If
            Next

            ' Runs whether the loop finished or stopped early, so rows already deleted disappear
            ' from the grid and the button is enabled again.
            Atualiza_Grade()
            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Opens the data form without calling CarregaDados, which is the only place that sets its
    ''' record id.
    ''' </summary>
    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmSERVICOS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Close()
    End Sub

    ''' <summary>
    ''' Checking Enabled first makes the Delete key obey the same restriction as the button. It also
    ''' blocks the key while a deletion has the button disabled.
    ''' </summary>
    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then btnEXCLUIR_Click(Nothing, Nothing)
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' Builds an OR of LIKE conditions over every string-typed column and applies it to the table's
    ''' DefaultView. For example, if descricao and tipo come back as strings, typing yoga gives
    ''' "descricao like '%yoga%' or tipo like '%yoga%'", and the numeric id and valor columns are
    ''' skipped. Empty text clears the filter. The search text goes through CorrigeCharsRowFilter
    ''' before it is placed inside the quotes.
    ''' </summary>
    Private Sub AplicaFiltro()
        Dim fonte As DataTable = DirectCast(dgvGRADE.DataSource, DataTable)

        Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If String.IsNullOrEmpty(textoPesquisa) = False Then
            Dim filtro As New Text.StringBuilder

            For Each coluna As DataColumn In fonte.Columns
                If coluna.DataType Is GetType(String) Then
                    If filtro.Length > 0 Then filtro.Append(" or ")
                    filtro.Append(coluna.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next
            fonte.DefaultView.RowFilter = filtro.ToString
        Else
            fonte.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = fonte
    End Sub

End Class
