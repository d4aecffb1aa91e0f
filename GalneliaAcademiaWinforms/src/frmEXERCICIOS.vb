''' <summary>
''' Shows the exercises in a grid and lets the user insert, edit and delete them, narrowing the rows
''' with the quick-search box. On load, AjustaTela translates the screen and sets the buttons from
''' the user's restrictions, then AtualizaGrade fills the grid. AtualizaGrade always ends by calling
''' AplicaFiltro, so every reload keeps the current search. AplicaFiltro works on the DataTable that
''' AtualizaGrade bound to the grid. Editing and deleting read the hidden id column of the selected
''' rows, and the Delete and Enter keys run the same handlers as the buttons.
''' </summary>
Public Class frmEXERCICIOS

    Private Sub frmEXERCICIOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmEXERCICIOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()
        AtualizaGrade()
    End Sub

    Private Sub AjustaTela()
        Me.Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me)
        Me.Text += " " + DLLSessao.TraduzPalavra("Exercícios")

        Me.txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Avançada")

        Dim Restricoes As New Comum.RestricoesCadastros(DLLSessao)
        ' Each button is enabled only when no restriction exists for the logged-in user's ID, this
        ' screen and that action.
        Me.btnINCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Exercicios, Comum.RestricoesCadastros.TiposAcao.Incluir)
        Me.btnEXCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Exercicios, Comum.RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmEXERCICIOS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        ' Reuses the double-click handler, which never reads its arguments, so passing Nothing is
        ' harmless.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        ' The password check runs before the selection is checked, so it is asked for even when no
        ' row is selected.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        Dim mens_confirma As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            mens_confirma = DLLSessao.TraduzPalavra("Deseja excluir o exercício") + " '" + dgvGRADE.SelectedRows(0).Cells("nome").Value.ToString + "'?"
        Else
            mens_confirma = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
        End If

        If MsgBox(mens_confirma, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Disabled while rows are deleted so the button and the Delete key cannot start a
            ' second run, and re-enabled after the grid is refreshed.
            btnEXCLUIR.Enabled = False

            Dim dadosExercicio As New Academia.Exercicios(DLLSessao)

            For Each dgvr As DataGridViewRow In dgvGRADE.SelectedRows

                ' Rows are deleted one by one by their hidden id. The first listed failure shows a
                ' message and stops the loop, so later rows are left alone while earlier ones stay
                ' deleted. Any other result goes on to the next row.
                Select Case dadosExercicio.ExcluirExercicio(CInt(dgvr.Cells("id").Value))

                    Case Academia.Exercicios.ResultadoExclusaoExercicio.RegistrosEmFichaDeTreinos
                        MsgBox(DLLSessao.TraduzPalavra("Não foi possível excluir o exercício") + " '" + dgvr.Cells("nome").Value.ToString + "' " + DLLSessao.TraduzPalavra("pois existem fichas de treino cadastradas com este exercício"), MsgBoxStyle.Exclamation)
                        Exit For

                    Case Academia.Exercicios.ResultadoExclusaoExercicio.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For

                    Case Academia.Exercicios.ResultadoExclusaoExercicio.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For

                End Select

            Next

            ' Reloads the grid so deleted rows disappear, and the search filter is applied again.
            AtualizaGrade()
            btnEXCLUIR.Enabled = True
        End If
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.SelectedRows.Count = 0 Then Beep() : Exit Sub
        Abre_Form(frmEXERCICIOS_DADOS)
        ' Loads only the first selected row into the detail form, after the form has been opened.
        frmEXERCICIOS_DADOS.CarregaDados(CInt(dgvGRADE.SelectedRows(0).Cells("id").Value))
    End Sub

    Public Sub AtualizaGrade()
        Dim Consultas As New Comum.Consultas(DLLSessao)

        With dgvGRADE
            ' The id column is loaded but hidden, because editing and deleting read it from the
            ' rows.
            .DataSource = Consultas.RetornaTabela("select id, nome from exercicios order by id")
            .Columns("id").Visible = False
            .Columns("nome").HeaderText = "Nome"
            .Columns("nome").Width = 500
        End With

        DLLSessao.TraduzGrid(dgvGRADE)

        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        ' Assumes AtualizaGrade has already bound a DataTable to the grid.
        Dim Tabela As DataTable = CType(dgvGRADE.DataSource, DataTable)
        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim sfiltro As New Text.StringBuilder

            ' Only string columns are matched, joined with "or". If nome is the only string column
            ' and the text is "sup", the filter becomes nome like '%sup%'.
            For Each col As DataColumn In Tabela.Columns
                If col.DataType Is GetType(String) Then
                    If sfiltro.Length > 0 Then sfiltro.Append(" or ")
                    sfiltro.Append(col.ColumnName + " like '%" + textoPesquisa + "%'")
                End If
            Next

            Tabela.DefaultView.RowFilter = sfiltro.ToString
        Else
            ' An empty search clears the filter so all loaded rows show again.
            Tabela.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = Tabela
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' When deletion is not allowed, both keys are ignored, including Enter for editing.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then btnEXCLUIR_Click(Nothing, Nothing)
        If e.KeyCode = Keys.Enter Then btnALTERAR_Click(Nothing, Nothing)
    End Sub

End Class
