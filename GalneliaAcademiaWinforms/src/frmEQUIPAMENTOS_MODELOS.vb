' Lists equipment models, reading id, brand and model from the database into a grid, and narrows
' the rows with a quick-search filter on the bound table's default view. Load sets the position
' and calls Atualiza_Grade, which binds a fresh table and then calls AplicaFiltro, so the typed
' search survives every reload. Include and edit open the details form, and edit passes the id
' from hidden column 0. Deletion needs a password and a confirmation, removes the selected rows
' one by one, then reloads the grid.
Imports Galnelia.Comum
Imports Galnelia.Comum.EquipamentosModelos

Public Class frmEQUIPAMENTOS_MODELOS

#Region "ROTINAS TELA"

    Private Sub Ajusta_Tela()
        Me.Top = 10
        Me.Left = 10
    End Sub

    Public Sub Atualiza_Grade()
        Dim Consultas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim sSQL As New Text.StringBuilder
        Dim Dados As New DataTable

        ' The column order matters because the code below and elsewhere reads cells by position: 0
        ' is the id, 1 is marca and 2 is modelo.
        sSQL.Append("SELECT id, marca, modelo")
        sSQL.Append(" FROM equipamentos_modelos")
        sSQL.Append(" ORDER BY marca, modelo")

        Dados = Consultas.RetornaTabela(sSQL.ToString, 0, False)
        With dgvGRADE
            ' Clearing the columns lets the grid regenerate them from the new table, so the
            ' index-based settings below always address id, marca and modelo.
            .Columns.Clear()
            .DataSource = Dados
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Marca"
            .Columns(2).HeaderText = "Modelo"
            .Columns(1).Width = 200
            .Columns(2).Width = 400
        End With

        ' Reapplying the filter after each reload keeps the current search in effect, for example
        ' after a deletion.
        AplicaFiltro()
    End Sub

    Private Sub btnINCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmEQUIPAMENTOS_MODELOS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(sender As System.Object, e As System.EventArgs) Handles btnALTERAR.Click
        ' The handler reads only dgvGRADE.CurrentRow, never sender or e, so passing Nothing does
        ' not change what it does.
        Me.dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        ' The form is opened first, and then the record whose id sits in the hidden first column
        ' is loaded into it.
        Abre_Form(frmEQUIPAMENTOS_MODELOS_DADOS)
        frmEQUIPAMENTOS_MODELOS_DADOS.Carrega_Dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
    End Sub

    Private Sub btnFECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key goes through the same checks, password and confirmation as the
            ' button.
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnEXCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim sMsg As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        Else
            If dgvGRADE.SelectedRows.Count = 1 Then
                ' The single-row message reads SelectedRows(0), not CurrentRow.
                sMsg = "Deseja excluir o '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & " - " & dgvGRADE.SelectedRows(0).Cells(2).Value.ToString & "' ? "
            Else
                sMsg = "Deseja excluir todos os registros selecionados?"
            End If
        End If

        ' If the password check fails, the method ends before the confirmation and nothing is
        ' deleted.
        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(sMsg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False

            Dim equipamentosModelos = New Galnelia.Comum.EquipamentosModelos(DLLSessao)
            ' The first failing result stops the loop, but rows deleted before it stay deleted.
            ' For example, with three rows selected and the second linked to equipment, the first
            ' is removed, the message shows and the third is not touched.
            For Each r As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case equipamentosModelos.ExcluirModelo(CInt(r.Cells(0).Value))
                    Case ResultadoExclusaoModelo.RegistrosEmEquipamentos
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " " & DLLSessao.TraduzPalavra("modelo", False, False) & ", " & DLLSessao.TraduzPalavra("pois há registros em", False, False) & DLLSessao.TraduzPalavra("equipamentos", False, False) & " " & DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Critical)
                        Exit For
                    Case ResultadoExclusaoModelo.RegistroNaoEncontrado
                        MsgBox("Registro não encontrado", MsgBoxStyle.Critical)
                        Exit For
                    Case ResultadoExclusaoModelo.UsuarioNaoEncontrado
                        MsgBox("Usuário não encontrado", MsgBoxStyle.Critical)
                        Exit For
                End Select
            Next

            ' The grid is reloaded even if the loop stopped early, so it shows only the rows that
            ' remain.
            Atualiza_Grade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub frmEQUIPAMENTOS_MODELOS_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmEQUIPAMENTOS_MODELOS_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(sender As Object, e As EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        ' The cast relies on Atualiza_Grade having bound a DataTable first.
        Dim tabela As DataTable = dgvGRADE.DataSource
        ' The corrected text is used in the filter, while the box keeps what the user typed.
        Dim sTexto As String = CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(txtPESQUISA_RAPIDA.Text) Then
            Dim builder As New Text.StringBuilder()
            For Each column As DataColumn In tabela.Columns
                ' Only String columns join the filter. If marca and modelo are both text and the
                ' search is "abc", the filter becomes "marca like '%abc%' or modelo like '%abc%'".
                If column.DataType Is GetType(String) Then
                    If builder.Length > 0 Then builder.Append(" or ")
                    builder.Append(column.ColumnName & " like '%" & sTexto & "%'")
                End If

            Next

            tabela.DefaultView.RowFilter = builder.ToString
        Else
            ' An empty search clears the filter so every row shows again.
            tabela.DefaultView.RowFilter = ""
        End If

        Me.dgvGRADE.DataSource = tabela
    End Sub

End Class
