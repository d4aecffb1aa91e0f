' Lists the extra blocks (bloqueios_extras) of one person in a grid and lets the user add, edit
' and delete them. A caller must call InformaPessoa with the person id: it stores pessoa_id and
' fills the grid, while Load only translates the screen and enables buttons from the user's
' registration restrictions. Adding opens the DADOS form for that person. Editing opens a new
' DADOS form and loads the selected record's id. Deleting asks for the deletion password and a
' confirmation, removes the selected rows, then reloads the grid.
Imports System.Text

Public Class frmBLOQUEIOEXTRA_ESPECIFICA

    ''' <summary>
    ''' Person whose blocks are shown; read by the query in AtualizaGrade and handed to every DADOS
    ''' form opened from here.
    ''' </summary>
    Public pessoa_id As Integer

    Public Sub InformaPessoa(ByVal id As Integer)

        ' Must be set before AtualizaGrade runs, because the query filters on it.
        pessoa_id = id

        AtualizaGrade()

    End Sub

    Private Sub frmBLOQUEIOEXTRA_ESPECIFICA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Ajusta_tela()

    End Sub

    Private Sub frmBLOQUEIOEXTRA_ESPECIFICA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        GC.Collect()

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click

        Me.Close()

    End Sub

    'Ajusta a TELA conforme linguagem
    Private Sub Ajusta_tela()

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Bloqueios Extras", False, False)
        ' Puts Label2 8 pixels after Label1's right edge, e.g. Label1 at Left 10 with Width 50
        ' places Label2 at 68.
        Me.Label2.Left = Me.Label1.Left + Me.Label1.Width + 8

        Dim restricoes As New Galnelia.Comum.RestricoesCadastros(DLLSessao)

        ' Each button is enabled only when the restriction check returns False for the current
        ' user on this screen and action.
        Me.btnINCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.BloqueiosExtras,
                                                                         Comum.RestricoesCadastros.TiposAcao.INCLUIR)

        Me.btnEXCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.BloqueiosExtras,
                                                                         Comum.RestricoesCadastros.TiposAcao.EXCLUIR)

    End Sub

    Private Sub AtualizaGrade()

        Dim Consulta As New Galnelia.Comum.Consultas(DLLSessao)

        Dim strSQL As New StringBuilder

        ' The grid setup below addresses columns by position, so this select order fixes indexes 0
        ' to 7, and tipo_string is appended as index 8.
        strSQL.Append("select id, data_inicio, data_fim, hora_inicio, hora_fim, tipo, grupo_bloqueio_id, obs ")
        strSQL.Append("from bloqueios_extras ")
        strSQL.Append("where pessoa_id = " + pessoa_id.ToString() + " ")
        strSQL.Append("order by data_inicio DESC, hora_inicio DESC")

        Dim Tabela As New DataTable
        Tabela = Consulta.RetornaTabela(strSQL.ToString(), 0, False)

        ' Display text for tipo: 0 becomes the translated "Período", any other value becomes
        ' "Vencimento".
        Tabela.Columns.Add("tipo_string", GetType(String))
        For Each registro As DataRow In Tabela.Rows
            If CByte(registro("tipo")) = 0 Then
                registro("tipo_string") = DLLSessao.TraduzPalavra("Período", False, False)
            Else
                registro("tipo_string") = DLLSessao.TraduzPalavra("Vencimento", False, False)
            End If
        Next

        With dgvGRADE
            .DataSource = Tabela

            .Columns(0).Visible = False 'id
            .Columns(1).HeaderText = "Data Inicial" 'data_inicio
            .Columns(1).Width = 100
            .Columns(2).HeaderText = "Data Final" 'data_fim
            .Columns(2).Width = 100
            .Columns(3).HeaderText = "Hora Inicial" 'hora_inicio
            .Columns(3).Width = 100
            .Columns(4).HeaderText = "Hora Final" 'hora_fim
            .Columns(4).Width = 100
            .Columns(5).Visible = False 'tipo
            .Columns(6).Visible = False 'grupo_bloqueio_id
            .Columns(8).HeaderText = "Tipo" 'tipo_string
            .Columns(8).Width = 60
            .Columns(7).HeaderText = "Motivo" 'obs
            .Columns(7).Width = 150
            ' Motivo is stored at index 7 but shown at display position 8, after Tipo.
            .Columns(7).DisplayIndex = 8

            'destaca os grupos
            For i As Integer = 0 To .Rows.Count - 1
                ' A row belonging to a group, i.e. one whose grupo_bloqueio_id is not null, gets
                ' every cell painted light yellow.
                If Not IsDBNull(.Rows(i).Cells("grupo_bloqueio_id").Value) Then
                    For j As Integer = 0 To .Columns.Count - 1
                        .Rows(i).Cells(j).Style.BackColor = Color.LightYellow
                    Next
                End If
            Next

        End With

        ' Runs after the header texts above are assigned.
        DLLSessao.TraduzGrid(dgvGRADE, False)

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click

        'Chama a tela de DADOS para inclusao
        frmBLOQUEIOEXTRA_ESPECIFICA_DADOS.InformaPessoa(Me.pessoa_id)
        ' Uses the form's default instance, whereas editing creates a fresh instance each time.
        Abre_Form(frmBLOQUEIOEXTRA_ESPECIFICA_DADOS)

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' With no row to edit, beep and do nothing.
        If dgvGRADE.Rows.Count = 0 Or dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        Dim frmBLOQUEIOEXTRA_ESPECIFICA_ALTERACAO As New frmBLOQUEIOEXTRA_ESPECIFICA_DADOS
        frmBLOQUEIOEXTRA_ESPECIFICA_ALTERACAO.InformaPessoa(pessoa_id)
        ' CarregaDados is called after the form is opened, passing the id from hidden column 0 of
        ' the current row.
        Abre_Form(frmBLOQUEIOEXTRA_ESPECIFICA_ALTERACAO)
        'Carrega os dados do registro selecionado na grade
        frmBLOQUEIOEXTRA_ESPECIFICA_ALTERACAO.CarregaDados(Convert.ToInt32(dgvGRADE.CurrentRow.Cells(0).Value))

    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click

        ' Reuses the double-click handler, which reads only dgvGRADE.CurrentRow and ignores its
        ' arguments.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)

    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim pergunta As String = ""
        ' The question depends on how many rows are selected; with none selected it beeps and
        ' stops.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            pergunta = DLLSessao.TraduzPalavra("Tem certeza que deseja excluir o bloqueio extra?", False, False)
        Else
            pergunta = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' The deletion password is checked before the confirmation prompt; a failed check returns
        ' without a message here.
        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(pergunta, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            ' Disabled while deleting; the Delete key handler checks this flag too.
            Me.btnEXCLUIR.Enabled = False

            Dim BloqueioExtra As New Galnelia.Comum.BloqueiosExtras(DLLSessao)

            For Each row As DataGridViewRow In dgvGRADE.SelectedRows
                ' Stops at the first result other than OK after one warning; rows deleted before
                ' it stay deleted, and the grid is reloaded either way.
                If BloqueioExtra.ExcluirBloqueioExtra(CInt(row.Cells(0).Value)) <> Comum.BloqueiosExtras.ResultadoExclusaoBloqueioExtra.OK Then
                    MessageBox.Show(DLLSessao.TraduzPalavra("Impossível excluir este registro", False, False), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit For
                End If
            Next

            AtualizaGrade()

            Me.btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If

    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown

        ' The Delete key follows the same enabled state as the button, including the restriction
        ' set in Ajusta_tela.
        If Not Me.btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then btnEXCLUIR_Click(Nothing, Nothing)

    End Sub

End Class
