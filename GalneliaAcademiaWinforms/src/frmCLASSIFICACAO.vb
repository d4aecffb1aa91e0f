' Lists the classifications the current user may see in a grid, and lets the user open, add or
' delete them. On load the form translates itself, enables the add and delete buttons from
' per-user registration restrictions, and then fills the grid. Atualiza_Grade requeries the table
' and reapplies the quick-search filter, so the filter survives every reload. Deletion asks for
' the deletion password, then for confirmation, deletes the selected rows one at a time, stops at
' the first refusal and reloads the grid.
Imports Galnelia.Comum
Public Class frmCLASSIFICACAO
  Private Sub frmCLASSIFICACAO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    GC.Collect()
  End Sub

  Private Sub frmCLASSIFICACAO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Cursor.Current = Cursors.WaitCursor

    Ajusta_Tela()
    Atualiza_Grade()

    Cursor.Current = Cursors.Default
  End Sub

  Sub Ajusta_Tela()
    Me.Top = 10
    Me.Left = 10

    DLLSessao.TraduzTela(Me)

    Text &= (" " & DLLSessao.TraduzPalavra("Classificações"))
    ' Set after TraduzTela, so Label2's position follows Label1's width at that point.
    Label2.Left = Label1.Left + Label1.Width + 8

    txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida")

    Dim RestCad As New RestricoesCadastros(DLLSessao)
    ' VerificaRestricaoCadastro returning True means the action is restricted, so the button is
    ' disabled. The Alterar button is not checked here.
    btnINCLUIR.Enabled = Not RestCad.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Classificacoes, RestricoesCadastros.TiposAcao.Incluir)
    btnEXCLUIR.Enabled = Not RestCad.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Classificacoes, RestricoesCadastros.TiposAcao.Excluir)
  End Sub

  Sub Atualiza_Grade()
    Dim Consultas As New Consultas(DLLSessao)
    Dim sComando As New System.Text.StringBuilder

    sComando.Append("SELECT ID, descricao ")
    sComando.Append("FROM classificacoes ")

    ' Unbinds the previous table so the grid's columns are regenerated from the new result.
    dgvGRADE.DataSource = Nothing

    Dim objUsuarios As New Usuarios(DLLSessao)
    Dim Restricoes As String = objUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
    ' An empty string means no restriction, so every classification is listed. Otherwise the
    ' string is appended verbatim and must form a valid IN list. For example, "(1,4)" gives
    ' "SELECT ID, descricao FROM classificacoes where id in (1,4) ORDER BY descricao".
    If Restricoes <> "" Then
      sComando.Append("where id in ")
      sComando.Append(Restricoes)
      sComando.Append(" "c)
    End If

    sComando.Append("ORDER BY descricao")

    dgvGRADE.DataSource = Consultas.RetornaTabela(sComando.ToString, 0)

    ' Column 0 holds the ID. It is hidden but still read through Cells(0) by the edit and delete
    ' handlers. Column 1 is the description.
    dgvGRADE.Columns(0).Visible = False
    dgvGRADE.Columns(1).HeaderText = "Descrição"
    dgvGRADE.Columns(1).Width = 500

    ' Reapplies the current quick-search text to the freshly loaded table.
    AplicaFiltro()
    DLLSessao.TraduzGrid(dgvGRADE)
  End Sub

  Private Sub dgvGRADE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
    ' CurrentRow is Nothing when the grid has no rows.
    If dgvGRADE.CurrentRow Is Nothing Then
      Beep()
      Exit Sub
    End If

    Abre_Form(frmCLASSIFICACAO_DADOS)
    ' Loads the chosen record by its hidden ID after opening the form. The Incluir button opens
    ' the same form without this call.
    frmCLASSIFICACAO_DADOS.Carrega_dados(CType(dgvGRADE.CurrentRow.Cells(0).Value, Integer))
  End Sub

  Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
    Dim msg As String = ""

    If dgvGRADE.SelectedRows.Count = 0 Then
      Beep()
      Exit Sub
    ElseIf dgvGRADE.SelectedRows.Count = 1 Then
      ' With one row selected, the prompt names its description from column 1.
      msg = DLLSessao.TraduzPalavra("Deseja excluir o") & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
    Else
      msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
    End If

    ' The password is checked before the confirmation dialog. Refusing it ends the handler with
    ' nothing deleted.
    If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then
      Exit Sub
    End If

    If MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
      Cursor.Current = Cursors.WaitCursor
      btnEXCLUIR.Enabled = False

      Dim classif As New Classificacoes(DLLSessao)
      Dim Resultado As New Classificacoes.ResultadoExclusaoClassif()

      ' Each selected row is deleted separately. On the first listed failure result, a message is
      ' shown and the loop stops, but rows already deleted stay deleted. Any result not matched in
      ' the Select Case lets the loop continue silently.
      For Each row As DataGridViewRow In dgvGRADE.SelectedRows
        Resultado = classif.ExcluirClassificacao(CInt(row.Cells(0).Value))

        Select Case Resultado
          Case Classificacoes.ResultadoExclusaoClassif.RegistroNaoEncontrado
            MessageBox.Show(DLLSessao.TraduzPalavra("Registro não encontrado"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For

          Case Classificacoes.ResultadoExclusaoClassif.RegistrosEmPessoas
            MessageBox.Show(DLLSessao.TraduzPalavra("A classificação não pode ser excluída pois existem pessoas cadastradas nela"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For

          Case Classificacoes.ResultadoExclusaoClassif.UsuarioNaoEncontrado
            MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não encontrado"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For

          Case Classificacoes.ResultadoExclusaoClassif.ClassificacaoVisitante
            MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir esta") & " " & DLLSessao.TraduzPalavra("classificação") & " " & DLLSessao.TraduzPalavra("pois ela é utilizada pelo sistema para") & " " & DLLSessao.TraduzPalavra("cadastro de visitantes", True), MsgBoxStyle.Critical)
            Exit For

          Case Classificacoes.ResultadoExclusaoClassif.RegistrosEmConfigTelas
            MessageBox.Show(DLLSessao.TraduzPalavra("A classificação não pode ser excluída pois existem telas de pessoas configuradas com ela"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For

          Case Classificacoes.ResultadoExclusaoClassif.RegistrosEmHistoricoClassif
            MessageBox.Show(DLLSessao.TraduzPalavra("A classificação não pode ser excluída pois existem registros no histórico de classificações com ela"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For
        End Select
      Next

      ' The grid is reloaded whether all, some or none of the rows were deleted.
      Atualiza_Grade()
      btnEXCLUIR.Enabled = True
      Cursor.Current = Cursors.Default
    End If
  End Sub

  Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
    Abre_Form(frmCLASSIFICACAO_DADOS)
  End Sub

  Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
    ' The double-click handler reads neither argument, so passing Nothing reuses its null-row
    ' check and edit path.
    dgvGRADE_CellDoubleClick(Nothing, Nothing)
  End Sub

  Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
    Me.Close()
  End Sub

  Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
    ' The Delete key obeys the same restriction that disabled the button.
    If Not btnEXCLUIR.Enabled Then Exit Sub

    If e.KeyCode = Keys.Delete Then btnEXCLUIR_Click(Nothing, Nothing)
  End Sub

  Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
    AplicaFiltro()
  End Sub

  Private Sub AplicaFiltro()
    ' Assumes RetornaTabela returned a DataTable.
    Dim Tabela = CType(dgvGRADE.DataSource, DataTable)

    ' The filter is built from the corrected text, and the box keeps the text as typed.
    Dim textoPesquisa As String = CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

    If Not String.IsNullOrEmpty(textoPesquisa) Then
      Dim sbFiltro As New System.Text.StringBuilder

      ' ORs a LIKE test over every string column, and non-string columns such as ID are skipped.
      ' For example, the text "ab" gives "descricao like '%ab%'".
      For Each col As DataColumn In Tabela.Columns
        If col.DataType Is GetType(String) Then
          If sbFiltro.Length > 0 Then sbFiltro.Append(" or ")

          sbFiltro.Append(col.ColumnName & " like '%" & textoPesquisa & "%'")
        End If
      Next

      Tabela.DefaultView.RowFilter = sbFiltro.ToString
    Else
      ' Empty search text clears the filter, so all loaded rows show.
      Tabela.DefaultView.RowFilter = ""
    End If

    dgvGRADE.DataSource = Tabela
  End Sub

End Class
