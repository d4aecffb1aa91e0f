' Lists vehicles (id, plate, make and model, sorted by plate) in a grid and filters them by a
' quick-search box. Loading the form translates the screen, enables the add and delete buttons
' from the user's cadastro restrictions, then fills the grid through AtualizaGrade. Double-click
' or Alterar opens frmVEICULOS_DADOS with the selected record's id, and Incluir opens it without
' one. Delete (button or key) removes the selected rows after a password check and a confirmation,
' then reloads the grid. Each reload re-applies the current search text through AplicaFiltro.
Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Comum.Usuarios
Imports Galnelia.ControlsNet

Public Class frmVEICULOS

    Private Sub frmVEICULOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmVEICULOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        AjustaTela()
        AtualizaGrade()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub AjustaTela()

        Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        Me.Text &= " " & DLLSessao.TraduzPalavra("Veículos", False, False)
        ' Runs after TraduzTela, so it uses Label1's width at that point; for example, Left 10 and
        ' Width 50 put Label2 at 68.
        Label2.Left = Label1.Left + Label1.Width + 8

        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        Dim restricoes As New RestricoesCadastros(DLLSessao)

        ' Each button is enabled only when VerificaRestricaoCadastro returns False for this user,
        ' the Veiculos screen and that action.
        btnINCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID,
                                           RestricoesCadastros.TiposTelasCadastro.Veiculos,
                                           RestricoesCadastros.TiposAcao.Incluir)

        btnEXCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID,
                                           RestricoesCadastros.TiposTelasCadastro.Veiculos,
                                           RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub AtualizaGrade()
        Dim objConsultas As New Consultas(DLLSessao)
        ' The column order id, placa, marca, modelo is fixed here, and the index-based setup below
        ' and the Cells(0)/Cells(1) reads elsewhere depend on it.
        dgvGRADE.DataSource = objConsultas.RetornaTabela("select id, placa, marca, modelo from veiculos" & " order by placa", 0, False)

        ' The id stays in column 0 though hidden, because the double-click and delete handlers
        ' read it from there.
        dgvGRADE.Columns(0).Visible = False
        dgvGRADE.Columns(1).HeaderText = "Placa"
        dgvGRADE.Columns(1).Width = 100
        dgvGRADE.Columns(2).HeaderText = "Marca"
        dgvGRADE.Columns(2).Width = 200
        dgvGRADE.Columns(3).HeaderText = "Modelo"
        dgvGRADE.Columns(3).Width = 200

        ' The new table's view starts without a filter, so the search text is applied again after
        ' every reload.
        AplicaFiltro()

        DLLSessao.TraduzGrid(dgvGRADE, False)
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' Also reached from btnALTERAR with Nothing arguments, so only CurrentRow is used.
        If dgvGRADE.CurrentRow Is Nothing Then Exit Sub

        ' The form is opened before CarregaDados loads the record whose id is in hidden column 0.
        Abre_Form(frmVEICULOS_DADOS)
        frmVEICULOS_DADOS.CarregaDados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim msg As String = ""
        Dim objVeiculos As Veiculos

        If dgvGRADE.SelectedRows.Count = 0 Then
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            ' With one row selected, the prompt names its plate from column 1.
            msg = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "'?"
        Else
            msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' The password is checked before the confirmation, and a failed check ends the method with
        ' nothing deleted.
        If Testa_Senha(TipoSenha.Exclusao) = False Then Exit Sub

        If MessageBox.Show(msg, ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False
            objVeiculos = New Veiculos(DLLSessao)
            ' Rows are deleted one at a time by id. The first result matched below shows its
            ' message and stops the loop, so earlier rows are already gone and later ones remain.
            For Each linha As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case objVeiculos.ExcluirVeiculo(CInt(linha.Cells(0).Value))
                    Case Veiculos.ResultadoExclusaoVeiculo.RegistrosEmPessoas
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " " & DLLSessao.TraduzPalavra("veículo", False, False) & " " & DLLSessao.TraduzPalavra("pois há registros em", False, False) & " " & DLLSessao.TraduzPalavra("pessoas", False, False) & " " & DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Veiculos.ResultadoExclusaoVeiculo.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Veiculos.ResultadoExclusaoVeiculo.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
                        Exit For
                End Select
            Next

            ' Reloading even after an early stop removes the rows that were deleted.
            AtualizaGrade()
            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmVEICULOS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        Call dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key follows the same restriction as the button.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then btnEXCLUIR_Click(Nothing, Nothing)
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' Only string columns join the OR filter, so the hidden integer id is never searched. The filter
    ''' uses the text corrected by CorrigeCharsRowFilter, and the box keeps the text as typed.
    ''' Empty text clears the filter.
    ''' </summary>
    Private Sub AplicaFiltro()
        ' This relies on AtualizaGrade having bound a DataTable.
        Dim dt As DataTable = CType(dgvGRADE.DataSource, DataTable)
        Dim textoPesquisa As String = modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim sb As New StringBuilder()
            For Each column As DataColumn In dt.Columns
                If column.DataType Is GetType(String) Then
                    If sb.Length > 0 Then sb.Append(" or ")
                    sb.Append(column.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next
            dt.DefaultView.RowFilter = sb.ToString()
        Else
            dt.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dt
    End Sub

End Class
