' A Windows Forms list screen for marital-status records. On load it positions and translates
' itself, enables the include and delete buttons according to the user's registration
' restrictions, and fills the grid from the estado_civil table ordered by description. A
' quick-search box filters the loaded table in memory through its DefaultView RowFilter, and each
' grid reload reapplies that filter. Double-click, the alter button and the include button open
' frmESTADOCIVIL_DADOS. The delete path checks the selection, asks for a password and a
' confirmation, deletes row by row, and then reloads the grid.
Imports Galnelia.Comum

Public Class frmESTADOCIVIL

    ''' <summary>
    ''' Forces a full garbage collection every time this form closes.
    ''' </summary>
    Private Sub frmESTADOCIVIL_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

#Region "FUNÇÕES"

    Private Sub frmESTADOCIVIL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Public Sub Ajusta_Tela()
        Me.Top = 10
        Me.Left = 10

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Estados Civis", False, False)

        ' Runs after translation, so Label2 starts 8 pixels past wherever Label1 ends; for
        ' example, Label1 at Left 12 with Width 60 puts Label2 at 80.
        Label2.Left = Label1.Left + Label1.Width + 8

        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        Dim cadRestricao As New Comum.RestricoesCadastros(DLLSessao)
        ' A restriction found for this user and screen disables the button. The alter button is
        ' not checked here.
        btnINCLUIR.Enabled = Not cadRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.EstadosCivis, Comum.RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not cadRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.EstadosCivis, Comum.RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub Atualiza_Grade()
        Dim consultas As New Consultas(DLLSessao)
        Dim sql As New Text.StringBuilder

        sql.Append("SELECT ID, descricao ")
        sql.Append("FROM estado_civil ")
        sql.Append("ORDER BY descricao")

        ' The columns are used by position: 0 is the hidden ID and 1 is descricao. Other handlers
        ' read Cells(0) as the ID and Cells(1) as the description, so the SELECT column order must
        ' stay as it is.
        dgvGRADE.DataSource = consultas.RetornaTabela(sql.ToString, 0, False)

        dgvGRADE.Columns(0).Visible = False
        dgvGRADE.Columns(1).HeaderText = "Descrição"
        dgvGRADE.Columns(1).Width = 380

        ' Reapplied so the text still in the quick-search box keeps filtering the freshly loaded
        ' table, including after deletions.
        AplicaFiltro()

        DLLSessao.TraduzGrid(dgvGRADE, False)
    End Sub

#End Region

#Region "EVENTOS"

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' The alter button calls this handler with Nothing arguments, so only CurrentRow is used
        ' and e is never read.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        ' The detail form is opened first and then loaded with the ID taken from the hidden column
        ' 0.
        Abre_Form(frmESTADOCIVIL_DADOS)
        frmESTADOCIVIL_DADOS.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim msg As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            ' With a single selection, the message names the selected row's description.
            msg = DLLSessao.TraduzPalavra("Deseja excluir o", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
        Else
            msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' The password is asked after the message is built but before the confirmation, and
        ' failing it ends the deletion with no prompt.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False
            Dim EstCivil As New Comum.EstadosCivis(DLLSessao)

            ' Rows are deleted one at a time. The first RegistrosEmPessoas result stops the loop,
            ' so rows already deleted stay deleted and the remaining selected rows are left
            ' untouched. Other results are not inspected.
            For Each linha As DataGridViewRow In dgvGRADE.SelectedRows
                Dim retorno As Comum.EstadosCivis.ResultadoExclusaoEstCivil = EstCivil.ExcluirEstadoCivil(CInt(linha.Cells(0).Value))

                If retorno = Comum.EstadosCivis.ResultadoExclusaoEstCivil.RegistrosEmPessoas Then
                    MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) & " " & DLLSessao.TraduzPalavra("estado civil", False, False) & ", " & DLLSessao.TraduzPalavra("pois há registros em", False, False) & " " & DLLSessao.TraduzPalavra("pessoas", False, False) & " " & DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Critical)
                    Exit For
                End If
            Next

            ' Reloads even when the loop stopped early, so the grid shows what was actually
            ' removed.
            Atualiza_Grade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmESTADOCIVIL_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' Delete only acts while the button is enabled, which excludes restricted users and the
        ' time a deletion is already running.
        If btnEXCLUIR.Enabled = False Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

#End Region

#Region "FILTRO"

    Private Sub AplicaFiltro()
        Dim dtLista As DataTable = CType(dgvGRADE.DataSource, DataTable)
        ' The cleaned text is placed inside the RowFilter expression, while the box keeps what
        ' the user typed.
        Dim sTexto As String = modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        ' Only String columns are searched, so the ID is never matched. Typing "sol" yields the
        ' filter descricao like '%sol%'. An empty box clears the filter.
        If Not String.IsNullOrEmpty(txtPESQUISA_RAPIDA.Text) Then
            Dim sb As New System.Text.StringBuilder

            For Each dc As DataColumn In dtLista.Columns
                If dc.DataType Is GetType(String) Then
                    If sb.Length > 0 Then sb.Append(" or ")
                    sb.Append(dc.ColumnName & " like '%" & sTexto & "%'")
                End If
            Next

            dtLista.DefaultView.RowFilter = sb.ToString
        Else
            dtLista.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dtLista
    End Sub

#End Region

End Class
