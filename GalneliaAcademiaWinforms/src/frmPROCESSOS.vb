' Lists the records of the processos table in a grid, narrows them with a quick-search box, opens
' the detail form to add or edit a record, and deletes the selected rows. On load, Ajusta_Tela
' places the window, appends the translated title and turns the include and delete buttons on or
' off from the user's restrictions; Atualiza_Grade then loads the table and reapplies the search
' filter. Editing is reached by double click or the edit button, and deletion by the delete button
' or the Delete key. Both paths run through the same handlers, and every deletion ends by
' reloading the grid.
Imports Galnelia.Comum
Imports System.Text

Public Class frmPROCESSOS

    Private Sub frmPROCESSOS_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmPROCESSOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Sub Ajusta_Tela()
        ' nova posição
        Me.Top = 10
        Me.Left = 10

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Processos", False, False)

        Dim rest As New RestricoesCadastros(DLLSessao)

        ' Each button is enabled only when VerificaRestricaoCadastro finds no restriction for this
        ' user, this screen and that action.
        btnINCLUIR.Enabled = Not rest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Processos, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not rest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Processos, RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Sub Atualiza_Grade()
        Dim consultas As New Consultas(DLLSessao)
        Dim sql = New StringBuilder

        sql.Append("SELECT id, descricao ")
        sql.Append("FROM processos ")
        sql.Append("ORDER BY descricao")

        dgvGRADE.DataSource = consultas.RetornaTabela(sql.ToString, 0, False)

        ' Column indexes follow the SELECT order, so index 0 is id, hidden but still read by the
        ' edit and delete code, and index 1 is descricao.
        dgvGRADE.Columns(0).Visible = False

        dgvGRADE.Columns(1).HeaderText = "Nome"
        dgvGRADE.Columns(1).Width() = 400

        ' A freshly loaded table has no RowFilter, so the current search text is applied again
        ' here to keep the grid narrowed after each reload.
        AplicaFiltro()

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' The edit button calls this handler with Nothing arguments, so the guards rely only on
        ' the grid's state and never on e.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        If dgvGRADE.Rows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        Call Abre_Form(frmPROCESSOS_DADOS)
        ' The detail form is opened first and then handed the id from the hidden column 0 of the
        ' current row.
        frmPROCESSOS_DADOS.CarregaDados(dgvGRADE.CurrentRow.Cells(0).Value)
    End Sub

    Private Sub btnEXCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim msg = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            ' With one selected row the prompt names it by its description in column 1, and with
            ' several rows it uses a generic question.
            msg = "Deseja excluir o '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
        Else
            msg = "Deseja excluir todos os registros selecionados?"
        End If

        ' The password check comes before the Yes/No prompt, and a failed check leaves without
        ' asking or deleting anything.
        If Testa_Senha(Usuarios.TipoSenha.Exclusao) = False Then Exit Sub

        If MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim proc = New Academia.Processos(DLLSessao)
            Dim resultadoExclusao As New Academia.Processos.ResultadoExclusaoProcessos
            msg = ""

            ' Rows are deleted one at a time, in order, and msg stays empty while they succeed.
            ' The first blocked row shows its reason and stops the loop, while earlier rows stay
            ' deleted. For example, with three rows selected and the second used by equipment, the
            ' first is deleted, the message is shown, and the third is never tried.
            For Each dr As DataGridViewRow In dgvGRADE.SelectedRows
                resultadoExclusao = proc.ExcluirProcesso(dr.Cells(0).Value)

                If resultadoExclusao = Academia.Processos.ResultadoExclusaoProcessos.RegistroEmEquipamentos Then
                    msg = "Não foi possível excluir este processo pois existem equipamentos utilizando ele."
                ElseIf resultadoExclusao = Academia.Processos.ResultadoExclusaoProcessos.RegistroEmPessoas Then
                    msg = "Não foi possível excluir este processo pois existem pessoas utilizando ele."

                ElseIf resultadoExclusao = Academia.Processos.ResultadoExclusaoProcessos.RegistroEmFiltro1 Then
                    ' Filter names come from configuration, and an empty setting falls back to a
                    ' numbered default such as "Filtros 1".
                    msg = DLLSessao.LerConfig("Nome_Filtro1_Plural")
                    If msg.Length = 0 Then
                        msg = "Filtros 1"
                    End If
                    msg = "Não foi possível excluir este processo pois existem " & msg & " utilizando ele."
                ElseIf resultadoExclusao = Academia.Processos.ResultadoExclusaoProcessos.RegistroEmFiltro2 Then
                    msg = DLLSessao.LerConfig("Nome_Filtro2_Plural")
                    If msg.Length = 0 Then
                        msg = "Filtros 2"
                    End If
                    msg = "Não foi possível excluir este processo pois existem " & msg & " utilizando ele."
                ElseIf resultadoExclusao = Academia.Processos.ResultadoExclusaoProcessos.RegistroEmFiltro3 Then
                    msg = DLLSessao.LerConfig("Nome_Filtro3_Plural")
                    If msg.Length = 0 Then
                        msg = "Filtros 3"
                    End If
                    msg = "Não foi possível excluir este processo pois existem " & msg & " utilizando ele."
                ElseIf resultadoExclusao = Academia.Processos.ResultadoExclusaoProcessos.RegistroEmFiltro4 Then
                    msg = DLLSessao.LerConfig("Nome_Filtro4_Plural")
                    If msg.Length = 0 Then
                        msg = "Filtros 4"
                    End If
                    msg = "Não foi possível excluir este processo pois existem " & msg & " utilizando ele."
                ElseIf resultadoExclusao = Academia.Processos.ResultadoExclusaoProcessos.RegistroEmFiltro5 Then
                    msg = DLLSessao.LerConfig("Nome_Filtro5_Plural")
                    If msg.Length = 0 Then
                        msg = "Filtros 5"
                    End If
                    msg = "Não foi possível excluir este processo pois existem " & msg & " utilizando ele."
                ElseIf resultadoExclusao = Academia.Processos.ResultadoExclusaoProcessos.RegistroEmAvisos Then
                    msg = "Não foi possível excluir este processo pois existem avisos de processos ligados à ele."
                End If

                ' A nonzero Length converts to True, so any message set above ends the loop.
                If msg.Length Then
                    MsgBox(msg, MsgBoxStyle.Exclamation)
                    Exit For
                End If

            Next

            ' The grid is reloaded whether or not a row was blocked, so it shows only the rows
            ' that were actually removed.
            Atualiza_Grade()
            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Call Abre_Form(frmPROCESSOS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        Call dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key respects the button's state, which is off under a restriction and during
        ' a running deletion.
        If btnEXCLUIR.Enabled = False Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(sender As Object, e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' Builds one OR of LIKE clauses over every String column of the bound table. Typing corte
    ''' gives descricao like '%corte%' if descricao is the only String column. If the table has no
    ''' String column, the builder stays empty and the filter is cleared.
    ''' </summary>
    Private Sub AplicaFiltro()
        Dim tab = DirectCast(dgvGRADE.DataSource, DataTable)
        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim rowFilter As New System.Text.StringBuilder
            For Each col As DataColumn In tab.Columns
                If col.DataType Is GetType(String) Then
                    If rowFilter.Length > 0 Then rowFilter.Append(" or ")
                    rowFilter.Append(col.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            tab.DefaultView.RowFilter = rowFilter.ToString
        Else
            ' Empty search text removes any filter, so the grid shows every row.
            tab.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = tab
    End Sub

End Class
