''' <summary>
''' Lists the filtro1 records in a grid, lets the user narrow them with a quick search, open one for
''' editing, add a new one or delete the selected rows. On load, Ajusta_Tela translates the screen,
''' builds the titles from configuration and enables the include and delete buttons from the user's
''' restrictions, then Atualiza_Grade loads the data and calls AplicaFiltro. Deleting asks for the
''' deletion password and a confirmation, deletes row by row, stops at the first refused row and
''' reloads the grid. The Alterar button and the Delete key reuse the other handlers, passing
''' Nothing for both arguments.
''' </summary>
Public Class frmFILTRO1

    Private Sub frmFILTRO1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        System.GC.Collect()
    End Sub

    Private Sub frmFILTRO1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        Ajusta_Tela()
        Atualiza_Grade()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub Ajusta_Tela()

        Me.Location = New Point(10, 10)

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Me.lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro1_Plural")
        ' The subtitle sits 8 pixels to the right of the title, positioned while the title still
        ' holds only the configured name, before " |" is added below.
        Me.lblSUBTITULO.Left = Me.lblTITULO.Left + Me.lblTITULO.Width + 8
        ' The window caption gets the configured name without the " |" separator because the
        ' separator is appended only afterwards.
        Me.Text = Me.Text & " " & Me.lblTITULO.Text
        Me.lblTITULO.Text &= " |"
        Me.txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        Dim ObjRestrCadastro As New Comum.RestricoesCadastros(DLLSessao)
        ' These restrictions also govern the Delete key, since dgvGRADE_KeyDown checks
        ' btnEXCLUIR.Enabled.
        Me.btnINCLUIR.Enabled = Not ObjRestrCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Filtro1, Comum.RestricoesCadastros.TiposAcao.Incluir)
        Me.btnEXCLUIR.Enabled = Not ObjRestrCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Filtro1, Comum.RestricoesCadastros.TiposAcao.Excluir)

    End Sub

    Sub Atualiza_Grade()

        Dim obj_consulta As New Comum.Consultas(DLLSessao)
        Dim SQL As System.Text.StringBuilder = New Text.StringBuilder

        dgvGRADE.DataSource = Nothing

        SQL.Append("SELECT ID, descricao ")
        SQL.Append("FROM filtro1 ")
        SQL.Append("ORDER BY descricao")

        dgvGRADE.DataSource = obj_consulta.RetornaTabela(SQL.ToString, 0, False)

        ' Column 0 holds the ID, which stays hidden but is the key read by the double-click and
        ' delete handlers; column 1 supplies the description shown in the delete confirmation.
        dgvGRADE.Columns(0).Visible = False

        dgvGRADE.Columns(1).HeaderText = "Descrição"
        dgvGRADE.Columns(1).Width = 500

        ' Reapplies the current quick-search text to the freshly loaded table, so a reload after a
        ' deletion keeps the user's filter.
        AplicaFiltro()
        DLLSessao.TraduzGrid(Me.dgvGRADE, False)

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' CurrentRow is Nothing when the grid has no rows; the sender and e arguments are not
        ' used, so the Alterar button can pass Nothing for both.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        Abre_Form(frmFILTRO1_DADOS)
        frmFILTRO1_DADOS.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))

    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim NOM_OBJETO As String = ""
        Dim DLLFiltro1 As Comum.Filtro1
        Dim resultadoExclusao As Comum.Filtro1.ResultadoExclusaoFiltro1

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
        Else

            If dgvGRADE.SelectedRows.Count = 1 Then
                ' With exactly one row selected the question names its description; with several
                ' it uses a generic question.
                NOM_OBJETO = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
            Else
                NOM_OBJETO = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
            End If

            ' The password is checked before the confirmation, so a failed password leaves without
            ' asking anything.
            If Not Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

            If MessageBox.Show(NOM_OBJETO, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Cursor.Current = Cursors.WaitCursor

                btnEXCLUIR.Enabled = False
                DLLFiltro1 = New Comum.Filtro1(DLLSessao)

                ' Rows are deleted one at a time; any result not listed below lets the loop
                ' continue, while each listed refusal shows its message and stops the loop,
                ' leaving rows already deleted gone. The grid is reloaded either way.
                For Each Linha As DataGridViewRow In dgvGRADE.SelectedRows

                    resultadoExclusao = DLLFiltro1.ExcluirFiltro1(CInt(Linha.Cells(0).Value))

                    Select Case resultadoExclusao

                        Case Comum.Filtro1.ResultadoExclusaoFiltro1.RegistrosEmPessoas
                            MessageBox.Show(DLLSessao.TraduzPalavra("O registro não pode ser excluído pois existem pessoas cadastradas nele", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For

                        Case Comum.Filtro1.ResultadoExclusaoFiltro1.RegistroNaoEncontrado
                            MessageBox.Show(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For

                        Case Comum.Filtro1.ResultadoExclusaoFiltro1.UsuarioNaoEncontrado
                            MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For

                    End Select

                Next

                Atualiza_Grade()

                btnEXCLUIR.Enabled = True
                Cursor.Current = Cursors.Default

            End If

        End If

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click

        Abre_Form(frmFILTRO1_DADOS)

    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click

        dgvGRADE_CellDoubleClick(Nothing, Nothing)

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click

        Me.Close()

    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown

        ' The Delete key does nothing while the button is disabled, whether by restriction or
        ' during a running deletion.
        If Not Me.btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then btnEXCLUIR_Click(Nothing, Nothing)

    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa

        AplicaFiltro()

    End Sub

    Private Sub AplicaFiltro()

        Dim dt As DataTable = CType(dgvGRADE.DataSource, DataTable)

        ' The text goes into a RowFilter expression, so it passes through CorrigeCharsRowFilter
        ' first; the box keeps the text as typed.
        Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)
        ' An empty search clears the filter and shows every row again.
        If Not String.IsNullOrEmpty(textoPesquisa) Then

            Dim sb As New System.Text.StringBuilder
            ' Only string columns take part, so the integer ID is skipped; for the table (ID,
            ' descricao) and search text abc the filter becomes descricao like '%abc%'.
            For Each col As System.Data.DataColumn In dt.Columns
                If col.DataType Is GetType(String) Then
                    If sb.Length > 0 Then
                        sb.Append(" or ")
                    End If
                    sb.Append(col.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next
            dt.DefaultView.RowFilter = sb.ToString

        Else
            dt.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dt

    End Sub

End Class
