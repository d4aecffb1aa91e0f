' Shows the user list in a grid and lets the session user edit, add or delete users. On load the
' form positions itself, then sets the add and delete buttons from the user's admin flag and
' screen restrictions. Atualiza_Grade then fills the grid and ends by calling AplicaFiltro, so the
' quick-search text is reapplied after every reload, including the reload that follows a deletion.
' Editing uses the grid's current row and deleting uses its selected rows, and both refuse any row
' whose name contains "SYSTEM".
Imports Galnelia.Comum

Partial Public Class frmUSUARIOS
    Private Sub frmUSUARIOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub
    Private Sub frmUSUARIOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub
    Public Sub Ajusta_Tela()
        Me.Top = 10
        Me.Left = 10

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Usuários", False, False)

        ' Non-administrators get both buttons disabled. Administrators start with both enabled,
        ' and the restriction check below can then turn either one off.
        btnEXCLUIR.Enabled = DLLSessao.DadosUsuario.Administrador
        btnINCLUIR.Enabled = DLLSessao.DadosUsuario.Administrador

        If DLLSessao.DadosUsuario.Administrador Then

            Dim restricoesCadastros As New Galnelia.Comum.RestricoesCadastros(DLLSessao)

            ' A True result from VerificaRestricaoCadastro for the Usuarios screen and the given
            ' action disables that button.
            btnINCLUIR.Enabled = Not restricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.Usuarios, Galnelia.Comum.RestricoesCadastros.TiposAcao.Incluir)
            btnEXCLUIR.Enabled = Not restricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.Usuarios, Galnelia.Comum.RestricoesCadastros.TiposAcao.Excluir)

        End If

    End Sub
    Public Sub Atualiza_Grade()
        Dim objCMD As New Galnelia.Comum.Consultas(DLLSessao)
        Dim xSelect As New System.Text.StringBuilder

        xSelect.Append("SELECT id, nome, administrador, ultimo_login FROM usuarios ")
        ' The row with id 1 is always hidden. A non-administrator with ID 7 gets "... where id <>
        ' 1 and ID = 7 ORDER BY nome", so only their own row is listed.
        xSelect.Append(" where id <> 1 ")
        If Not DLLSessao.DadosUsuario.Administrador Then xSelect.Append("and ID = " & DLLSessao.DadosUsuario.ID)
        xSelect.Append(" ORDER BY nome")

        ' Clearing first removes the checkbox column added by an earlier reload, so repeated calls
        ' don't stack extra columns.
        Me.dgvGRADE.Columns.Clear()
        Me.dgvGRADE.DataSource = objCMD.RetornaTabela(xSelect.ToString, 0, _
                                                                False)

        ' Indexes 0 to 3 follow the SELECT order id, nome, administrador, ultimo_login, so
        ' reordering the query means updating these lines and the Cells indexes used elsewhere.
        Me.dgvGRADE.Columns.Item(0).Visible = False
        Me.dgvGRADE.Columns.Item(1).HeaderText = "Nome"
        Me.dgvGRADE.Columns.Item(2).HeaderText = "Admin"
        Me.dgvGRADE.Columns.Item(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.dgvGRADE.Columns.Item(3).HeaderText = "Último Login"

        Me.dgvGRADE.Columns(1).Width = 250
        Me.dgvGRADE.Columns(2).Width = 80
        Me.dgvGRADE.Columns(3).Width = 150

        If (DLLSessao.TipoBancoDeDados = Galnelia.Comum.TiposBancoDeDados.SqlServer) Or _
           (DLLSessao.TipoBancoDeDados = Galnelia.Comum.TiposBancoDeDados.FirebirdServer) Or _
           (DLLSessao.TipoBancoDeDados = Galnelia.Comum.TiposBancoDeDados.FirebirdServer) Then
            ' Substitui o CheckBoxColumn para o colocado pela interface do Linear das versões antigas
            Dim coluna As New DataGridViewCheckBoxColumn
            ' Binds the new column to the same field, so it shows the administrador value as a
            ' checkbox.
            coluna.DataPropertyName = "administrador"

            With coluna
                .HeaderText = Me.dgvGRADE.Columns("administrador").HeaderText
                .Width = Me.dgvGRADE.Columns("administrador").Width
                ' Columns.Add appends at the end, so copying DisplayIndex places the checkbox
                ' where the generated column was.
                .DisplayIndex = Me.dgvGRADE.Columns("administrador").DisplayIndex
                .HeaderCell.Style.Alignment = Me.dgvGRADE.Columns("administrador").HeaderCell.Style.Alignment
            End With


            Me.dgvGRADE.Columns.Add(coluna)
            Me.dgvGRADE.Columns("administrador").Visible = False

        End If

        ' Aplica o filtro do textbox de pesquisa
        AplicaFiltro()

    End Sub
    ''' <summary>
    ''' btnALTERAR_Click also calls this handler with Nothing arguments, which works because only
    ''' CurrentRow is read.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        ' The match ignores case and can occur anywhere in the name, so "system" or "xSystem1" is
        ' also blocked.
        If dgvGRADE.CurrentRow.Cells(1).Value.ToString.IndexOf("SYSTEM", StringComparison.CurrentCultureIgnoreCase) <> -1 Then
            MessageBox.Show("Não é possível alterar dados deste usuário", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Abre_Form(frmUSUARIOS_DADOS)
        ' The id comes from the hidden column 0. The add button opens the same form without this
        ' call.
        frmUSUARIOS_DADOS.Carrega_dados(dgvGRADE.CurrentRow.Cells(0).Value)
    End Sub
    Private Sub btnINCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmUSUARIOS_DADOS)
    End Sub
    Private Sub btnEXCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim xMsg As String = ""

        ' With no selection the handler beeps and stops. With one row the prompt names that user,
        ' and with several it asks generically.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        Else
            If dgvGRADE.SelectedRows.Count = 1 Then
                xMsg = "Deseja excluir o '" & dgvGRADE.SelectedRows(0).Cells(1).Value.ToString & "' ? "
            Else
                xMsg = "Deseja excluir todos os registros selecionados?"
            End If
        End If

        ' The password check runs before the Yes/No confirmation, and failing either one ends the
        ' handler with nothing deleted.
        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(xMsg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        btnEXCLUIR.Enabled = False

        Dim usuarios As New Galnelia.Comum.Usuarios(DLLSessao)
        Dim resultado As Galnelia.Comum.Usuarios.ResultadoExclusaoUsuario
        Dim DGVR As DataGridViewRow

        ' The loop stops at the first SYSTEM row or at any of the four listed failure results.
        ' Rows deleted before the stop stay deleted, and any other result moves on to the next
        ' row.
        For Each DGVR In dgvGRADE.SelectedRows

            If DGVR.Cells(1).Value.ToString.IndexOf("SYSTEM", StringComparison.CurrentCultureIgnoreCase) <> -1 Then
                MessageBox.Show("Não é possível excluir este usuário", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For
            End If

            resultado = usuarios.ExcluirUsuario(DGVR.Cells(0).Value)

            Select Case resultado
                Case Galnelia.Comum.Usuarios.ResultadoExclusaoUsuario.RegistroNaoEncontrado
                    MessageBox.Show("Registro não encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit For
                Case Galnelia.Comum.Usuarios.ResultadoExclusaoUsuario.RegistrosRelacionados
                    MessageBox.Show("Não foi possível excluir este usuário pois ele executou operações no sistema", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit For
                Case Galnelia.Comum.Usuarios.ResultadoExclusaoUsuario.UsuarioNaoEncontrado
                    MessageBox.Show("Usuário não encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit For
                Case Galnelia.Comum.Usuarios.ResultadoExclusaoUsuario.RegistrosEmConfigAutoAtendimento
                    MessageBox.Show("Não foi possível excluir este usuário, pois existem registros dele nas configurações de auto atendimento", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit For
            End Select

        Next

        ' The grid is reloaded whatever the loop's outcome, so deleted rows disappear and the
        ' search filter is applied again.
        Atualiza_Grade()
        btnEXCLUIR.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub btnALTERAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub
    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub
    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key honours the same enabled state that Ajusta_Tela set on the button.
        If btnEXCLUIR.Enabled = False Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub
    ''' <summary>
    ''' Builds a RowFilter that ORs a LIKE test over every String column of the bound table. For
    ''' example, "ana" with string column nome gives "nome like '%ana%'", and a second string column
    ''' adds " or col like '%ana%'". This assumes the DataSource is the DataTable set by
    ''' Atualiza_Grade.
    ''' </summary>
    Private Sub AplicaFiltro()
        Dim dt As DataTable = dgvGRADE.DataSource

        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        ' Empty corrected text clears the filter so that every loaded row is shown.
        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim sb As New System.Text.StringBuilder

            Dim coluna As DataColumn
            For Each coluna In dt.Columns
                If coluna.DataType Is GetType(String) Then
                    If sb.Length > 0 Then sb.Append(" or ")
                    sb.Append(coluna.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            dt.DefaultView.RowFilter = sb.ToString
        Else
            dt.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dt
    End Sub
End Class
