' Lists the bank records from the bancos table in a grid sorted by description, and lets the user
' open, add or delete them. On load the form positions and translates itself, then enables the add
' and delete buttons from the current user's registration restrictions, then fills the grid.
' AtualizaGrade reloads the table and ends by reapplying the quick-search filter, so a reload
' after deleting keeps the current search text in force. The Alter button and the Delete key reuse
' the double-click and delete handlers by calling them with Nothing arguments.
Imports System.Data
Imports Galnelia.Comum
Imports System.Text

Public Class frmBANCOS

    Private Sub frmBANCOS_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmBANCOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        AjustaTela()

        AtualizaGrade()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub AjustaTela()

        Me.Top = 10
        Me.Left = 10

        DLLSessao.TraduzTela(Me)

        Me.Text &= " " & DLLSessao.TraduzPalavra("Bancos")

        ' Places Label2 8 pixels right of Label1's right edge. For example, Label1 at Left 12 with
        ' Width 50 gives Label2.Left 70. This runs after TraduzTela, so it uses Label1's width at
        ' that point.
        Me.Label2.Left = Me.Label1.Left + Label1.Width + 8

        Me.txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida")

        Dim restricoesCadastros As New RestricoesCadastros(DLLSessao)

        ' Each button is enabled only when VerificaRestricaoCadastro reports no restriction for
        ' this user on the Bancos screen for that action. The Delete-key handler relies on the
        ' delete button's enabled state.
        btnINCLUIR.Enabled = (Not restricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Bancos, Comum.RestricoesCadastros.TiposAcao.Incluir))

        btnEXCLUIR.Enabled = (Not restricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Bancos, Comum.RestricoesCadastros.TiposAcao.Excluir))

    End Sub

    Public Sub AtualizaGrade()

        Dim consultas As New Consultas(DLLSessao)
        Dim sql As New StringBuilder

        sql.Append("select id, descricao ")
        sql.Append("from bancos ")
        sql.Append("order by descricao")

        dgvGRADE.DataSource = consultas.RetornaTabela(sql.ToString(), 0, False)
        ' The id column stays in the table while hidden, because the open and delete handlers read
        ' each row's id from its cells.
        dgvGRADE.Columns("id").Visible = False
        dgvGRADE.Columns("descricao").HeaderText = "Descrição"
        dgvGRADE.Columns("descricao").Width = 500

        DLLSessao.TraduzGrid(dgvGRADE)

        AplicaFiltro()

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            ' The details form is opened first, and then the selected row's id is loaded into it.
            ' The include button opens the same form without loading any id.
            Abre_Form(My.Forms.frmBANCOS_DADOS)
            My.Forms.frmBANCOS_DADOS.CarregaDados(CInt(dgvGRADE.CurrentRow.Cells("id").Value))
        End If
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim msg As String = ""

        ' With nothing selected, the handler beeps and stops before the password prompt or the
        ' confirmation.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        If dgvGRADE.SelectedRows.Count = 1 Then
            msg = DLLSessao.TraduzPalavra("Deseja excluir") & " '" & dgvGRADE.SelectedRows(0).Cells("descricao").Value.ToString & "' ?"
        Else
            msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
        End If

        ' A failed password check exits without asking for confirmation or deleting anything.
        If Testa_Senha(Usuarios.TipoSenha.Exclusao) = False Then Exit Sub

        If MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim bancos As New Bancos(DLLSessao)

            ' Selected rows are deleted one by one. The first of the four listed failure results
            ' shows its message and leaves the loop, so later rows are not attempted, while rows
            ' already deleted stay deleted. The grid is reloaded in every case.
            For Each row As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case bancos.ExcluirBanco(CInt(row.Cells("id").Value))
                    Case Comum.Bancos.ResultadoExclusaoBanco.RegistrosEmCheques
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este") & " '" & DLLSessao.TraduzPalavra("Banco") & "' " & DLLSessao.TraduzPalavra("pois existem") & " '" & DLLSessao.TraduzPalavra("Cheques") & "' " & DLLSessao.TraduzPalavra("associadas a ele"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Comum.Bancos.ResultadoExclusaoBanco.RegistrosEmContasCorrentes
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este") & " '" & DLLSessao.TraduzPalavra("Banco") & "' " & DLLSessao.TraduzPalavra("pois existem") & " '" & DLLSessao.TraduzPalavra("Contas Correntes") & "' " & DLLSessao.TraduzPalavra("associadas a ele"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Comum.Bancos.ResultadoExclusaoBanco.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Comum.Bancos.ResultadoExclusaoBanco.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                End Select
            Next

            AtualizaGrade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default

        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(My.Forms.frmBANCOS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click

        ' Passing Nothing works because the double-click handler reads only CurrentRow, not its
        ' arguments.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown

        ' Delete is ignored while the delete button is disabled, either by a restriction or during
        ' a deletion in progress.
        If btnEXCLUIR.Enabled = False Then Exit Sub

        If e.KeyCode = Keys.Delete Then btnEXCLUIR_Click(Nothing, Nothing)
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()

        Dim dtPRODUTOS As DataTable

        ' The cast expects the DataTable set by AtualizaGrade, so filtering must not run before
        ' the grid has been filled.
        dtPRODUTOS = CType(dgvGRADE.DataSource, DataTable)

        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        ' Builds one "like" condition per string-typed column, joined with "or". For text ab and a
        ' single string column descricao, the filter becomes descricao like '%ab%'.
        If Not String.IsNullOrEmpty(textoPesquisa) Then

            Dim sqlWHERE As New StringBuilder
            For Each dcItem As DataColumn In dtPRODUTOS.Columns
                If dcItem.DataType Is GetType(String) Then
                    If sqlWHERE.Length > 0 Then sqlWHERE.Append(" or ")
                    sqlWHERE.Append(dcItem.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            dtPRODUTOS.DefaultView.RowFilter = sqlWHERE.ToString()

        Else
            ' Empty search text clears the filter, so every loaded row is shown again.
            dtPRODUTOS.DefaultView.RowFilter = ""
        End If

        ' The same table is assigned back to the grid after its default view filter has been set.
        dgvGRADE.DataSource = dtPRODUTOS

    End Sub

End Class
