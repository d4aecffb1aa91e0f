Imports Galnelia.Comum

''' <summary>
''' Query of the information log (table logs) by user and period, and deletion of the records up to
''' a date (administrators only).
''' </summary>
Public Class frmLOG

    Private Sub frmLOG_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmLOG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        Me.Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        EncheCombos()

        dtpINICIO.Value = Today.AddDays(-7)
        dtpFIM.Value = Today
        dtpLIMITE.Value = Today.AddMonths(-1)
        ' Applies the check box's current state to the two pickers at load.
        chkPERIODO_CheckedChanged(Nothing, Nothing)

        ' ExcluirLogs refuses non-administrators, so the buttons are not offered to them.
        btnEXCLUIR.Enabled = DLLSessao.DadosUsuario.Administrador
        ' The limit picker is usable only when deletion is.
        dtpLIMITE.Enabled = btnEXCLUIR.Enabled

        Atualiza_Grade()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub EncheCombos()
        Dim objCon As New Consultas(DLLSessao)
        Dim dt As DataTable = objCon.RetornaTabela("select id, nome from usuarios order by nome", 0, False)
        Dim linha As DataRow = dt.NewRow

        ' Id 0 lists every user's entries.
        linha("id") = 0
        linha("nome") = DLLSessao.TraduzPalavra("Todos")
        ' Placed first and selected, so the grid starts with every user.
        dt.Rows.InsertAt(linha, 0)

        With cboUSUARIO
            .DisplayMember = "nome"
            .ValueMember = "id"
            .DataSource = dt
            .SelectedIndex = 0
        End With
    End Sub

    Public Sub Atualiza_Grade()
        Dim objLogs As New LogsDeInformacoes(DLLSessao)
        Dim UsuarioID As Integer = 0
        ' Both stay at Date's default value when the period box is off.
        Dim Inicio As Date = Nothing
        Dim Fim As Date = Nothing

        If cboUSUARIO.SelectedIndex > 0 Then UsuarioID = CInt(cboUSUARIO.SelectedValue)

        If chkPERIODO.Checked Then
            Inicio = dtpINICIO.Value.Date
            ' The end day is included up to its last second.
            Fim = dtpFIM.Value.Date.AddDays(1).AddSeconds(-1)
        End If

        With dgvGRADE
            .DataSource = objLogs.RetornaTabelaLogs(UsuarioID, "data_hora DESC", CInt(nudMAXIMO.Value), Inicio, Fim)
            ' The columns are looked up by name after binding; if the returned table lacks one,
            ' Columns returns Nothing and the line throws.
            .Columns("nome").HeaderText = "Usuário"
            .Columns("nome").Width = 130
            .Columns("descricao").HeaderText = "Ação"
            .Columns("descricao").Width = 250
            .Columns("obs").HeaderText = "Observação"
            .Columns("obs").Width = 200
            .Columns("data_hora").HeaderText = "Data/Hora"
            .Columns("data_hora").Width = 130
        End With
        DLLSessao.TraduzGrid(dgvGRADE)
    End Sub

    Private Sub chkPERIODO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPERIODO.CheckedChanged
        dtpINICIO.Enabled = chkPERIODO.Checked
        dtpFIM.Enabled = chkPERIODO.Checked
    End Sub

    Private Sub btnPESQUISAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPESQUISAR.Click
        If chkPERIODO.Checked AndAlso dtpFIM.Value.Date < dtpINICIO.Value.Date Then
            MsgBox(DLLSessao.TraduzPalavra("A data final deve ser maior ou igual à data inicial"), MsgBoxStyle.Exclamation)
            dtpFIM.Focus()
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim objLogs As New LogsDeInformacoes(DLLSessao)
        Dim UsuarioID As Integer = 0
        ' Covers the whole limit day: day D becomes D at 23:59:59.
        Dim Limite As Date = dtpLIMITE.Value.Date.AddDays(1).AddSeconds(-1)

        If cboUSUARIO.SelectedIndex > 0 Then UsuarioID = CInt(cboUSUARIO.SelectedValue)

        ' The password comes before the confirmation, and either refusal stops with nothing
        ' deleted.
        If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MsgBox(DLLSessao.TraduzPalavra("Deseja excluir os registros do log até") & " " & dtpLIMITE.Value.ToShortDateString & " (" & cboUSUARIO.Text & ")?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        If objLogs.ExcluirLogs(Limite, UsuarioID) Then
            MsgBox(DLLSessao.TraduzPalavra("Registros excluídos com êxito"), MsgBoxStyle.Information)
        Else
            MsgBox(DLLSessao.TraduzPalavra("Nenhum registro foi excluído"), MsgBoxStyle.Exclamation)
        End If
        ' The grid is reloaded whether or not anything was deleted.
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
