' Lists the current accounts in a grid, narrows them with a quick-search box, and lets the user
' open, add or delete them. On load, AjustaTela translates the screen and applies the user's
' restrictions, then AtualizaGrade loads the table and calls AplicaFiltro, so the search text is
' reapplied after every reload. Opening and editing go through frmCONTAS_CORRENTES_DADOS, which is
' opened first and then given the selected row's id. Deletion walks the selected rows, stops at
' the first refusal it reports, and reloads the grid. The Delete key and the Alterar button reuse
' the delete and double-click handlers, passing Nothing for both arguments.
Imports System.Text
Imports System.Windows.Forms

Imports Galnelia.Comum

Public Class frmCONTAS_CORRENTES

#Region " Eventos do Form "

    Private Sub frmCONTAS_CORRENTES_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        GC.Collect()

    End Sub

    Private Sub frmCONTAS_CORRENTES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        Call AjustaTela()

        Call AtualizaGrade()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub AjustaTela()

        Me.Top = 10
        Me.Left = 10

        DLLSessao.TraduzTela(Me)
        Me.Text += " " + DLLSessao.TraduzPalavra("Contas Correntes")

        ' Runs after TraduzTela so that Label2 sits 8 pixels past Label1's right edge as Label1 is
        ' laid out at that point; for example, Left 10 and Width 100 put Label2 at 118.
        Me.Label2.Left = Me.Label1.Left + Me.Label1.Width + 8
        Me.txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida")

        ' Only Incluir and Excluir are restricted here, so Alterar and double-click stay available
        ' to every user.
        Dim objRestricoesCadastros As New RestricoesCadastros(DLLSessao)
        'Incluir
        Me.btnINCLUIR.Enabled = Not objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.ContasCorrentes, RestricoesCadastros.TiposAcao.Incluir)
        'Excluir
        Me.btnEXCLUIR.Enabled = Not objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.ContasCorrentes, RestricoesCadastros.TiposAcao.Excluir)

    End Sub

    Public Sub AtualizaGrade()

        Dim objConsultas As New Consultas(DLLSessao)
        Dim sql As StringBuilder

        sql = New StringBuilder
        sql.Append("select id, descricao ")
        sql.Append("from contas_correntes ")
        sql.Append("order by descricao")

        ' Each reload replaces the DataSource with a new table. AplicaFiltro casts DataSource back
        ' to DataTable, so it must stay a DataTable.
        Me.dgvGRADE.DataSource = objConsultas.RetornaTabela(sql.ToString, 0, False)

        ' The id column is hidden but kept, because double-click and delete read Cells("id") to
        ' find the record.
        Me.dgvGRADE.Columns("id").Visible = False

        Me.dgvGRADE.Columns("descricao").HeaderText = "Descrição"
        Me.dgvGRADE.Columns("descricao").Width = 500

        DLLSessao.TraduzGrid(Me.dgvGRADE)

        ' Reapplies the current search to the fresh table, so the grid does not show every row
        ' while the search box still holds text.
        Call AplicaFiltro()

    End Sub

#End Region

#Region " Eventos dos Botões "

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' CurrentRow is Nothing when the grid has no rows. Sender and e are never read, so
        ' btnALTERAR can pass Nothing for both.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        ' The form is opened before CarregaDados is called, so the data is loaded into the
        ' instance that Abre_Form has shown.
        Call Abre_Form(frmCONTAS_CORRENTES_DADOS)

        frmCONTAS_CORRENTES_DADOS.CarregaDados(dgvGRADE.CurrentRow.Cells("id").Value)

    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim mensagem As String = ""

        ' The wording depends on the selection: one row names its description, two or more rows
        ' get a generic question.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            mensagem = DLLSessao.TraduzPalavra("Deseja excluir") + " '" + dgvGRADE.SelectedRows(0).Cells("descricao").Value.ToString + "' ?"
        Else
            mensagem = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
        End If

        ' The password is checked before the confirmation box. A failed check leaves without
        ' deleting anything.
        If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(mensagem, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            ' Disabling the button also blocks the Delete key, because dgvGRADE_KeyDown checks
            ' btnEXCLUIR.Enabled.
            Me.btnEXCLUIR.Enabled = False

            Dim ct As New ContasCorrentes(DLLSessao)

            For Each row As DataGridViewRow In Me.dgvGRADE.SelectedRows

                ' Rows are processed in SelectedRows order. Results not listed below let the loop
                ' go on. A listed refusal shows its message and skips the remaining rows, but rows
                ' already deleted stay deleted.
                Select Case ct.ExcluirContaCorrente(row.Cells("id").Value)

                    Case ContasCorrentes.ResultadoExclusaoContaCorrente.ImpossivelExcluirCaixaDaEmpresa
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir esta") + " '" + DLLSessao.TraduzPalavra("Conta Corrente") + "' " + DLLSessao.TraduzPalavra("pois ela é utilizada internamente pelo sistema"), MsgBoxStyle.Exclamation)
                        Exit For

                    Case ContasCorrentes.ResultadoExclusaoContaCorrente.RegistrosEmContasPagar
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir esta") + " '" + DLLSessao.TraduzPalavra("Conta Corrente") + "' " + DLLSessao.TraduzPalavra("pois existem") + " '" + DLLSessao.TraduzPalavra("Contas a Pagar") + "' " + DLLSessao.TraduzPalavra("associadas a ela"), MsgBoxStyle.Exclamation)
                        Exit For

                    Case ContasCorrentes.ResultadoExclusaoContaCorrente.RegistrosEmContasReceberPagtos
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir esta") + " '" + DLLSessao.TraduzPalavra("Conta Corrente") + "' " + DLLSessao.TraduzPalavra("pois existem") + " '" + DLLSessao.TraduzPalavra("Contas a Receber") + "' " + DLLSessao.TraduzPalavra("associadas a ela"), MsgBoxStyle.Exclamation)
                        Exit For

                    Case ContasCorrentes.ResultadoExclusaoContaCorrente.RegistrosEmUsuarios
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir esta") + " '" + DLLSessao.TraduzPalavra("Conta Corrente") + "' " + DLLSessao.TraduzPalavra("pois existem") + " '" + DLLSessao.TraduzPalavra("Usuários") + "' " + DLLSessao.TraduzPalavra("associadas a ela"), MsgBoxStyle.Exclamation)
                        Exit For

                    Case ContasCorrentes.ResultadoExclusaoContaCorrente.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For

                    Case ContasCorrentes.ResultadoExclusaoContaCorrente.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For

                End Select

            Next

            ' The grid is reloaded whether the loop finished or stopped early.
            Call AtualizaGrade()

            Me.btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default

        End If

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click

        Call Abre_Form(frmCONTAS_CORRENTES_DADOS)

    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click

        ' Reuses the double-click path, which ignores both arguments and only reads CurrentRow.
        Call dgvGRADE_CellDoubleClick(Nothing, Nothing)

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click

        Me.Close()

    End Sub

#End Region

#Region " Eventos da Grade "

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown

        ' Keeps the Delete key under the same restriction as the Excluir button.
        If Not Me.btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then Call btnEXCLUIR_Click(Nothing, Nothing)

    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa

        Call AplicaFiltro()

    End Sub

    Private Sub AplicaFiltro()

        Dim dtb As DataTable = DirectCast(Me.dgvGRADE.DataSource, DataTable)
        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = CorrigeCharsRowFilter(Me.txtPESQUISA_RAPIDA.Text)

        ' Empty text clears the filter, so every loaded row is shown again.
        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim sb As New StringBuilder

            ' Only String columns join the filter, combined with "or". For example, if descricao
            ' is the only String column, the text ab gives descricao like '%ab%'.
            For Each col As DataColumn In dtb.Columns
                If col.DataType Is GetType(String) Then
                    If sb.Length > 0 Then sb.Append(" or ")
                    sb.Append(col.ColumnName + " like '%" + textoPesquisa + "%'")
                End If
            Next

            dtb.DefaultView.RowFilter = sb.ToString()
        Else
            dtb.DefaultView.RowFilter = ""
        End If

        ' The grid shows the table's DefaultView, which now carries the RowFilter.
        Me.dgvGRADE.DataSource = dtb

    End Sub

#End Region

End Class
