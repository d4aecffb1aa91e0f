' Lists camera records in a grid and lets the user open, add or delete them. On load, the form
' positions itself and sets button permissions. It then fills the grid through Atualiza_Grade,
' which always ends by calling AplicaFiltro, so a refresh keeps the current quick search. The
' grid's DataTable is the shared state: hidden column 0 holds the ID read by the edit and delete
' paths, and column 1 holds the description used in the delete prompt. Adding and editing both
' open frmCAMERAS_DADOS through Abre_Form.
Imports Galnelia.Comum

Public Class frmCAMERAS


    Private Sub frmCAMERAS_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCAMERAS_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        Ajusta_Tela()
        Atualiza_Grade()

        Cursor.Current = Cursors.Default
    End Sub

    Public Sub Ajusta_Tela()
        Me.Top = 10
        Me.Left = 10

        ' The translated word is appended to the current title, so calling this method a second
        ' time would append it again.
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Câmeras", False, False)

        Dim Verifica As New RestricoesCadastros(DLLSessao)
        ' VerificaRestricaoCadastro returning True means the user is restricted, so each button is
        ' enabled only when no restriction exists for this user, screen and action; btnALTERAR is
        ' not checked here.
        btnINCLUIR.Enabled = Not Verifica.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Cameras, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not Verifica.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Cameras, RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub Atualiza_Grade()
        Dim Consulta As New Consultas(DLLSessao)
        Dim Comando As New Text.StringBuilder

        Comando.Append("SELECT ID, descricao, numero ")
        Comando.Append("FROM cameras ")
        Comando.Append("ORDER BY descricao")

        ' The column settings below are indexed by position, so they depend on the SELECT order
        ' ID, descricao, numero; AplicaFiltro also reads this DataSource back as a DataTable.
        dgvGRADE.DataSource = Consulta.RetornaTabela(Comando.ToString(), 0, False)

        ' The ID column is hidden but stays in each row, where the edit and delete handlers read
        ' it from Cells(0).
        dgvGRADE.Columns(0).Visible = False
        dgvGRADE.Columns(1).HeaderText = "Descrição"
        dgvGRADE.Columns(1).Width = 370
        dgvGRADE.Columns(2).HeaderText = "Nº da Câmera"
        dgvGRADE.Columns(2).Width = 120

        ' Reapplying the filter after the DataSource is replaced keeps whatever search text is in
        ' the box.
        AplicaFiltro()
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' This is also reached from btnALTERAR with Nothing arguments, which works because neither
        ' sender nor e is used.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            ' The details form is opened first, then filled with the record whose ID comes from
            ' the hidden column.
            Abre_Form(frmCAMERAS_DADOS)
            'Carrega os dados da tela
            frmCAMERAS_DADOS.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
        End If
    End Sub

    Private Sub btnEXCLUIR_Click(sender As Object, e As EventArgs) Handles btnEXCLUIR.Click
        Dim Mensagem As String = ""
        Dim Resultado As Cameras.ResultadoExclusaoCamera

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
        Else
            If dgvGRADE.SelectedRows.Count = 1 Then
                Mensagem = "Deseja excluir o '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
            Else
                Mensagem = "Deseja excluir todos os registros selecionados?"
            End If

            ' The password check runs before the confirmation prompt; if it fails, nothing is
            ' asked or deleted.
            If Testa_Senha(Usuarios.TipoSenha.Exclusao) = False Then Exit Sub

            If MessageBox.Show(Mensagem, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Cursor.Current = Cursors.WaitCursor

                ' Disabling the button also blocks the Delete key, because dgvGRADE_KeyDown exits
                ' while the button is disabled.
                btnEXCLUIR.Enabled = False

                Dim Cam As New Cameras(DLLSessao)

                ' Rows are deleted one at a time. The first listed failure shows its message and
                ' stops the loop, and rows deleted before it stay deleted. For example, with three
                ' rows selected where the second has images, the first is deleted and the third is
                ' never attempted.
                For Each Linha As DataGridViewRow In dgvGRADE.SelectedRows
                    Resultado = Cam.ExcluirCamera(CInt(Linha.Cells(0).Value))

                    Select Case Resultado
                        Case Cameras.ResultadoExclusaoCamera.RegistrosEmImagens
                            MessageBox.Show("A câmera não pode ser excluída pois existem imagens gravadas com ela", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For

                        Case Cameras.ResultadoExclusaoCamera.RegistroEmEquipamentos
                            MessageBox.Show("A câmera não pode ser excluída pois existem equipamentos configurados com ela", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For

                        Case Cameras.ResultadoExclusaoCamera.RegistroEmTiposFotos
                            MessageBox.Show("A câmera não pode ser excluída pois existem tipos de fotos configurados com ela", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For

                        Case Cameras.ResultadoExclusaoCamera.RegistroNaoEncontrado
                            MessageBox.Show("Registro não encontrado", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For

                        Case Cameras.ResultadoExclusaoCamera.UsuarioNaoEncontrado
                            MessageBox.Show("Usuário não encontrado", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For

                    End Select
                Next

                ' The grid is reloaded whether or not every deletion succeeded.
                Atualiza_Grade()

                btnEXCLUIR.Enabled = True
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    Private Sub btnINCLUIR_Click(sender As Object, e As EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmCAMERAS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(sender As Object, e As EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(sender As Object, e As EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvGRADE.KeyDown
        If Not btnEXCLUIR.Enabled Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(sender As Object, e As EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        Dim Dt As DataTable = dgvGRADE.DataSource

        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        ' An empty corrected text clears the filter and shows all rows.
        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim Filtro As New Text.StringBuilder

            ' Only String columns join the filter, each combined with OR; with a single string
            ' column descricao and the text abc, the filter is descricao like '%abc%'.
            For Each Coluna As DataColumn In Dt.Columns
                If Coluna.DataType Is GetType(String) Then
                    If Filtro.Length > 0 Then
                        Filtro.Append(" or ")
                    End If

                    Filtro.Append(Coluna.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            Dt.DefaultView.RowFilter = Filtro.ToString
        Else
            Dt.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = Dt
    End Sub
End Class
