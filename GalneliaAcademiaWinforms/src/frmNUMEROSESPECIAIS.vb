' Lists the records of numeros_especiais in a grid and lets the user filter them by typed text,
' open one in the detail form, add a new one, or delete the selected rows. On load, Ajusta_Tela
' sets the buttons from the user's restrictions, then Atualiza_Grade fills the grid.
' Atualiza_Grade always reapplies the current search text, so a reload after deletion keeps the
' filter. The grid's DataSource holds the state the handlers share: AplicaFiltro reads it back as
' the DataTable that Atualiza_Grade bound.
Imports Galnelia.ControlsNet.secTEXT_PESQUISA
Imports Galnelia.Comum

Public Class frmNUMEROSESPECIAIS

    Private Sub frmNUMEROSESPECIAIS_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmNUMEROSESPECIAIS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor

        Call Ajusta_Tela()
        Call Atualiza_Grade()

        Cursor.Current = Cursors.Default
    End Sub

    Public Sub Ajusta_Tela()
        Me.Top = 10
        Me.Left = 10

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Números Especiais", False, False)

        Dim RestricoesCadastros As New RestricoesCadastros(DLLSessao)
        ' A button is disabled when the restriction check returns True for the current user. The
        ' Delete key handler reads btnEXCLUIR.Enabled, so the same rule covers the keyboard.
        btnINCLUIR.Enabled = Not RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.NumerosEspeciais, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.NumerosEspeciais, RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub Atualiza_Grade()
        Dim Consultas As Consultas = New Consultas(DLLSessao)

        Dim Sql As New System.Text.StringBuilder()
        Sql.Append("SELECT numero, n_reduzido ")
        Sql.Append("FROM numeros_especiais ")
        Sql.Append("ORDER BY numero")

        With Me.dgvGRADE
            ' Column positions follow the SELECT order. Index 0 (numero) is the key passed to the
            ' detail form and to the deletion, and index 1 (n_reduzido) is the text shown in the
            ' confirmation.
            .DataSource = Consultas.RetornaTabela(Sql.ToString(), 0, False)
            .Columns(0).HeaderText = "Número"
            .Columns(1).HeaderText = "Nº Reduzido"
            .Columns(1).Width = 380
        End With

        'Aplica o Filtro
        AplicaFiltro()
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' Without a current row the user only hears a beep. This also covers the call from
        ' btnALTERAR, which passes Nothing for both arguments; the handler never reads them.
        If Me.dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        Abre_Form(frmNUMEROSESPECIAIS_DADOS)
        ' The detail form is opened first and then loaded with the numero from the selected row.
        frmNUMEROSESPECIAIS_DADOS.Carrega_dados(CStr(dgvGRADE.CurrentRow.Cells(0).Value))
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim Msg As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            Msg = "Deseja excluir o '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
        Else
            Msg = "Deseja excluir todos os registros selecionados?"
        End If

        ' The password is checked after the message is built but before the confirmation. If the
        ' check fails, the handler returns without deleting anything.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(Msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim objNumEsp As New Comum.NumerosEspeciais(DLLSessao)

            ' Rows are deleted one at a time. The first result other than Ok shows the
            ' linked-records message and stops the loop. Rows deleted before that stay deleted,
            ' and the grid is reloaded in either case.
            For Each r As DataGridViewRow In dgvGRADE.SelectedRows
                If objNumEsp.ExcluirNumEspecial(r.Cells(0).Value.ToString()) <> Comum.NumerosEspeciais.ResultadoExclusaoNumEspecial.Ok Then
                    MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " " & DLLSessao.TraduzPalavra("número", False, False) & ", " & DLLSessao.TraduzPalavra("pois há registros em", False, False) & " " & DLLSessao.TraduzPalavra("pessoas", False, False) & " " & DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Critical)
                    Exit For
                End If
            Next

            Call Atualiza_Grade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmNUMEROSESPECIAIS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key is ignored while btnEXCLUIR is disabled. That happens when the user is
        ' restricted and while a deletion is running.
        If Not btnEXCLUIR.Enabled Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        'Aplica o Filtro
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        Dim dt As DataTable = dgvGRADE.DataSource
        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            'Cria o Filtro
            Dim sqlExpression As New System.Text.StringBuilder()

            ' Each String column adds a LIKE clause, and the clauses are joined with " or ". If
            ' both columns are strings, typing 12 gives "numero like '%12%' or n_reduzido like
            ' '%12%'". If no column is a string, the filter stays empty and every row shows.
            For Each cln As DataColumn In dt.Columns
                If cln.DataType Is GetType(String) Then
                    If sqlExpression.Length > 0 Then sqlExpression.Append(" or ")
                    sqlExpression.Append(cln.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            dt.DefaultView.RowFilter = sqlExpression.ToString()
        Else
            ' Empty search text clears the filter, so all loaded rows show again.
            dt.DefaultView.RowFilter = ""
        End If

        'Define o filtro
        dgvGRADE.DataSource = dt
    End Sub
End Class
