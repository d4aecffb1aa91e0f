Imports System.Text
Imports Galnelia.Comum

Public Class frmMENSAGENS_USUARIOS

    Private Sub frmMENSAGENS_USUARIOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmMENSAGENS_USUARIOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens at a fixed spot, 10 pixels from the top and left, each time it loads.
        Me.Location = New System.Drawing.Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        AtualizaGrade()
    End Sub

    ' **** MESSAGES RECEIVED BY THE CURRENT USER, NEWEST FIRST ****
    Public Sub AtualizaGrade()
        ' Rebuilt on every call, so AtualizaGrade can be called again from outside to refresh the
        ' list with the same columns and formatting.
        Dim consulta As New Consultas(DLLSessao)
        Dim SQL As New StringBuilder

        SQL.Append("select m.id, m.data, u.nome as remetente, m.assunto, m.lido ")
        ' The left join keeps messages whose sender has no matching user row. Those rows still
        ' appear, with an empty Remetente.
        SQL.Append("from usuarios_mensagens m left join usuarios u on u.id = m.remetente_id ")
        SQL.Append("where m.destino_id = @pdestino order by m.data desc")

        consulta.PreparaSelectComando(SQL.ToString)
        ' Binding the destination to the logged-in user's ID limits the grid to that user's own
        ' inbox.
        consulta.Insere_Parametro("@pdestino", DLLSessao.DadosUsuario.ID, Galnelia.DBA.TiposCampos.Inteiro)

        dgvGRADE.DataSource = consulta.RetornaSelectComando()

        ' The indexes follow the order of the select: id, data, remetente, assunto, lido.
        With dgvGRADE
            .Columns(0).Visible = False
            .Columns(4).Visible = False
            .Columns(1).HeaderText = "Data"
            .Columns(1).Width = 120
            .Columns(2).HeaderText = "Remetente"
            .Columns(2).Width = 150
            .Columns(3).HeaderText = "Assunto"
            .Columns(3).Width = 260
        End With

        ' Unread ones are in bold.
        For Each row As DataGridViewRow In dgvGRADE.Rows
            ' Only rows whose lido value is false get bold. Read rows keep the grid's normal font.
            If Not CBool(row.Cells(4).Value) Then
                row.DefaultCellStyle.Font = New Font(dgvGRADE.Font, FontStyle.Bold)
            End If
        Next

        DLLSessao.TraduzGrid(dgvGRADE, False)

        ' Responder needs a selected message, so it is enabled only when at least one row exists.
        ' With no rows, the text box is cleared so an earlier message's text does not stay on
        ' screen.
        btnRESPONDER.Enabled = (dgvGRADE.Rows.Count > 0)
        If dgvGRADE.Rows.Count = 0 Then txtTEXTO.Clear()
    End Sub

    ' **** SHOWS THE TEXT OF THE CHOSEN MESSAGE AND MARKS IT AS READ ****
    Private Sub dgvGRADE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellClick
        If dgvGRADE.CurrentRow Is Nothing Then Exit Sub

        Dim msgs As New UsuariosMensagens(DLLSessao)
        Dim msg As New UsuariosMensagens.stUsuarioMensagem
        ' The hidden column 0 holds the message id from the select.
        Dim id As Integer = CInt(dgvGRADE.CurrentRow.Cells(0).Value)

        ' The text box is updated only when the lookup returns True. Otherwise it keeps whatever
        ' it showed before.
        If msgs.LocalizarMensagem(id, msg) Then
            txtTEXTO.Text = msg.Texto

            ' Only unread messages are marked in the database. The row drops back to the grid's
            ' plain font, so bold disappears without reloading the grid.
            If Not msg.Lido Then
                msgs.MarcarLido(id)
                dgvGRADE.CurrentRow.DefaultCellStyle.Font = dgvGRADE.Font
            End If
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        ' A new message opens the data form without an id.
        Abre_Form(New frmMENSAGENS_USUARIOS_DADOS)
    End Sub

    Private Sub btnRESPONDER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRESPONDER.Click
        If dgvGRADE.CurrentRow Is Nothing Then Exit Sub

        Dim form As New frmMENSAGENS_USUARIOS_DADOS
        ' The data form receives the selected message's id before it is shown.
        form.InformaID(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
        Abre_Form(form)
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' A double-click acts like Responder. The handler ignores sender and e, so Nothing is
        ' passed for both.
        btnRESPONDER_Click(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
