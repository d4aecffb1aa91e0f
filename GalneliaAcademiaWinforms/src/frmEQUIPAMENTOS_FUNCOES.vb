' Lists equipment functions in a grid with quick-search filtering, opens the data form to add or
' edit one, and deletes the selected rows. On load, Ajusta_tela enables the include and delete
' buttons from the user's registration restrictions, then Atualiza_Grade loads id, code and
' description into dgvGRADE and reapplies the current filter. Editing by double-click or by the
' Alterar button opens frmEQUIPAMENTOS_FUNCOES_DADOS with the hidden id. Deletion by the button or
' the Delete key asks for the deletion password and a confirmation, deletes row by row, then
' reloads the grid.
Imports Galnelia.Comum
Imports Galnelia.Comum.EquipamentosFuncoes
Imports System.Text

Public Class frmEQUIPAMENTOS_FUNCOES

    Private Sub frmEQUIPAMENTOS_FUNCOES_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmEQUIPAMENTOS_FUNCOES_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Ajusta_tela()
        Atualiza_Grade()

    End Sub

    Private Sub Ajusta_tela()

        Me.Location = New System.Drawing.Point(10, 10)

        Dim Restricoes As New Comum.RestricoesCadastros(DLLSessao)

        ' Each button is enabled only when VerificaRestricaoCadastro returns False for the current
        ' user, this screen and that action; btnALTERAR is not restricted here.
        Me.btnINCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.FuncoesDoEquipamento, Comum.RestricoesCadastros.TiposAcao.Incluir)
        Me.btnEXCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.FuncoesDoEquipamento, Comum.RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub Atualiza_Grade()

        Dim dllConsultas As New Comum.Consultas(DLLSessao)
        Dim sql As New StringBuilder

        sql.Append("SELECT id, codigo, descricao ")
        sql.Append("FROM equipamentos_funcoes ")
        sql.Append("ORDER BY codigo")

        ' The column indexes below and elsewhere follow the SELECT order: 0 is id (hidden, used as
        ' the record key), 1 is codigo, 2 is descricao.
        Me.dgvGRADE.DataSource = dllConsultas.RetornaTabela(sql.ToString, 0, False)

        Me.dgvGRADE.Columns(0).Visible = False
        Me.dgvGRADE.Columns(1).HeaderText = "Código"
        Me.dgvGRADE.Columns(2).HeaderText = "Descrição"

        Me.dgvGRADE.Columns(1).Width = 100
        Me.dgvGRADE.Columns(2).Width = 400

        ' A freshly loaded DataTable carries no RowFilter, so reapplying it keeps any quick-search
        ' text in effect after a refresh.
        AplicaFiltro()
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' btnALTERAR calls this with Nothing for sender and e, which works because only CurrentRow
        ' is read.
        If Me.dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        ' The form is opened first and then filled with the record whose id sits in hidden column
        ' 0.
        Abre_Form(frmEQUIPAMENTOS_FUNCOES_DADOS)
        frmEQUIPAMENTOS_FUNCOES_DADOS.Carrega_Dados(Integer.Parse(Me.dgvGRADE.CurrentRow.Cells(0).Value.ToString))
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        Dim msg As String = ""
        If dgvGRADE.SelectedRows.Count = 1 Then
            ' Column 2 is the description, used to name the single record in the prompt.
            msg = "Deseja excluir o '" & dgvGRADE.SelectedRows(0).Cells(2).Value.ToString & "' ? "
        Else
            msg = "Deseja excluir todos os registros selecionados?"
        End If

        ' The password is checked before the confirmation; failing it exits with nothing deleted.
        If Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) = False Then
            Exit Sub
        End If


        If MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            Me.btnEXCLUIR.Enabled = False

            Dim Tabela As New Comum.EquipamentosFuncoes(DLLSessao)

            ' Rows are processed one at a time, and any listed failure result stops the loop. E.g.
            ' with three rows selected, if the second has accesses, the first is processed, the
            ' message appears and the third is never attempted.
            For Each viRow As DataGridViewRow In Me.dgvGRADE.SelectedRows

                Select Case CType(Tabela.ExcluirEquipFuncao(Integer.Parse(viRow.Cells(0).Value.ToString)), ResultadoExclusaoEquipFuncao)
                    Case ResultadoExclusaoEquipFuncao.RegistroNaoEncontrado
                        MsgBox("Registro não encontrado", MsgBoxStyle.Critical)
                        Exit For
                    Case ResultadoExclusaoEquipFuncao.RegistrosEmAcessos
                        MsgBox("A função não pode ser excluída pois existem acessos feitos com ela", MsgBoxStyle.Critical)
                        Exit For
                    Case ResultadoExclusaoEquipFuncao.RegistrosEmIntegracao
                        MsgBox("A função não pode ser excluída pois a integração com sistemas está configurada com ela", MsgBoxStyle.Critical)
                        Exit For
                    Case ResultadoExclusaoEquipFuncao.UsuarioNaoEncontrado
                        MsgBox("Usuário não encontrado", MsgBoxStyle.Critical)
                        Exit For
                End Select

            Next

            ' The grid reloads even after an early stop, so rows already processed are reflected.
            Atualiza_Grade()

            Me.btnEXCLUIR.Enabled = True
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmEQUIPAMENTOS_FUNCOES_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        Call Me.dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key obeys the same restriction as the button by checking its Enabled state.
        If Me.btnEXCLUIR.Enabled = False Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            Call Me.btnEXCLUIR_Click(Nothing, Nothing)

        End If
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        ' Relies on DataSource being the DataTable set by Atualiza_Grade.
        Dim tabela As DataTable = CType(dgvGRADE.DataSource, DataTable)

        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = CorrigeCharsRowFilter(Me.txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim rowFilter As New System.Text.StringBuilder

            ' Only string columns join the filter. E.g. if codigo and descricao are text and the
            ' search is ab, the filter becomes codigo like '%ab%' or descricao like '%ab%'.
            For Each coluna As DataColumn In tabela.Columns
                If coluna.DataType Is GetType(String) Then
                    If rowFilter.Length > 0 Then
                        rowFilter.Append(" or ")
                    End If

                    rowFilter.Append(coluna.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            tabela.DefaultView.RowFilter = rowFilter.ToString()
        Else
            ' An empty search clears the filter, showing every row.
            tabela.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = tabela
    End Sub

End Class
