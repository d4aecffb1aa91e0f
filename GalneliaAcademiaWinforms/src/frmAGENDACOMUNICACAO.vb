' Shows the communication schedule entries from AGENDA_COMUNICACAO in a grid, turning each entry's
' frequency code and flags into one readable sentence. Loading places the form, sets the Include
' and Delete buttons from the user's restrictions, then fills the grid. Every refill ends by
' reapplying the quick-search filter. Double-click and Alter both open frmAGENDACOMUNICACAO_DADOS
' for the ID in the hidden first column. Deletion checks a password, asks for confirmation,
' deletes each selected entry and rebuilds the grid.
Imports Galnelia.Comum

Public Class frmAGENDACOMUNICACAO


    Private Sub frmAGENDACOMUNICACAO_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Ajusta_Tela()
        Me.Top = 10
        Me.Left = 10

        'Permissões
        Dim RestricoesCadastros As New Galnelia.Comum.RestricoesCadastros(DLLSessao)
        ' A True result from VerificaRestricaoCadastro disables the button, so each action stays
        ' available unless the check reports a restriction for it.
        btnINCLUIR.Enabled = Not RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.AgendamentoDeComunicacao, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.AgendamentoDeComunicacao, RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    Public Sub Atualiza_Grade()
        Dim Consultas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim DataTable As New Data.DataTable
        Dim sToString As New Text.StringBuilder
        Dim SQL As String
        Dim AgendaComunicacao As New Galnelia.Comum.AgendaComunicacao(DLLSessao)
        Dim ultimaExecucao As String

        With dgvGRADE
            ' The loop reads fields by position: 1 is TAREFA, 2 to 5 are the send flags, 6 is
            ' receive records, 7 is ultima_execucao, and 8 and 9 are the biometric flags.
            ' Reordering this SELECT changes the descriptions.
            SQL = "SELECT ID,TAREFA, ENVIAR_DATA,ENVIAR_PESSOAS, ENVIAR_HORARIOS, ENVIAR_ACIONAMENTOS, RECEBER_REGISTROS, ultima_execucao, enviar_digitais, receber_digitais FROM AGENDA_COMUNICACAO ORDER BY ID"
            DataTable = Consultas.RetornaTabela(SQL, 0, False)
            ' Columns and rows are cleared so each call rebuilds the grid from scratch with three
            ' columns: hidden id, description and last execution.
            .Columns.Clear()
            .Rows.Clear()
            .Columns.Add("id", "ID")
            .Columns.Add("tarefa", "Tarefas")
            .Columns.Add("ultimo", "Ultima Execução")

            For Each DataRow As Data.DataRow In DataTable.Rows
                ' The shared builder is emptied so each row starts its own sentence.
                sToString.Length = 0
                ' Codes 0 to 4 set the frequency prefix. Any other code adds nothing.
                Select Case CInt(DataRow(1))
                    Case 0 'diariamente
                        sToString.Append("Diariamente, ")
                    Case 1 'semanalmente
                        sToString.Append("Semanalmente, ")
                    Case 2 'mensalmente
                        sToString.Append("Mensalmente, ")
                    Case 3 'ao entrar no sistema
                        sToString.Append("Ao entrar no sistema, ")
                    Case 4 'ao fechar o sistema
                        sToString.Append("Ao fechar o sistema, ")
                End Select
                ' "enviar " is written once before the first send item. For example, TAREFA 1 with
                ' flags 2 and 4 builds "Semanalmente, enviar data e hora, horários, ".
                If CBool(DataRow(2)) Or CBool(DataRow(3)) Or CBool(DataRow(4)) Or CBool(DataRow(5)) Then
                    sToString.Append("enviar ")
                End If
                If DataRow(2) Then
                    sToString.Append("data e hora, ")
                End If
                If DataRow(3) Then
                    sToString.Append("lista de acesso, ")
                End If
                If DataRow(4) Then
                    sToString.Append("horários, ")
                End If
                If DataRow(5) Then
                    sToString.Append("acionamentos, ")
                End If
                If DataRow(6) Then
                    sToString.Append("receber registros, ")
                End If
                ' The biometric fragments carry their own verb, so the "enviar " prefix above does
                ' not depend on them.
                If DataRow(8) Then
                    sToString.Append("enviar biometrias, ")
                End If
                If DataRow(9) Then
                    sToString.Append("receber biometrias, ")
                End If

                ' A null last execution shows as blank. Any other value is shown as day/month/year
                ' with a 24-hour time.
                If IsDBNull(DataRow(7)) Then
                    ultimaExecucao = ""
                Else
                    'formata a ultima execucao
                    ultimaExecucao = CType(DataRow(7), DateTime).ToString("dd/MM/yyyy HH:mm:ss")
                End If


                ' Every fragment ends in ", ", so dropping the last two characters removes the
                ' trailing separator: the example above becomes "Semanalmente, enviar data e hora,
                ' horários". The builder must hold at least two characters here, which is true
                ' whenever the code is 0 to 4 or any flag is set.
                sToString.Remove(sToString.Length - 2, 2)

                ' The ID goes into column 0, where the double-click and delete handlers read it.
                .Rows.Add({DataRow(0), sToString.ToString, ultimaExecucao})
            Next
            .Columns(0).Visible = False
            .Columns(1).Width = 380
            .Columns(2).Width = 200

        End With
        ' Rebuilt rows start visible, so the current search text is applied again.
        AplicaFiltro()
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            ' The detail form is opened first and then given the selected ID to load. Alter calls
            ' this handler with Nothing arguments, which the body never reads.
            Call Abre_Form(frmAGENDACOMUNICACAO_DADOS)
            frmAGENDACOMUNICACAO_DADOS.Carrega_dados(dgvGRADE.CurrentRow.Cells(0).Value)
        End If
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim mensagem As String = ""
        Dim Retornos As AgendaComunicacao.ResultadoExclusaoAgendaCom
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
        Else
            If dgvGRADE.SelectedRows.Count = 1 Then
                mensagem = "Tem certeza que deseja excluir este agendamento?"
            Else
                mensagem = "Deseja excluir todos os registros selecionados?"
            End If

            ' A failed password check leaves before the confirmation and deletes nothing.
            If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then Exit Sub

            If MessageBox.Show(mensagem, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                ' Disabling the button also blocks the Delete key handler, which checks Enabled,
                ' while the loop runs.
                btnEXCLUIR.Enabled = False
                Dim AgendaComunicacao As New AgendaComunicacao(DLLSessao)
                Retornos = Nothing

                ' Entries are deleted one by one by ID. The first "record not found" or "user not
                ' found" result shows an error and stops the rest, and earlier deletions remain.
                ' Other results continue silently.
                For Each DataGridViewRow As DataGridViewRow In dgvGRADE.SelectedRows
                    Retornos = AgendaComunicacao.ExcluirAgendaCom(DataGridViewRow.Cells(0).Value)
                    Select Case Retornos
                        Case AgendaComunicacao.ResultadoExclusaoAgendaCom.RegistroNaoEncontrado
                            MessageBox.Show("Registro não encontrado", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                        Case AgendaComunicacao.ResultadoExclusaoAgendaCom.UsuarioNaoEncontrado
                            MessageBox.Show("Usuário não encontrado", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                    End Select
                Next

                ' The grid is rebuilt whether the loop finished or stopped early.
                Atualiza_Grade()
                btnEXCLUIR.Enabled = True
                Cursor.Current = Cursors.Default
            End If

        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        ' Include opens the detail form without loading any ID.
        Call Abre_Form(frmAGENDACOMUNICACAO_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The Delete key works only while deletion is allowed for this user.
        If Not btnEXCLUIR.Enabled Then Exit Sub
        If e.KeyCode = Keys.Delete Then btnEXCLUIR_Click(Nothing, Nothing)
    End Sub

    ' rotina de pesquisa rápida
    Private Sub txtPESQUISA_RAPIDA_Pesquisa(sender As Object, e As EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        Dim textoPesquisa As String = txtPESQUISA_RAPIDA.Text
        For Each row As DataGridViewRow In dgvGRADE.Rows
            Dim visible As Boolean = False

            ' An empty search shows every row.
            If String.IsNullOrEmpty(textoPesquisa) Then
                visible = True
            Else
                For Each cell As DataGridViewCell In row.Cells
                    ' The match is a case-insensitive substring test over every cell, including
                    ' the hidden ID. The first matching cell makes the row visible.
                    If cell.Value.ToString.ToUpper().Contains(textoPesquisa.ToUpper()) Then
                        visible = True
                        Exit For
                    End If
                Next
            End If

            row.Visible = visible
        Next
    End Sub
End Class
