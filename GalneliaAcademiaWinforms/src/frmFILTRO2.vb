' Shows the filtro2 records in a grid and lets the user edit one in frmFILTRO2_DADOS, add a new
' one, delete the selected rows, or narrow the visible rows with a quick search. On load, captions
' and button permissions are set before the grid is filled. Atualiza_Grade reloads the whole table
' and then reapplies the current quick-search text through AplicaFiltro, so the filter carries
' over every reload, including the one after a deletion. The Delete key and the alter button reuse
' the delete and double-click handlers.
Imports Galnelia.Comum
Imports Galnelia.ControlsNet

Public Class frmFILTRO2

    Private Sub frmFILTRO2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmFILTRO2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Ajusta_Tela()
        Me.Location = New Point(10, 10)

        DLLSessao.TraduzTela(Me)
        lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro2_Plural")
        ' The subtitle sits 8 pixels right of the title, measured from the title's width after its
        ' text is set, so this must follow the caption assignment.
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 8
        Me.Text &= " " & lblTITULO.Text
        ' The separator is appended after the window caption copied the title, so the caption does
        ' not get the " |".
        lblTITULO.Text &= " |"

        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida")

        Dim oRestricoes As RestricoesCadastros = New RestricoesCadastros(DLLSessao)
        ' Each button is disabled when a restriction exists for the current user on this screen
        ' and action. btnALTERAR is not checked here.
        btnINCLUIR.Enabled = Not oRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro2, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not oRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro2, RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub Atualiza_Grade()
        Dim oConsultas As New Consultas(DLLSessao)
        Dim sComando As New Text.StringBuilder

        dgvGRADE.DataSource = Nothing

        sComando.Append("SELECT ID, descricao ")
        sComando.Append("FROM filtro2 ")
        sComando.Append("ORDER BY descricao")

        dgvGRADE.DataSource = oConsultas.RetornaTabela(sComando.ToString)
        ' ID stays in column 0 while hidden, because the edit and delete handlers read it through
        ' Cells(0).
        dgvGRADE.Columns(0).Visible = False
        dgvGRADE.Columns(1).HeaderText = "Descrição"
        dgvGRADE.Columns(1).Width = 500

        ' The new table has no RowFilter of its own, so the quick-search text is reapplied to keep
        ' the user's filter after each reload.
        AplicaFiltro()

        DLLSessao.TraduzGrid(dgvGRADE)
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' btnALTERAR calls this with Nothing arguments, so the handler relies only on CurrentRow
        ' and never on e.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            ' The form is opened first so that Carrega_dados loads the record's ID into the
            ' instance being shown.
            Abre_Form(frmFILTRO2_DADOS)
            frmFILTRO2_DADOS.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
        End If
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim sMensagem As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        If dgvGRADE.SelectedRows.Count = 1 Then
            sMensagem = DLLSessao.TraduzPalavra("Deseja excluir o") & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
        Else
            sMensagem = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
        End If

        ' The password check comes before the confirmation. Failing it leaves nothing changed.
        If Not modPRINCIPAL.Testa_Senha(Usuarios.TipoSenha.Exclusao) Then
            Exit Sub
        End If

        If MessageBox.Show(sMensagem, ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim oFiltro As New Filtro2(DLLSessao)

            ' Rows are deleted one by one by ID. The first failure shows its message and stops the
            ' loop, but rows already deleted stay deleted, and the grid is reloaded either way.
            For Each oLinha As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case oFiltro.ExcluirFiltro2(CInt(oLinha.Cells(0).Value))
                    Case Filtro2.ResultadoExclusaoFiltro2.RegistrosEmPessoas
                        MessageBox.Show(DLLSessao.TraduzPalavra("O registro não pode ser excluído pois existem pessoas cadastradas nele"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    Case Filtro2.ResultadoExclusaoFiltro2.RegistroNaoEncontrado
                        MessageBox.Show(DLLSessao.TraduzPalavra("Registro não encontrado"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    Case Filtro2.ResultadoExclusaoFiltro2.UsuarioNaoEncontrado
                        MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não encontrado"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                End Select
            Next

            Atualiza_Grade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmFILTRO2_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key follows the same permission that enabled or disabled the button.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

#Region "Pesquisa Rápida"

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        Dim dt As DataTable = DirectCast(dgvGRADE.DataSource, DataTable)
        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        ' For example, "ana" gives "descricao like '%ana%'". The Integer ID column is skipped, and
        ' any further string columns would be joined with " or ". Empty text clears the filter so
        ' all rows show again.
        If Not [String].IsNullOrEmpty(textoPesquisa) Then
            Dim sFiltro As Text.StringBuilder = New Text.StringBuilder()

            For Each oColuna As DataColumn In dt.Columns
                If oColuna.DataType Is GetType(String) Then
                    If sFiltro.Length > 0 Then
                        sFiltro.Append(" or ")
                    End If
                    sFiltro.Append(oColuna.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            dt.DefaultView.RowFilter = sFiltro.ToString
        Else
            dt.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dt
    End Sub

#End Region

End Class
