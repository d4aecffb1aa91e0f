' Lists the photo types stored in FOTOS_CADASTRO in their stored order and lets the user add,
' edit, delete and reorder them, with a quick search that filters the grid. Loading first sets
' permissions and the caption, then fills the grid. Every change reloads the table through
' Atualiza_Grade, which then reapplies the search filter. Reordering and filtering both read the
' grid's DataSource as a DataTable, so the grid must be loaded before either runs. Adding and
' editing go through frmTIPOSFOTOS_DADOS, and editing passes it the hidden ID of the current row.
Option Explicit On
Public Class frmTIPOSFOTOS

    Private Sub frmTIPOSFOTOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmTIPOSFOTOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The wait cursor covers both setting permissions and loading the table.
        Cursor.Current = Cursors.WaitCursor

        Ajusta_Tela()
        Atualiza_Grade()

        Cursor.Current = Cursors.Default
    End Sub

    Public Sub Ajusta_Tela()
        Me.Top = 10
        Me.Left = 10

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Tipos de Fotos", False, False)

        Dim restricao As New Comum.RestricoesCadastros(DLLSessao)

        ' The include and delete buttons are enabled only when VerificaRestricaoCadastro reports
        ' no restriction for the current user on this screen and action. The alter button is not
        ' checked here.
        btnINCLUIR.Enabled = Not restricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.TiposFotosCadastro, Comum.RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not restricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.TiposFotosCadastro, Comum.RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub Atualiza_Grade()
        Dim consulta As New Comum.Consultas(DLLSessao)

        Dim sql As New Text.StringBuilder
        sql.Append("SELECT ID, descricao ")
        sql.Append("FROM FOTOS_CADASTRO ")
        ' Sorting by ordem makes the loaded table's row positions follow the stored order, which the
        ' up and down buttons rely on.
        sql.Append("ORDER BY ordem")

        With Me.dgvGRADE
            ' Column 0 holds the ID. It is hidden, but the edit, delete and move handlers read it
            ' as the record key.
            .DataSource = consulta.RetornaTabela(sql.ToString(), 0, False)
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Descrição"
            .Columns(1).Width = 380
        End With

        ' Reapplying the filter after every reload keeps the current search text in effect after
        ' inserts, deletes and moves.
        AplicaFiltro()
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' btnALTERAR calls this handler with Nothing arguments, so it must rely only on CurrentRow
        ' and not on the event data.
        If Me.dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            Abre_Form(frmTIPOSFOTOS_DADOS)
            ' The data form is opened first and then loaded with the ID from the hidden column.
            frmTIPOSFOTOS_DADOS.Carrega_dados(CInt(Me.dgvGRADE.CurrentRow.Cells(0).Value))
        End If
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim exc_msg As String = ""
        Dim tipos_fotos As Comum.TiposFotos

        If Me.dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub

        ElseIf Me.dgvGRADE.SelectedRows.Count = 1 Then
            ' With one row selected, the message names the selected row's description.
            exc_msg = "Deseja excluir o '" & Me.dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "

        Else
            exc_msg = "Deseja excluir todos os registros selecionados?"

        End If

        ' The password is asked before the confirmation, so a failed password ends the action
        ' without deleting anything.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) Then
            Exit Sub
        End If

        If MessageBox.Show(exc_msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            Me.btnEXCLUIR.Enabled = False
            tipos_fotos = New Comum.TiposFotos(DLLSessao)

            ' Rows are deleted one at a time. The first result other than OK shows its message and
            ' stops the loop, so rows deleted before it stay deleted and the remaining rows are
            ' not attempted.
            For Each lin As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case tipos_fotos.ExcluirTipoFoto(CInt(lin.Cells(0).Value))
                    Case Comum.TiposFotos.ResultadoExclusaoTiposFotos.OK
                    Case Comum.TiposFotos.ResultadoExclusaoTiposFotos.FotosJaCadastradas
                        MsgBox("Já existem fotos cadastradas para este tipo de foto", MsgBoxStyle.Exclamation)
                        Exit For
                    Case Comum.TiposFotos.ResultadoExclusaoTiposFotos.ExcluirID1
                        MsgBox("Não é possível excluir este registro pois ele é utilizado pelo sistema", MsgBoxStyle.Exclamation)
                        Exit For
                    Case Comum.TiposFotos.ResultadoExclusaoTiposFotos.RegistroNaoEncontrado
                        MsgBox("Registro não encontrado", MsgBoxStyle.Exclamation)
                        Exit For
                    Case Comum.TiposFotos.ResultadoExclusaoTiposFotos.UsuarioNaoEncontrado
                        MsgBox("Usuário não encontrado", MsgBoxStyle.Exclamation)
                        Exit For
                End Select
            Next


            ' The grid is reloaded even after a stopped loop, so it shows exactly the rows that
            ' were removed.
            Atualiza_Grade()

            Me.btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default


        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmTIPOSFOTOS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnCIMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCIMA.Click
        Dim tipos_fotos As New Comum.TiposFotos(DLLSessao)
        Dim resultado As New Comum.TiposFotos.ResultadoGravacaoTiposFotos

        With Me.dgvGRADE
            ' With no current row the click does nothing.
            If .CurrentRow Is Nothing Then
            ElseIf PosicaoNaTabela(.CurrentRow) > 0 Then
                ' Positions in the loaded table (stored order, whatever the grid filter or sort) are
                ' used as 1-based ordem values. For the row at index 3, it gets
                ' ordem 3 and the row above gets 4, swapping the two. The first row (index 0)
                ' cannot move up.
                Dim pos As Integer = PosicaoNaTabela(.CurrentRow)
                tipos_fotos.ConfigurarOrdem(CInt(.CurrentRow.Cells(0).Value), pos)
                ' The row above is read from the DataTable at pos - 1 rather than from the grid,
                ' so it is the neighbour in stored order even when a filter hides rows.
                tipos_fotos.ConfigurarOrdem(CInt(CType(.DataSource, DataTable).Rows(pos - 1)(0)), pos + 1)


                Me.Atualiza_Grade()
            End If
        End With
    End Sub

    Private Sub btnBAIXO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBAIXO.Click
        Dim tipos_fotos As New Comum.TiposFotos(DLLSessao)
        Dim resultado As New Comum.TiposFotos.ResultadoGravacaoTiposFotos

        With Me.dgvGRADE
            If .CurrentRow Is Nothing Then
            Else
                ' The last table row cannot move down. For a row at index 2 in a table of 5 rows,
                ' it gets ordem 4 and the row at index 3 gets ordem 3, swapping the two. Unlike
                ' the up button, the grid is reloaded even when nothing moved.
                If PosicaoNaTabela(.CurrentRow) < (CType(.DataSource, DataTable).Rows.Count - 1) Then
                    Dim pos As Integer = PosicaoNaTabela(.CurrentRow)
                    tipos_fotos.ConfigurarOrdem(CInt(.CurrentRow.Cells(0).Value), pos + 2)
                    tipos_fotos.ConfigurarOrdem(CInt(CType(.DataSource, DataTable).Rows(pos + 1)(0)), pos + 1)
                End If

                Me.Atualiza_Grade()
            End If
        End With
    End Sub

    Private Function PosicaoNaTabela(ByVal lin As DataGridViewRow) As Integer
        Dim dt As DataTable = CType(Me.dgvGRADE.DataSource, DataTable)
        ' The grid row is mapped to its DataRow through DataBoundItem, so the index is its
        ' position in the underlying table and not in the filtered view. DataRowCollection.IndexOf
        ' gives -1 when the row is not in the table.
        Return dt.Rows.IndexOf(CType(lin.DataBoundItem, DataRowView).Row)
    End Function

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
            Me.Close()

    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key obeys the same enabled state as the button, so a restricted user cannot
        ' delete by keyboard.
        If Not btnEXCLUIR.Enabled Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        ' DataSource is an Object and is assigned to a DataTable without a cast, which relies on
        ' implicit conversion.
        Dim dt As DataTable = Me.dgvGRADE.DataSource
        ' The filter is built from the cleaned text, and the box keeps the text as typed.
        Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(Me.txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim strRowFilter As New Text.StringBuilder
            Dim recolocarAspas As Boolean

            For Each col As DataColumn In dt.Columns
                If col.DataType Is GetType(String) Then
                    ' recolocarAspas only records whether an earlier condition exists, so " or "
                    ' goes between conditions and never before the first.
                    recolocarAspas = strRowFilter.Length > 0
                    If recolocarAspas Then
                        strRowFilter.Append(" or ")
                    End If

                    ' Only string columns are searched. With one such column, descricao, and the
                    ' text "casa", the filter becomes descricao like '%casa%'.
                    strRowFilter.Append(col.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            dt.DefaultView.RowFilter = strRowFilter.ToString
        Else
            ' Empty cleaned text clears the filter, so every row is shown again.
            dt.DefaultView.RowFilter = ""
        End If

        Me.dgvGRADE.DataSource = dt
    End Sub
End Class
