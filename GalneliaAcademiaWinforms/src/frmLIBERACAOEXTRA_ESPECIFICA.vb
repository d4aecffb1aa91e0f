' Shows one person's rows from liberacoes_extras in a grid and lets the user add, edit and delete
' them. InformaPessoa stores the person id and fills the grid. Load only translates the screen and
' sets button permissions, so the grid stays empty until InformaPessoa is called. Adding and
' editing both open the detail form with the same person id; editing also passes the row id from
' hidden column 0. Deleting removes the selected rows and then reloads the grid, and the Delete
' key goes through the same path.
Option Strict Off

Imports Galnelia.Comum

Public Class frmLIBERACAOEXTRA_ESPECIFICA

    ''' <summary>
    ''' Used in the grid query and passed on to the detail form. It is zero until InformaPessoa sets
    ''' it.
    ''' </summary>
    Public pessoa_id As Integer

    Public Sub InformaPessoa(ByVal id As Integer)
        pessoa_id = id
        AtualizaGrade()
    End Sub

    Private Sub frmLIBERACAOEXTRA_ESPECIFICA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_tela()
    End Sub

    Private Sub frmLIBERACAOEXTRA_ESPECIFICA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        System.GC.Collect()
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub Ajusta_tela()

        With DLLSessao
            .TraduzTela(Me)
            Me.Text &= " " & .TraduzPalavra("Liberações Extras")
        End With

        ' Runs after TraduzTela, so Label2 is placed 8 pixels past Label1's translated width.
        Label2.Left = Label1.Left + Label1.Width + 8

        Dim restricoes = New RestricoesCadastros(DLLSessao)
        ' Insert and delete are each disabled when the current user has a restriction for that
        ' action on this screen. Edit is not checked here.
        btnINCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, RestricoesCadastros.TiposAcao.Excluir)

    End Sub

    Private Sub AtualizaGrade()
        Dim consultas As New Consultas(DLLSessao)

        Dim sql As New System.Text.StringBuilder

        sql.Append("select id, data_inicio, data_fim, hora_inicio, hora_fim, obs, grupo_extra_id ")
        sql.Append("from liberacoes_extras ")
        ' The integer id is written into the SQL text; for id 15 this gives "where pessoa_id =
        ' 15".
        sql.Append("where pessoa_id = " & pessoa_id.ToString & " ")
        sql.Append("order by data_inicio DESC, hora_inicio DESC")

        With dgvGRADE
            .DataSource = consultas.RetornaTabela(sql.ToString)
            ' Column indexes follow the order of the select list: 0 id, 1 to 4 dates and times, 5
            ' obs, 6 grupo_extra_id. Changing that list shifts these settings.
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Data Inicial"
            .Columns(1).Width = 100
            .Columns(2).HeaderText = "Data Final"
            .Columns(2).Width = 100
            .Columns(3).HeaderText = "Hora Inicial"
            .Columns(3).Width = 100
            .Columns(4).HeaderText = "Hora Final"
            .Columns(4).Width = 100
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            For Linha = 0 To .Rows.Count - 1
                ' Rows linked to an extra group (grupo_extra_id not null) are shaded light yellow
                ' across every column. The cell is looked up by name, while the other column
                ' settings use indexes.
                If Not System.DBNull.Value.Equals(.Rows(Linha).Cells("grupo_extra_id").Value) Then
                    For Coluna = 0 To .Columns.Count - 1
                        .Rows(Linha).Cells(Coluna).Style.BackColor = Color.LightYellow
                    Next
                End If
            Next
        End With

        DLLSessao.TraduzGrid(dgvGRADE)
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        ' Insert uses the form's default instance, while editing below creates a new instance each
        ' time.
        frmLIBERACAOEXTRA_ESPECIFICA_DADOS.InformaPessoa(pessoa_id)
        Abre_Form(frmLIBERACAOEXTRA_ESPECIFICA_DADOS)

    End Sub


    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' Beeps and does nothing when the grid is empty or has no current row.
        If dgvGRADE.Rows.Count = 0 Or dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        Dim Dados As New frmLIBERACAOEXTRA_ESPECIFICA_DADOS

        Dados.InformaPessoa(pessoa_id)
        Abre_Form(Dados)

        ' The detail form is opened first and then loaded with the id of the current row, not the
        ' clicked cell's row.
        Dados.CarregaDados(Convert.ToInt32(dgvGRADE.CurrentRow.Cells(0).Value))

    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        ' The handler ignores sender and e, so passing Nothing is enough.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim msgExcluir As String = ""
        Dim liberacoesExtras As LiberacoesExtras

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
        Else
            If dgvGRADE.SelectedRows.Count = 1 Then
                msgExcluir = DLLSessao.TraduzPalavra("Tem certeza que deseja excluir a liberação extra?")
            Else
                msgExcluir = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
            End If

            ' If the deletion password check fails, the method returns before the confirmation
            ' prompt and nothing is deleted.
            If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then
                Exit Sub
            End If

            If MessageBox.Show(msgExcluir, Me.ProductName, MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                btnEXCLUIR.Enabled = False
                liberacoesExtras = New LiberacoesExtras(DLLSessao)

                For Each dgvrow As DataGridViewRow In dgvGRADE.SelectedRows

                    ' Deleting stops at the first row that does not return Ok. Rows deleted before
                    ' it stay deleted, and the grid is still reloaded.
                    If liberacoesExtras.ExcluirLiberacaoExtra(dgvrow.Cells(0).Value) <> LiberacoesExtras.ResultadoExclusaoLibExtras.Ok Then
                        MessageBox.Show(DLLSessao.TraduzPalavra("Impossível excluir este registro"),
                                            Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit For
                    End If

                Next

                AtualizaGrade()
                btnEXCLUIR.Enabled = True
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    Private Sub dgvGRADE_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvGRADE.KeyDown

        ' The Delete key follows the same permission as the delete button.
        If Not btnEXCLUIR.Enabled Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If

    End Sub

End Class
