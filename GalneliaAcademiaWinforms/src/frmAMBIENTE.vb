''' <summary>
''' Lists the rows of the ambientes table in a grid and lets the user search them, open one for
''' editing, add a new one or delete selected ones. On load, Ajusta_Tela translates the form and
''' enables the add and delete buttons from the user's restrictions. Atualiza_Grade then binds the
''' table and calls AplicaFiltro, so the quick-search text is applied to each freshly loaded table.
''' Several actions share one handler by calling it directly with Nothing arguments: the alter
''' button uses the double-click handler, and the Delete key uses the delete button's handler.
''' </summary>
Public Class frmAMBIENTE

#Region "Declaracao de Variaveis"

#End Region

    Private Sub frmAMBIENTE_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        GC.Collect()

    End Sub

    Private Sub frmAMBIENTE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Ajusta_Tela()
        Atualiza_Grade()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Public Sub Ajusta_Tela()

        Me.Top = 10
        Me.Left = 10

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Ambientes", False, False)

        ' Runs after TraduzTela, which may change Label1's text and width, so Label2 stays 8
        ' pixels past Label1's right edge; for example, Left 12 and Width 60 give 80.
        Me.Label2.Left = Me.Label1.Left + Me.Label1.Width + 8

        Me.txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        Dim restricoesCadastros As New Comum.RestricoesCadastros(DLLSessao)

        ' Each button is enabled only when the restriction check returns False for this user,
        ' screen and action.
        Me.btnINCLUIR.Enabled = Not restricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Ambientes, Comum.RestricoesCadastros.TiposAcao.Incluir)
        Me.btnEXCLUIR.Enabled = Not restricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Ambientes, Comum.RestricoesCadastros.TiposAcao.Excluir)

    End Sub

    Public Sub Atualiza_Grade()

        Dim consultas As New Comum.Consultas(DLLSessao)

        Dim sql As New System.Text.StringBuilder

        dgvGRADE.DataSource = Nothing

        sql.Append("SELECT ID, descricao ")
        sql.Append("FROM ambientes ")
        sql.Append("ORDER BY descricao")

        ' The positional column settings below depend on the SELECT order: column 0 is ID, column
        ' 1 is descricao.
        dgvGRADE.DataSource = consultas.RetornaTabela(sql.ToString, 0, False)

        dgvGRADE.Columns(0).Visible = False
        dgvGRADE.Columns(1).HeaderText = "Descrição"
        dgvGRADE.Columns(1).Width = 380

        ' The new table starts unfiltered, so the current search text must be reapplied here.
        Me.AplicaFiltro()

        DLLSessao.TraduzGrid(dgvGRADE, False)


    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' CurrentRow is Nothing when the grid has no rows, for example after a filter matches
        ' nothing.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            Abre_Form(frmAMBIENTE_DADOS)
            ' Cell 0 is the hidden ID column, and the record is loaded after the form is opened.
            frmAMBIENTE_DADOS.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))

        End If

    End Sub


    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim msg As String = ""

        ' Nothing is selected, so the user only hears a beep.
        If dgvGRADE.SelectedRows.Count = 0 Then Beep() : Exit Sub

        If dgvGRADE.SelectedRows.Count = 1 Then
            msg = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
        Else
            msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' The delete password is checked before the confirmation prompt, so a failed check exits
        ' without asking.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim ambienteExc As New Comum.Ambientes(DLLSessao)
            Dim result As Comum.Ambientes.ResultadoExclusaoAmbientes

            ' Rows are deleted one at a time, and the loop stops at the first environment with
            ' linked equipment. With three rows selected and the second one linked, the first is
            ' deleted and the third is left alone.
            For Each linha As DataGridViewRow In dgvGRADE.SelectedRows

                result = ambienteExc.ExcluirAmbiente(CInt(linha.Cells(0).Value))

                If result = Comum.Ambientes.ResultadoExclusaoAmbientes.RegistrosEmEquipamentos Then
                    MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " " & DLLSessao.TraduzPalavra("ambiente", False, False).ToLower & ", " & _
                           DLLSessao.TraduzPalavra("pois há registros em", False, False) & " " & DLLSessao.TraduzPalavra("equipamentos", False, False) & " " & DLLSessao.TraduzPalavra("ligados à ele", False, False), _
                           MsgBoxStyle.Critical)
                    Exit For
                End If

            Next

            ' Reloading the grid removes the deleted rows and reapplies the filter.
            Atualiza_Grade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default

        End If

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmAMBIENTE_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        ' The double-click handler reads only CurrentRow, so passing Nothing for sender and e
        ' works.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown

        ' Tying the key to the button's enabled state makes the Delete key follow the same delete
        ' restriction as the button.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then

            btnEXCLUIR_Click(Nothing, Nothing)

        End If

    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        Me.AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()

        ' Assumes Atualiza_Grade has already bound a DataTable to the grid.
        Dim dtRegistros As DataTable = CType(dgvGRADE.DataSource, DataTable)
        ' The search text is escaped into a local copy before use, so the quoted LIKE
        ' pattern stays valid for RowFilter.
        Dim textoBusca As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoBusca) Then
            Dim relDeBusca As New System.Text.StringBuilder
            ' Only string columns are searched, so the ID column is skipped. Typing sala gives the
            ' filter descricao like '%sala%'.
            For Each col As DataColumn In dtRegistros.Columns
                If col.DataType Is GetType(System.String) Then
                    If relDeBusca.Length > 0 Then
                        relDeBusca.Append(" or ")
                    End If
                    relDeBusca.Append(col.ColumnName & " like '%" & textoBusca & "%'")
                End If
            Next
            dtRegistros.DefaultView.RowFilter = relDeBusca.ToString
        Else
            ' Empty search text clears the filter and shows every loaded row.
            dtRegistros.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dtRegistros

    End Sub
End Class
