' Shows the holidays stored in the feriados table in a grid, newest date first, and lets the user
' quick-search, open, add, delete and bulk-create them. Load positions and translates the screen,
' applies the user's restrictions on including and deleting, then fills the grid. Atualiza_Grade
' reloads the whole table and reapplies the quick-search filter through AplicaFiltro each time, so
' the filter survives reloads after deletions or default inserts. The Alterar button and the
' Delete key call the double-click and delete handlers with Nothing arguments, so those handlers
' must not use sender or e.
Imports Galnelia.Comum
Imports System.Text

Public Class frmFERIADO

    Private Sub frmFERIADO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmFERIADO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Sub Ajusta_Tela()

        Me.Top = 10
        Me.Left = 10

        DLLSessao.TraduzTela(Me, Nothing, False, False)
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Feriados", False, False)

        ' Places Label2 8 pixels past Label1's right edge; for example, Label1 at Left 10 with
        ' Width 50 puts Label2 at 68.
        Label2.Left = Label1.Left + Label1.Width + 8
        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        'restrições de cadastros
        Dim lRestricoes = New RestricoesCadastros(DLLSessao)
        With DLLSessao.DadosUsuario
            ' The defaults button also inserts holidays, so an include restriction disables it
            ' together with Incluir.
            If lRestricoes.VerificaRestricaoCadastro(.ID, RestricoesCadastros.TiposTelasCadastro.Feriados, RestricoesCadastros.TiposAcao.Incluir) Then
                btnINCLUIR.Enabled = False
                btnPADROES.Enabled = False
            End If

            ' This flag also decides whether the Delete key works in dgvGRADE_KeyDown.
            btnEXCLUIR.Enabled = Not lRestricoes.VerificaRestricaoCadastro(.ID, RestricoesCadastros.TiposTelasCadastro.Feriados, RestricoesCadastros.TiposAcao.Excluir)
        End With

    End Sub

    Sub Atualiza_Grade()

        Dim Consultas As New Consultas(DLLSessao)
        Dim sSQL As New StringBuilder

        dgvGRADE.DataSource = Nothing

        sSQL.Append("SELECT ID, data, descricao ")
        sSQL.Append("FROM feriados ")
        sSQL.Append("ORDER BY data DESC")

        ' Other code reads columns by position, so the SELECT order matters: 0 is the hidden ID, 1
        ' the date and 2 the description.
        dgvGRADE.DataSource = Consultas.RetornaTabela(sSQL.ToString, 0, False)

        dgvGRADE.Columns(0).Visible = False
        dgvGRADE.Columns(1).HeaderText = "Data"
        dgvGRADE.Columns(2).HeaderText = "Descrição"

        dgvGRADE.Columns(1).Width = 120
        dgvGRADE.Columns(2).Width = 380

        ' Reapplying the filter keeps the grid matching whatever is still typed in the search box
        ' after a reload.
        AplicaFiltro()

        DLLSessao.TraduzGrid(dgvGRADE, False)

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        ' The detail form is opened first and then loaded with the record ID from hidden column 0.
        Abre_Form(frmFERIADO_DADOS)
        frmFERIADO_DADOS.Carrega_dados(dgvGRADE.CurrentRow.Cells(0).Value)

    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim msg As String = ""

        ' With no selection it only beeps; one row puts its description from column 2 into the
        ' question; several rows get a generic question.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            msg = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells(2).Value.ToString & "' ? "
        Else
            msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' The password is checked before the confirmation, so a wrong password ends the action
        ' without asking.
        If Testa_Senha(Usuarios.TipoSenha.Exclusao) = False Then Exit Sub

        If System.Windows.Forms.MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim Feriado = New Feriados(DLLSessao)

            For Each row As DataGridViewRow In dgvGRADE.SelectedRows

                ' Deletion stops at the first failure; rows deleted before it stay deleted, and
                ' the grid is reloaded either way.
                If Feriado.ExcluirFeriado(row.Cells(0).Value) <> Feriados.ResultadoExclusaoFeriado.OK Then
                    MessageBox.Show(DLLSessao.TraduzPalavra("Impossível excluir este registro", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit For
                End If

            Next row

            Atualiza_Grade()

            btnEXCLUIR.Enabled = True

            Cursor.Current = Cursors.Default

        End If

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click

        Abre_Form(frmFERIADO_DADOS)

    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click

        dgvGRADE_CellDoubleClick(Nothing, Nothing)

    End Sub

    Private Sub btnPADROES_Click(sender As System.Object, e As System.EventArgs) Handles btnPADROES.Click

        If Testa_Senha(Usuarios.TipoSenha.Cadastro) = False Then Exit Sub

        btnPADROES.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        Dim Feriados = New Feriados(DLLSessao)
        If MsgBox(DLLSessao.TraduzPalavra("Deseja cadastrar automaticamente os feriados padrões?", False, False), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Default holidays are created only for the current year.
            Feriados.IncluirFeriadosPadroes(Now.Year)
            Atualiza_Grade()
        End If

        Cursor.Current = Cursors.Default
        btnPADROES.Enabled = True

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown

        ' Because the button is disabled while a deletion runs, this check also blocks the Delete
        ' key during that time.
        If btnEXCLUIR.Enabled = False Then
            Exit Sub
        ElseIf e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' Builds one RowFilter that ORs a LIKE test over every String column; columns of other types
    ''' are skipped. For example, if descricao is the only String column, typing nat gives descricao
    ''' like '%nat%'.
    ''' </summary>
    Private Sub AplicaFiltro()

        Dim dt = CType(dgvGRADE.DataSource, DataTable)

        ' The escaped text is kept apart from the box, so the box keeps what the user typed.
        Dim sTexto As String = CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        ' Empty text clears the filter, so every loaded row shows again.
        If Not String.IsNullOrEmpty(txtPESQUISA_RAPIDA.Text) Then
            Dim builder = New System.Text.StringBuilder

            For Each column As DataColumn In dt.Columns
                If column.DataType Is GetType(String) Then

                    If builder.Length > 0 Then
                        builder.Append(" or ")
                    End If

                    builder.Append(column.ColumnName & " like '%" & sTexto & "%'")
                End If
            Next

            dt.DefaultView.RowFilter = builder.ToString()
        Else
            dt.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dt

    End Sub

End Class
