' Lists the service types in a grid and opens the detail form to add or edit them. It deletes the
' selected rows after a password check and a confirmation, and filters the grid with a quick
' search. On load, the screen is translated and the buttons are set from the user's restrictions
' before the grid is filled. Every reload of the grid ends by reapplying the current quick-search
' filter, so the filter survives refreshes such as the one after a deletion.
Imports Galnelia.Comum

Public Class frmTIPOS_SERVICOS

    Private Sub frmTIPOS_SERVICOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Forces a garbage collection each time the form closes.
        GC.Collect()
    End Sub

    Private Sub frmTIPOS_SERVICOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor covers both the screen setup and the database load.
        Cursor.Current = Cursors.WaitCursor

        AjustaTela()
        AtualizaGrade()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub AjustaTela()
        Me.Top = 10
        Me.Left = 10
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        Me.Text += " " & DLLSessao.TraduzPalavra("Tipos de Serviços", False, False)
        ' TraduzTela may have changed Label1's text, so Label2 is placed 8 pixels past Label1's
        ' right edge; for example, Left 12 and Width 100 give Label2.Left = 120.
        Label2.Left = Label1.Left + Label1.Width + 8
        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        Dim cRestricao As New Galnelia.Comum.RestricoesCadastros(DLLSessao)

        ' A True result from VerificaRestricaoCadastro means the action is restricted, so the
        ' button is enabled only when it returns False; Alterar is not checked here.
        btnINCLUIR.Enabled = Not cRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.TiposDeServico, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not cRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.TiposDeServico, RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub AtualizaGrade()
        Dim cConsultas As New Galnelia.Comum.Consultas(DLLSessao)

        Dim sSQL As New Text.StringBuilder
        sSQL.Append("select id, descricao ")
        sSQL.Append("from tipos_servicos ")
        sSQL.Append("order by descricao")

        ' AplicaFiltro casts DataSource back to DataTable, so this result must stay a DataTable
        ' with the columns id and descricao.
        dgvGRADE.DataSource = cConsultas.RetornaTabela(sSQL.ToString(), 0, False)

        ' The header text is set before TraduzGrid runs, so the translation pass sees the
        ' Portuguese caption.
        dgvGRADE.Columns("id").Visible = False
        dgvGRADE.Columns("descricao").HeaderText = "Descrição"
        dgvGRADE.Columns("descricao").Width = 500
        DLLSessao.TraduzGrid(dgvGRADE, False)

        ' Reapplies whatever is typed in the quick search, so a reload never silently drops the
        ' filter.
        AplicaFiltro()
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' CurrentRow is Nothing when the grid is empty or has no current cell, and then the
        ' handler only beeps.
        If (dgvGRADE.CurrentRow Is Nothing) Then
            Beep()
        Else
            ' The form is opened first and then given the id of the current row, which loads that
            ' record for editing.
            Abre_Form(frmTIPOS_SERVICOS_DADOS)
            frmTIPOS_SERVICOS_DADOS.CarregaDados(CInt(dgvGRADE.CurrentRow.Cells("id").Value))
        End If
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim sMsg As String = ""
        If (dgvGRADE.SelectedRows.Count = 0) Then
            Beep()
        Else
            If (dgvGRADE.SelectedRows.Count = 1) Then
                ' With a single selection, the prompt names the selected row's description.
                sMsg = DLLSessao.TraduzPalavra("Deseja excluir", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells("descricao").Value.ToString() & "' ?"
            Else
                sMsg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
            End If

            ' A failed password check leaves the method before the confirmation, so nothing is
            ' deleted.
            If (Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Exclusao) = False) Then Exit Sub
            If (MessageBox.Show(sMsg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                Cursor.Current = Cursors.WaitCursor
                ' Disabling the button also blocks the Delete key, because the KeyDown handler
                ' checks this flag.
                btnEXCLUIR.Enabled = False

                Dim cTiposServicos As New Galnelia.Comum.TiposServicos(DLLSessao)

                For Each row As DataGridViewRow In dgvGRADE.SelectedRows
                    ' Rows are deleted one at a time, and the first refusal shows its message and
                    ' stops the loop; rows already deleted stay deleted.
                    Select Case cTiposServicos.ExcluirTipoServico(CInt(row.Cells("id").Value))
                        Case Comum.TiposServicos.ResultadoExclusaoTipoServico.RegistrosEmServicos
                            MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " '" & DLLSessao.TraduzPalavra("Tipo de Serviço", False, False) & "' " & DLLSessao.TraduzPalavra("pois existem", False, False) & " '" & DLLSessao.TraduzPalavra("Serviços", False, False) & "' " & DLLSessao.TraduzPalavra("associados a ele", False, False), MsgBoxStyle.Exclamation)
                            Exit For

                        Case Comum.TiposServicos.ResultadoExclusaoTipoServico.RegistroNaoEncontrado
                            MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
                            Exit For

                        Case Comum.TiposServicos.ResultadoExclusaoTipoServico.UsuarioNaoEncontrado
                            MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
                            Exit For
                    End Select
                Next

                ' The grid is reloaded even when the loop stopped early, so it shows what actually
                ' remains.
                AtualizaGrade()
                btnEXCLUIR.Enabled = True
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmTIPOS_SERVICOS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        ' Passing Nothing works because the double-click handler reads only dgvGRADE.CurrentRow.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFECHAR.Click
        Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key follows the same rule as the button: it does nothing while btnEXCLUIR is
        ' disabled, whether by restriction or during a deletion.
        If (btnEXCLUIR.Enabled = False) Then Exit Sub
        If (e.KeyCode = Windows.Forms.Keys.Delete) Then btnEXCLUIR_Click(Nothing, Nothing)
    End Sub

#Region "Pesquisa rápida"
    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        Dim oDT As DataTable = CType(dgvGRADE.DataSource, DataTable)
        ' The search text is cleaned before it goes into RowFilter, and the box keeps the text as
        ' typed.
        Dim textoPesquisa As String = modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If (Not String.IsNullOrEmpty(textoPesquisa)) Then
            Dim sFiltro As New System.Text.StringBuilder()

            ' Each string column adds one LIKE clause joined by "or"; with only descricao as a
            ' string column, typing ab gives "descricao like '%ab%'".
            For Each coluna As DataColumn In oDT.Columns
                If (coluna.DataType Is GetType(String)) Then
                    If (sFiltro.Length > 0) Then sFiltro.Append(" or ")
                    sFiltro.Append(coluna.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            oDT.DefaultView.RowFilter = sFiltro.ToString()
        Else
            ' An empty search clears the filter, so all rows show again.
            oDT.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = oDT
    End Sub

#End Region

End Class
