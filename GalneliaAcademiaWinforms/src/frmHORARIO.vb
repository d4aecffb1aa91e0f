''' <summary>
''' Lists the schedule records from the horarios table whose id is above 2, lets the user narrow
''' them with the quick search box, and opens frmHORARIO_DADOS to add one or load one by id. On
''' load, Ajusta_Tela runs first: it translates the captions and enables the include and delete
''' buttons according to the user's registration restrictions. Atualiza_Grade then fills the grid
''' and reapplies the current search filter. Deleting asks for a password and a confirmation, then
''' removes each selected row through Academia.Horarios, stops at the first row blocked by linked
''' records, and reloads the grid. The alter button and the Delete key reuse the double-click and
''' delete handlers, passing Nothing as both arguments.
''' </summary>
Public Class frmHORARIO
    Private Sub frmHORARIO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmHORARIO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The wait cursor stays on while both setup steps run and is only reset after the grid is
        ' filled.
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Public Sub Ajusta_Tela()
        Top = 10
        Left = 10

        DLLSessao.TraduzTela(Me, Nothing, False, False)
        Text = Text & " " & DLLSessao.TraduzPalavra("Horários", False, False)
        ' This runs after TraduzTela so the translated width of Label1 is used. For example, if
        ' Label1 sits at left 10 with width 60, Label2 moves to 78.
        Label2.Left = Label1.Left + Label1.Width + 8
        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)
        Dim restricoesCadastro As New Comum.RestricoesCadastros(DLLSessao)

        ' A button is disabled when VerificaRestricaoCadastro reports a restriction for this user
        ' on schedules. btnALTERAR is not touched here.
        btnINCLUIR.Enabled = Not restricoesCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Horarios,
                                                                              Comum.RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not restricoesCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Horarios,
                                                                              Comum.RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub Atualiza_Grade()
        Dim script As New System.Text.StringBuilder
        Dim consultas As New Comum.Consultas(DLLSessao)

        dgvGRADE.DataSource = Nothing

        script.Append("SELECT id, nome ")
        script.Append("FROM horarios ")
        ' Rows with id 1 or 2 are never listed, so they cannot be opened or deleted from this
        ' form.
        script.Append("where id > 2 ")
        script.Append("ORDER BY nome")

        dgvGRADE.DataSource = consultas.RetornaTabela(script.ToString, 0, False)

        ' Column 0 holds the id. It stays hidden but is still read by the double-click and delete
        ' handlers.
        dgvGRADE.Columns(0).Visible = False

        dgvGRADE.Columns(1).HeaderText = "Nome"
        dgvGRADE.Columns(1).Width = 400

        ' Reapplies any search text after a reload. AplicaFiltro casts DataSource to DataTable, so
        ' it must run after the grid is bound.
        AplicaFiltro()

        ' objeto para traduzir tela
        DLLSessao.TraduzGrid(dgvGRADE, False)
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' btnALTERAR calls this handler with Nothing for both arguments, so only the grid state is
        ' checked and the event arguments are never read.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        If dgvGRADE.Rows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        Abre_Form(frmHORARIO_DADOS)
        ' The id comes from the hidden column 0 of the current row.
        frmHORARIO_DADOS.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim quest As String = ""

        ' With one row selected, the question shows its name from column 1. With several rows, a
        ' generic question is used.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then

            quest = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
        Else
            quest = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' The password is checked before the confirmation, so a failed check leaves every record
        ' unchanged.
        If Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) = False Then Exit Sub

        If MessageBox.Show(quest, ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            ' The button stays disabled during the loop and is only re-enabled after the grid
            ' reloads.
            btnEXCLUIR.Enabled = False
            Dim horario As New Academia.Horarios(DLLSessao)

            For Each linha As DataGridViewRow In dgvGRADE.SelectedRows
                ' Any result other than the three blocked cases lets the loop go on. The first
                ' blocked row shows its message and leaves the loop, so later rows are not tried,
                ' while earlier rows stay deleted.
                Select Case horario.ExcluirHorario(CInt(linha.Cells(0).Value))
                    Case Academia.Horarios.ResultadoExclusaoHorario.RegistrosEmNiveisDeAcesso
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " " & DLLSessao.TraduzPalavra("Horário", False, False) & ", " &
                               DLLSessao.TraduzPalavra("pois há registros em", False, False) & " " & DLLSessao.TraduzPalavra("Níveis de Acesso", False, False) & " " &
                               DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Critical)
                        Exit For
                    Case Academia.Horarios.ResultadoExclusaoHorario.RegistrosEmPessoas
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " " & DLLSessao.TraduzPalavra("Horário", False, False) & ", " &
                               DLLSessao.TraduzPalavra("pois há registros em", False, False) & " " & DLLSessao.TraduzPalavra("Pessoas", False, False) & " " &
                               DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Critical)
                        Exit For
                    Case Academia.Horarios.ResultadoExclusaoHorario.RegistrosEmTurmas
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " " & DLLSessao.TraduzPalavra("Horário", False, False) & ", " &
                               DLLSessao.TraduzPalavra("pois há registros em", False, False) & " " & DLLSessao.TraduzPalavra("Turmas", False, False) & " " &
                               DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Critical)
                        Exit For
                End Select
            Next

            ' The grid is reloaded even when the loop stopped early, so rows already deleted
            ' disappear.
            Atualiza_Grade()
            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        Else
            Exit Sub
        End If

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmHORARIO_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key follows the same permission as the delete button.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Delete
                btnEXCLUIR_Click(Nothing, Nothing)
        End Select
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub
    Private Sub AplicaFiltro()
        Dim fonte As DataTable = DirectCast(dgvGRADE.DataSource, DataTable)

        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoFiltro As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If String.IsNullOrEmpty(textoFiltro) = False Then
            Dim filtro As New Text.StringBuilder

            ' One LIKE clause is added per string column, and the clauses are joined with "or". If
            ' nome were the only string column and the corrected text were ab, the filter would
            ' read: nome like '%ab%'.
            For Each coluna As DataColumn In fonte.Columns
                If coluna.DataType Is GetType(String) Then
                    If filtro.Length > 0 Then
                        filtro.Append(" or ")
                    End If
                    filtro.Append(coluna.ColumnName & " like '%" & textoFiltro & "%'")
                End If
            Next
            fonte.DefaultView.RowFilter = filtro.ToString
        Else
            ' Empty search text clears the filter, so every loaded row is shown again.
            fonte.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = fonte
    End Sub

End Class
