' Lists the scheduled runs of one kind of task in a grid and lets the user add, open, delete and
' search them. The task kind stored by Informa_Tipo drives the query in Atualiza_Grade and decides
' which buttons the user's restrictions allow, so it should be set before the form loads.
' Atualiza_Grade reads the rows, turns each one into a readable sentence in a second table bound
' to dgvGRADE, then AplicaFiltro hides rows that do not match the quick-search text. Adding and
' editing both pass the same task kind to frmAGENDA_TAREFAS_DADOS, and deleting reloads the grid
' afterwards.
Imports System.Text
Imports Galnelia.Comum

Public Class frmAGENDA_TAREFAS

    ''' <summary>
    ''' Task kind set by Informa_Tipo; it filters the query and is handed on to the detail form.
    ''' </summary>
    Private mTIPO_TAREFA As Comum.AgendaTarefas.TipoTarefa


    Private Sub Ajusta_Tela()

        Me.Top = 10
        Me.Left = 10


    End Sub


    ''' <summary>
    ''' Rebuilds the grid from scratch on every call, so it is used both on load and after
    ''' deletions.
    ''' </summary>
    Public Sub Atualiza_Grade()

        Dim Consulta As New Galnelia.Comum.Consultas(DLLSessao)
        Dim DtFonte As System.Data.DataTable
        Dim DtObj As System.Data.DataTable
        Dim TextoMontagem As New System.Text.StringBuilder
        Dim Descricao As New System.Text.StringBuilder

        DtFonte = New System.Data.DataTable
        DtObj = New DataTable

        Descricao = New System.Text.StringBuilder

        TextoMontagem.Append("SELECT id, tipo_tarefa, tipo_momento, data, hora, ultima_execucao")
        TextoMontagem.Append(" FROM agenda_tarefas")
        ' Only schedules of the current task kind are read.
        TextoMontagem.Append(" WHERE tipo_tarefa = " & mTIPO_TAREFA)

        DtFonte = Consulta.RetornaTabela(TextoMontagem.ToString, 0)

        ' Column order matters: the hidden id at index 0 is what the delete and double-click
        ' handlers read, the description is at 1 and the last run at 2.
        DtObj.Columns.Add("id")
        DtObj.Columns.Add("tarefas")
        DtObj.Columns.Add("ultima_execucao")

        For Each LinhaAtual As DataRow In DtFonte.Rows

            ' One builder is reused for all rows, so it is emptied before each row's description
            ' is built.
            Descricao.Length = 0

            ' A tipo_momento of 0, 1 or 2 gives daily, weekly or monthly; any other value adds no
            ' frequency word.
            Select Case LinhaAtual("tipo_momento")

                Case 0
                    Descricao.Append("Diariamente, ")
                Case 1
                    Descricao.Append("Semanalmente, ")
                Case 2
                    Descricao.Append("Mensalmente, ")

            End Select

            If IsDBNull(LinhaAtual("data")) = False Then

                Descricao.Append("a partir de ")

                ' Day, month and year are joined without zero padding, so day 5 of month 3 starts
                ' as "5/3/".
                Descricao.Append(CType(LinhaAtual("data"), DateTime).Day & "/" & CType(LinhaAtual("data"), DateTime).Month & "/" & CType(LinhaAtual("data"), DateTime).Year)

                Descricao.Append(", ")

            End If

            If IsDBNull(LinhaAtual("hora")) = False Then

                Descricao.Append("às ")

                Descricao.Append(LinhaAtual("hora"))

                Descricao.Append(", ")

            End If

            ' Every piece ends with ", ", so the last two characters are cut; for example
            ' "Semanalmente, às 08:00, " becomes "Semanalmente, às 08:00".
            DtObj.Rows.Add(LinhaAtual("id"), Descricao.Remove(Descricao.Length - 2, 2), LinhaAtual("ultima_execucao"))

        Next

        DtFonte.Dispose()


        With dgvGRADE

            ' Clearing the old columns lets the grid build its columns again from DtObj, so the
            ' index-based settings below match its three columns.
            .Columns.Clear()
            .DataSource = DtObj
            .Columns.Item(0).Visible = False
            .Columns.Item(1).HeaderText = "Tarefas"
            .Columns.Item(2).HeaderText = "Última Execução"
            .Columns.Item(1).Width = 500
            .Columns.Item(2).Width = 150


        End With

        ' The search text is applied again so a reload does not bring back rows the user had
        ' filtered out.
        AplicaFiltro()


    End Sub

    ''' <summary>
    ''' Stores the task kind, sets the title and enables include and delete only when the user has
    ''' no restriction for that screen and action; a kind not listed leaves the label and buttons
    ''' unchanged.
    ''' </summary>
    Public Sub Informa_Tipo(ByVal Tipo_Tarefa As Comum.AgendaTarefas.TipoTarefa)

        Dim Restricoes As New Comum.RestricoesCadastros(DLLSessao)

        mTIPO_TAREFA = Tipo_Tarefa

        Select Case mTIPO_TAREFA

            Case Comum.AgendaTarefas.TipoTarefa.ImportarPessoas
                Label2.Text = DLLSessao.TraduzPalavra("Importar Pessoas")
                ' VerificaRestricaoCadastro returns True when the action is restricted, so its
                ' result is negated to get the enabled state.
                btnINCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.AgendamentoDeImportacaoDePessoas, Comum.RestricoesCadastros.TiposAcao.Incluir)
                btnEXCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.AgendamentoDeImportacaoDePessoas, Comum.RestricoesCadastros.TiposAcao.Excluir)
            Case Comum.AgendaTarefas.TipoTarefa.GerarBackup
                Label2.Text = DLLSessao.TraduzPalavra("Gerar Backup")
                btnINCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.AgendamentoCopiaSeguranca, Comum.RestricoesCadastros.TiposAcao.Incluir)
                btnEXCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.AgendamentoCopiaSeguranca, Comum.RestricoesCadastros.TiposAcao.Excluir)
            Case Comum.AgendaTarefas.TipoTarefa.LimpezaDeBanco
                Label2.Text = DLLSessao.TraduzPalavra("Limpeza do Banco de Dados")
                btnINCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.AgendamentoLimpezaBancoDeDados, Comum.RestricoesCadastros.TiposAcao.Incluir)
                btnEXCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.AgendamentoLimpezaBancoDeDados, Comum.RestricoesCadastros.TiposAcao.Excluir)
            Case Comum.AgendaTarefas.TipoTarefa.GerarContasReceber
                Label2.Text = DLLSessao.TraduzPalavra("Gerar Contas a Receber")
                btnINCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.AgendamentoGerarContasReceber, Comum.RestricoesCadastros.TiposAcao.Incluir)
                btnEXCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.AgendamentoGerarContasReceber, Comum.RestricoesCadastros.TiposAcao.Excluir)

        End Select

    End Sub

    ''' <summary>
    ''' The task kind is passed before opening so the detail form creates a schedule of the same
    ''' kind.
    ''' </summary>
    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click

        Call frmAGENDA_TAREFAS_DADOS.Informa_Tipo(mTIPO_TAREFA)

        Call Abre_Form(frmAGENDA_TAREFAS_DADOS)

    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        ' Editing reuses the double-click path; passing Nothing works because that handler reads
        ' only dgvGRADE.CurrentRow.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        Dim Mensagem As String
        Dim msgDescAuxiliar As String
        Dim AgendaTarefas As Comum.AgendaTarefas

        Mensagem = ""

        ' Without a selection and a current row there is nothing to delete, so the user only hears
        ' a beep.
        If (dgvGRADE.SelectedRows.Count = 0) Or (dgvGRADE.CurrentRow Is Nothing) Then
            Beep()
            Exit Sub
        End If

        ' A single selection is named by its description from cell 1; several selections get a
        ' general question.
        If dgvGRADE.SelectedRows.Count = 1 Then
            Mensagem = "Deseja excluir o '" + dgvGRADE.SelectedRows(0).Cells.Item(1).Value.ToString + "' ? "
        Else
            Mensagem = "Deseja excluir todos os registros selecionados?"
        End If

        ' The deletion password is checked before the confirmation, and a failed check ends the
        ' handler.
        If Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) = False Then
            Exit Sub
        End If

        If MessageBox.Show(Mensagem, ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then

            Exit Sub

        End If

        Cursor.Current = Cursors.WaitCursor

        ' Disabling the button also makes dgvGRADE_KeyDown ignore the Delete key while rows are
        ' being removed.
        btnEXCLUIR.Enabled = False

        AgendaTarefas = New Comum.AgendaTarefas(DLLSessao)

        msgDescAuxiliar = ""

        ' Rows are deleted one by one by the id in hidden cell 0; the first not-found result is
        ' reported and stops the loop, and the grid is reloaded in every case.
        For Each Linha As DataGridViewRow In dgvGRADE.SelectedRows

            Select Case AgendaTarefas.ExcluirAgenda(CInt(Linha.Cells.Item(0).Value))

                Case Comum.AgendaTarefas.ResultadoExclusaoAgenda.RegistroNaoEncontrado
                    MsgBox("Registro não encontrado", MsgBoxStyle.Critical)
                    Exit For
                Case Comum.AgendaTarefas.ResultadoExclusaoAgenda.UsuarioNaoEncontrado
                    MsgBox("Usuário não encontrado", MsgBoxStyle.Critical)
                    Exit For

            End Select

        Next


        Call Atualiza_Grade()

        btnEXCLUIR.Enabled = True

        Cursor.Current = Cursors.Default


    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub frmAGENDA_TAREFAS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        GC.Collect()


    End Sub


    ''' <summary>
    ''' Places the form and fills the grid with a wait cursor shown.
    ''' </summary>
    Private Sub frmAGENDA_TAREFAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        Ajusta_Tela()
        Call Atualiza_Grade()

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Informa_Tipo runs before Abre_Form, and Carrega_dados runs after it, with the id from hidden
    ''' cell 0 of the current row.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        frmAGENDA_TAREFAS_DADOS.Informa_Tipo(mTIPO_TAREFA)

        Abre_Form(frmAGENDA_TAREFAS_DADOS)

        frmAGENDA_TAREFAS_DADOS.Carrega_dados(dgvGRADE.CurrentRow.Cells.Item(0).Value)

    End Sub


    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown

        ' The Delete key acts only while the delete button is enabled, so it follows the same
        ' restriction and the lock set during a deletion.
        If btnEXCLUIR.Enabled = False Then

        ElseIf e.KeyCode = Keys.Delete Then

            Call btnEXCLUIR_Click(Nothing, Nothing)

        End If

    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa

        AplicaFiltro()

    End Sub
    ''' <summary>
    ''' Case-insensitive substring search over every cell, the hidden id included; for example "men"
    ''' matches "Mensalmente, às 08:00". Empty text shows all rows.
    ''' </summary>
    Private Sub AplicaFiltro()

        Dim textoPesquisa As String = txtPESQUISA_RAPIDA.Text
        For Each linha As DataGridViewRow In dgvGRADE.Rows

            Dim Visivel As Boolean = False

            If String.IsNullOrEmpty(textoPesquisa) Then
                Visivel = True
            Else
                For Each coluna As DataGridViewCell In linha.Cells
                    If coluna.Value.ToString.ToUpper.Contains(textoPesquisa.ToUpper) Then
                        Visivel = True
                        Exit For
                    End If
                Next
            End If
            ' DataGridView does not allow the row holding the current cell to be hidden, so the
            ' current cell is cleared first.
            If Not Visivel AndAlso linha Is dgvGRADE.CurrentRow Then
                dgvGRADE.CurrentCell = Nothing
            End If
            linha.Visible = Visivel

        Next


    End Sub


End Class
