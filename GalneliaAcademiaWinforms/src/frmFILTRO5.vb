''' <summary>
''' Lists the rows of the filtro5 table (ID and descricao) in a grid, narrows them with a
''' quick-search box and opens frmFILTRO5_DADOS to add or edit a row. On load the form sets up the
''' screen, enables or disables add and delete from the user's restrictions, and then fills the
''' grid. Atualiza_Grade is public, reloads the table and re-runs AplicaFiltro, so the typed search
''' still applies after a reload. Deleting needs a password check and a confirmation, deletes the
''' selected rows one by one, stops at the first refusal and then reloads.
''' </summary>
Public Class frmFILTRO5

  Private Sub frmFILTRO5_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    GC.Collect()
  End Sub

  Private Sub frmFILTRO5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' The wait cursor covers both the screen setup and the database query.
    Cursor.Current = Cursors.WaitCursor

    Ajusta_Tela()
    Atualiza_Grade()

    Cursor.Current = Cursors.Default

  End Sub

  Private Sub Ajusta_Tela()

    With Me

      .Location = New Point(10, 10)

    End With

    DLLSessao.TraduzTela(Me)

    lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro5_Plural")
    ' The subtitle sits 8 pixels to the right of the title, measured before " |" is appended
    ' below.
    lblSUBTITULO.left = lblTITULO.left + lblTITULO.Width + 8
    ' The window caption gets the plural name without the trailing " |".
    Text = Text & " " & lblTITULO.Text

    txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida")

    lblTITULO.Text = lblTITULO.Text & " |"

    Dim objSecurity As New Comum.RestricoesCadastros(DLLSessao)

    ' A True result from the restriction check disables the button. btnEXCLUIR.Enabled also
    ' decides whether the Delete key works in the grid.
    btnINCLUIR.Enabled = Not objSecurity.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Filtro5, Comum.RestricoesCadastros.TiposAcao.Incluir)
    btnEXCLUIR.Enabled = Not objSecurity.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Filtro5, Comum.RestricoesCadastros.TiposAcao.Excluir)

  End Sub

  Public Sub Atualiza_Grade()
    Dim objFILTRO5 As New Comum.Consultas(DLLSessao)
    Dim SQL As New Text.StringBuilder

    dgvGRADE.DataSource = Nothing

    SQL.Append("SELECT ID, descricao ")
    SQL.Append("FROM filtro5 ")
    SQL.Append("ORDER BY descricao")

    dgvGRADE.DataSource = objFILTRO5.RetornaTabela(SQL.ToString())
    ' The ID column stays in the table while hidden, because the edit and delete handlers read it
    ' as Cells(0).
    dgvGRADE.Columns(0).Visible = False
    dgvGRADE.Columns(1).HeaderText = "Descrição"
    dgvGRADE.Columns(1).Width = 500

    ' Re-applies the current search text to the freshly loaded table.
    AplicaFiltro()

    DLLSessao.TraduzGrid(dgvGRADE)

  End Sub

  Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

    ' This is also reached from btnALTERAR with Nothing arguments, which is harmless because
    ' sender and e are never read.
    If dgvGRADE.CurrentRow Is Nothing Then
      Beep()
      Exit Sub
    End If

    Abre_Form(frmFILTRO5_DADOS)
    Call frmFILTRO5_DADOS.Carrega_dados(dgvGRADE.CurrentRow.Cells(0).Value)

  End Sub

  Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

    Dim Msg As String = ""

    If dgvGRADE.SelectedRows.Count = 0 Then
      Beep()
      Exit Sub
    ElseIf dgvGRADE.SelectedRows.Count = 1 Then
      ' With one row selected, the message quotes that row's descricao from column 1.
      Msg = DLLSessao.TraduzPalavra("Deseja excluir o") & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
    Else
      Msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
    End If

    ' A failed password check ends the delete quietly, before any confirmation is shown.
    If Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) = False Then Exit Sub

    If MessageBox.Show(Msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

      Cursor.Current = Cursors.WaitCursor
      btnEXCLUIR.Enabled = False

      Dim objFILTRO5 As New Comum.Filtro5(DLLSessao)
      Dim Resultado As Comum.Filtro5.ResultadoExclusaoFiltro5

      ' Each row is deleted on its own, so rows removed before a refusal stay removed. Results not
      ' handled below let the loop continue.
      For Each Item As DataGridViewRow In dgvGRADE.SelectedRows

        Resultado = objFILTRO5.ExcluirFiltro5(Item.Cells(0).Value)

        Select Case Resultado

          Case Comum.Filtro5.ResultadoExclusaoFiltro5.RegistrosEmPessoas
            MessageBox.Show(DLLSessao.TraduzPalavra("O registro não pode ser excluído pois existem pessoas cadastradas nele"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For

          Case Comum.Filtro5.ResultadoExclusaoFiltro5.RegistroNaoEncontrado
            MessageBox.Show(DLLSessao.TraduzPalavra("Registro não encontrado"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For

          Case Comum.Filtro5.ResultadoExclusaoFiltro5.UsuarioNaoEncontrado
            MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não encontrado"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit For

        End Select

      Next

      ' The grid is reloaded even when the loop stopped early.
      Atualiza_Grade()
      btnEXCLUIR.Enabled = True

      Cursor.Current = Cursors.Default

    End If

  End Sub

  Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
    Abre_Form(frmFILTRO5_DADOS)
  End Sub

  Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
    dgvGRADE_CellDoubleClick(Nothing, Nothing)
  End Sub

  Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
    Me.Close()
  End Sub

  Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown

    ' The Delete key obeys the same restriction as the button, and it is also blocked while a
    ' delete is running.
    If btnEXCLUIR.Enabled = False Then
      Return
    End If

    If e.KeyCode = Keys.Delete Then btnEXCLUIR_Click(Nothing, Nothing)

  End Sub

  Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
    AplicaFiltro()
  End Sub

  Private Sub AplicaFiltro()

    ' This relies on Atualiza_Grade having bound a DataTable.
    Dim Tabela As DataTable = dgvGRADE.DataSource

    ' The corrected search text is kept apart from the box, so the box keeps the text as typed.
    Dim Pesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

    If Not String.IsNullOrEmpty(Pesquisa) Then

      Dim Sql As New Text.StringBuilder

      ' The filter ORs a LIKE test over the string columns only. For example, if descricao is the
      ' only string column and the search is ab, the filter becomes descricao like '%ab%'.
      For Each Col As DataColumn In Tabela.Columns
        If Col.DataType Is GetType(String) Then
          If Sql.Length > 0 Then Sql.Append(" or ")
          Sql.Append(Col.ColumnName & " like '%" & Pesquisa & "%'")
        End If
      Next

      Tabela.DefaultView.RowFilter = Sql.ToString

    Else

      ' An empty search clears the filter, so every row shows again.
      Tabela.DefaultView.RowFilter = ""

    End If

    dgvGRADE.DataSource = Tabela

  End Sub

End Class
