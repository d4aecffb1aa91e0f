' Lists the filtro4 records (ID and description) in a grid, where the user can quick-search, open
' a record for editing, add one, or delete the selected ones. On load, the screen is translated,
' titled and given add/delete permissions, and then the grid is filled. Atualiza_Grade reloads the
' table from the database and reapplies the current quick-search text, so refreshing after a
' deletion keeps the search. The double-click and the Alterar button share one edit path, and the
' Excluir button and the Delete key share one delete path.
Imports Galnelia.Comum
Imports Galnelia.ControlsNet

Public Class frmFILTRO4


   Private Sub frmFILTRO4_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

      GC.Collect()

   End Sub

   Private Sub frmFILTRO4_Load(sender As Object, e As EventArgs) Handles MyBase.Load

      Cursor.Current = Cursors.WaitCursor

      '----------------------------------------------------
      ' Ajustes de Layout
      '----------------------------------------------------
      Ajusta_Tela()

      '----------------------------------------------------
      ' Atualiza Grade
      '----------------------------------------------------
      Atualiza_Grade()

      Cursor.Current = Cursors.Default

   End Sub

   Private Sub Ajusta_Tela()

      '----------------------------------------------------
      ' Ajusta Tela
      '----------------------------------------------------
      Me.Location = New Point(10, 10)
      DLLSessao.TraduzTela(Me, Nothing, False, False)

      '----------------------------------------------------
      ' Ajusto Título da Tela
      '----------------------------------------------------
      lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro4_Plural")
      lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 8
      ' The window caption takes the title before " |" is appended below, so the caption never
      ' shows the separator.
      Me.Text = Me.Text + " " + lblTITULO.Text
      txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)
      lblTITULO.Text &= " |"

      Dim Restricao As New RestricoesCadastros(DLLSessao)
      ' Each button is enabled only when VerificaRestricaoCadastro reports no restriction for this
      ' user, screen and action. The enabled state of btnEXCLUIR also gates the Delete key in
      ' dgvGRADE_KeyDown.
      btnINCLUIR.Enabled = Not Restricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro4, RestricoesCadastros.TiposAcao.Incluir)
      btnEXCLUIR.Enabled = Not Restricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro4, RestricoesCadastros.TiposAcao.Excluir)

   End Sub

   Public Sub Atualiza_Grade()

      Dim objConsulta As New Consultas(DLLSessao)
      Dim sqlSelect As New Text.StringBuilder

      dgvGRADE.DataSource = Nothing

      sqlSelect.Append("SELECT ID, descricao ")
      sqlSelect.Append("FROM filtro4 ")
      sqlSelect.Append("ORDER BY descricao")

      dgvGRADE.DataSource = objConsulta.RetornaTabela(sqlSelect.ToString(), 0, False)

      ' Column 0 holds the ID, which is hidden but still read through Cells(0) for editing and
      ' deleting. Column 1 holds the description used in the confirmation message.
      dgvGRADE.Columns(0).Visible = False
      dgvGRADE.Columns(1).HeaderText = "Descrição"
      dgvGRADE.Columns(1).Width = 500

      ' Reapplies whatever is in the quick-search box to the freshly loaded table, so a reload
      ' does not drop the user's filter.
      AplicaFiltro()

      DLLSessao.TraduzGrid(dgvGRADE, False)

   End Sub

   Private Sub dgvGRADE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

      ' CurrentRow is Nothing when the grid has no rows. The sender and e arguments are never used
      ' here, which is why btnALTERAR can call this handler with Nothing.
      If dgvGRADE.CurrentRow Is Nothing Then
         Beep()
      Else
         Abre_Form(frmFILTRO4_DADOS)
         ' The data form loads the record by the ID taken from the hidden column 0 of the current
         ' row.
         frmFILTRO4_DADOS.Carrega_dados(dgvGRADE.CurrentRow.Cells(0).Value)

      End If

   End Sub

   Private Sub btnEXCLUIR_Click(sender As Object, e As EventArgs) Handles btnEXCLUIR.Click

      Dim vMsg As String = ""

      ' With no selection the user just hears a beep. One selected row gives a message naming its
      ' description, and several rows give a generic question.
      If dgvGRADE.SelectedRows.Count = 0 Then
         Beep()
         Exit Sub
      ElseIf dgvGRADE.SelectedRows.Count = 1 Then
         vMsg = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) + " '" + dgvGRADE.SelectedRows(0).Cells(1).Value.ToString() + "' ? "
      Else
         vMsg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
      End If

      ' The password check runs before the confirmation dialog, and a failed check leaves every
      ' record untouched.
      If Not Testa_Senha(Comum.Usuarios.TipoSenha.Alteracao) Then
         Exit Sub
      End If

      If MessageBox.Show(vMsg,
                         Me.ProductName,
                         MessageBoxButtons.YesNo,
                         MessageBoxIcon.Question) = DialogResult.Yes Then

         Cursor.Current = Cursors.WaitCursor
         btnEXCLUIR.Enabled = False

         Dim objFiltro4 As New Filtro4(DLLSessao)

         ' Rows are deleted one by one by ID. The first non-OK result shows its error and stops
         ' the loop, but rows deleted before it stay deleted and the grid is reloaded either way.
         For Each linha As DataGridViewRow In dgvGRADE.SelectedRows

            Select Case objFiltro4.ExcluirFiltro4(linha.Cells(0).Value)
               ' OK does nothing, so the loop moves on to the next selected row.
               Case Is = Filtro4.ResultadoExclusaoFiltro4.OK
               Case Is = Filtro4.ResultadoExclusaoFiltro4.RegistroNaoEncontrado
                  MessageBox.Show(DLLSessao.TraduzPalavra("Registro não encontrado", False, False),
                                  Me.ProductName,
                                  MessageBoxButtons.OK,
                                  MessageBoxIcon.Error)
                  Exit For
               Case Is = Filtro4.ResultadoExclusaoFiltro4.RegistrosEmPessoas
                  MessageBox.Show(DLLSessao.TraduzPalavra("O registro não pode ser excluído pois existem pessoas cadastradas nele", False, False),
                                  Me.ProductName,
                                  MessageBoxButtons.OK,
                                  MessageBoxIcon.Error)
                  Exit For
               Case Is = Filtro4.ResultadoExclusaoFiltro4.UsuarioNaoEncontrado
                  MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False),
                                  Me.ProductName,
                                  MessageBoxButtons.OK,
                                  MessageBoxIcon.Error)
                  Exit For
            End Select
         Next

         Atualiza_Grade()
         btnEXCLUIR.Enabled = True
         Cursor.Current = Cursors.Default

      End If

   End Sub

   Private Sub btnINCLUIR_Click(sender As Object, e As EventArgs) Handles btnINCLUIR.Click

      Abre_Form(frmFILTRO4_DADOS)

   End Sub

   Private Sub btnALTERAR_Click(sender As Object, e As EventArgs) Handles btnALTERAR.Click

      dgvGRADE_CellDoubleClick(Nothing, Nothing)

   End Sub

   Private Sub btnFECHAR_Click(sender As Object, e As EventArgs) Handles btnFECHAR.Click

      Me.Close()

   End Sub

   Private Sub dgvGRADE_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvGRADE.KeyDown

      ' The Delete key does nothing while deletion is restricted or a deletion is already running,
      ' since both leave the button disabled.
      If Not btnEXCLUIR.Enabled Then
         Exit Sub
      End If

      If e.KeyCode = Keys.Delete Then
         btnEXCLUIR_Click(Nothing, Nothing)
      End If

   End Sub

   Private Sub txtPESQUISA_RAPIDA_Pesquisa(sender As Object, e As EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa

      AplicaFiltro()

   End Sub

   Private Sub AplicaFiltro()

      Dim tbGrid As DataTable = dgvGRADE.DataSource
      ' The filter is built from the corrected text, and the box keeps the text as typed.
      Dim textoPesquisa As String = modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

      If (Not String.IsNullOrEmpty(textoPesquisa)) Then

         Dim sFiltro As New Text.StringBuilder

         ' Only string columns take part, so the ID column is left out when it is not text. For
         ' example, the text abc with the single string column descricao gives "descricao like
         ' '%abc%'", and several string columns are joined with " or ".
         For Each coluna As DataColumn In tbGrid.Columns
            If (coluna.DataType Is GetType(System.String)) Then
               If (sFiltro.Length > 0) Then sFiltro.Append(" or ")
               sFiltro.Append(coluna.ColumnName & " like '%" & textoPesquisa & "%'")
            End If
         Next

         tbGrid.DefaultView.RowFilter = sFiltro.ToString

      Else

         ' Empty search text clears the filter on the view, so every loaded row shows again.
         tbGrid.DefaultView.RowFilter = ""

      End If

      dgvGRADE.DataSource = tbGrid

   End Sub

End Class
