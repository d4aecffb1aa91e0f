Imports Galnelia.Comum

''' <summary>
''' Adds or edits a scheduled task of the type given by Informa_Tipo. xID_AGENDA = 0 adds; any
''' other value is the task loaded by Carrega_dados.
''' </summary>
Public Class frmAGENDA_TAREFAS_DADOS

    ''' <summary>
    ''' Stays 0 unless Carrega_dados finds the record, so a failed lookup leaves the form in add
    ''' mode; btnCONCLUIR_Click reads it to choose between IncluirAgenda and AlterarAgenda.
    ''' </summary>
    Public xID_AGENDA As Integer
    ''' <summary>
    ''' Set only by Informa_Tipo; EhBackup tests it to show the file controls, and btnCONCLUIR_Click
    ''' saves it as the task's TipoTarefa, so Informa_Tipo has to run before the user can save.
    ''' </summary>
    Private mTIPO_TAREFA As AgendaTarefas.TipoTarefa
    ''' <summary>
    ''' Copied from the loaded record and written back unchanged on save, so editing a task keeps
    ''' its last run; for a new task it keeps Date's default value.
    ''' </summary>
    Private mULTIMA_EXECUCAO As Date

    ''' <summary>
    ''' Sets the caption for the task type and shows the file controls only for a backup; a type not
    ''' listed in the Select leaves Label2 with its current text.
    ''' </summary>
    Public Sub Informa_Tipo(ByVal Tipo_Tarefa As AgendaTarefas.TipoTarefa)
        mTIPO_TAREFA = Tipo_Tarefa

        Select Case mTIPO_TAREFA
            Case AgendaTarefas.TipoTarefa.ImportarPessoas
                Label2.Text = DLLSessao.TraduzPalavra("Importar Pessoas")
            Case AgendaTarefas.TipoTarefa.GerarBackup
                Label2.Text = DLLSessao.TraduzPalavra("Gerar Backup")
            Case AgendaTarefas.TipoTarefa.LimpezaDeBanco
                Label2.Text = DLLSessao.TraduzPalavra("Limpeza do Banco de Dados")
            Case AgendaTarefas.TipoTarefa.GerarContasReceber
                Label2.Text = DLLSessao.TraduzPalavra("Gerar Contas a Receber")
            Case AgendaTarefas.TipoTarefa.AtualizacaoAutomatica
                Label2.Text = DLLSessao.TraduzPalavra("Atualização Automática")
            Case AgendaTarefas.TipoTarefa.EnvioAvisosEmail
                Label2.Text = DLLSessao.TraduzPalavra("Emails de Aviso")
        End Select

        ' For a backup the obs column holds the path of the file the task writes.
        lblOBS.Visible = EhBackup()
        txtOBS.Visible = EhBackup()
        btnSEL_ARQUIVO.Visible = EhBackup()
        chkBACKUP_REMOTO.Visible = EhBackup()
        ' The configured backup folder is filled in only when the field is empty, and
        ' Carrega_dados then overwrites txtOBS with the stored Obs, so an edited backup shows its
        ' saved path rather than the configured one.
        If EhBackup() AndAlso txtOBS.Text = "" Then txtOBS.Text = DLLSessao.LerConfig("BackupCaminho")
    End Sub

    Private Function EhBackup() As Boolean
        Return mTIPO_TAREFA = AgendaTarefas.TipoTarefa.GerarBackup
    End Function

    ''' <summary>
    ''' xID is converted with CInt, so it must hold a number; when LocalizarAgenda fails nothing on
    ''' the form changes and xID_AGENDA stays 0. Informa_Tipo is called from here, so an edit needs
    ''' no separate call.
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Object)
        Dim objAgenda As New AgendaTarefas(DLLSessao)
        Dim xAGENDA As New AgendaTarefas.stuAGENDA

        Cursor.Current = Cursors.WaitCursor

        If objAgenda.LocalizarAgenda(CInt(xID), xAGENDA) Then
            xID_AGENDA = xAGENDA.ID
            Informa_Tipo(xAGENDA.TipoTarefa)

            ' The stored TipoMomento is used as the list index, so the combo must already hold its
            ' three items, which the Load handler adds.
            cboMOMENTO.SelectedIndex = CInt(xAGENDA.TipoMomento)
            ' A blank date leaves the picker on its current value, because DateTimePicker does not
            ' accept Date's default value.
            If xAGENDA.Data <> Nothing Then dtpDATA.Value = xAGENDA.Data
            mskHORA.Text = xAGENDA.Hora
            txtOBS.Text = xAGENDA.Obs
            chkBACKUP_REMOTO.Checked = xAGENDA.BackupRemoto
            mULTIMA_EXECUCAO = xAGENDA.UltimaExecucao

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmAGENDA_TAREFAS_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The items are added only when the combo is empty, so a combo already filled is not filled a
    ''' second time; the window title is translated first and then gets the translated suffix.
    ''' </summary>
    Private Sub frmAGENDA_TAREFAS_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 30
        Me.Left = 110

        DLLSessao.TraduzTela(Me, Nothing)
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Agenda de Tarefas")

        ' The item order is the TipoMomento value stored in tipo_momento.
        If cboMOMENTO.Items.Count = 0 Then
            cboMOMENTO.Items.Add(DLLSessao.TraduzPalavra("Diariamente"))
            cboMOMENTO.Items.Add(DLLSessao.TraduzPalavra("Semanalmente"))
            cboMOMENTO.Items.Add(DLLSessao.TraduzPalavra("Mensalmente"))
            cboMOMENTO.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnSEL_ARQUIVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEL_ARQUIVO.Click
        Using DI As New System.Windows.Forms.SaveFileDialog
            DI.Filter = "Backups|*.bak|Todos os arquivos|*.*"
            ' The dialog only picks a path and writes nothing here, so choosing an existing file
            ' gives no overwrite prompt.
            DI.OverwritePrompt = False

            If DI.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtOBS.Text = DI.FileName
            End If
        End Using
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim objAgenda As New AgendaTarefas(DLLSessao)
        Dim xAGENDA As New AgendaTarefas.stuAGENDA
        Dim xResultado As AgendaTarefas.ResultadoGravacaoAgenda

        ' IsDate rejects text such as "25:00" or an unfilled mask, while "08:30" passes; the
        ' backup path is checked only after this test.
        If Not IsDate(mskHORA.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Hora") & "' " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
            mskHORA.Focus()
            Exit Sub
        End If

        If EhBackup() AndAlso txtOBS.Text.Trim = "" Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Arquivo") & "' " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
            txtOBS.Focus()
            Exit Sub
        End If

        xAGENDA.TipoTarefa = mTIPO_TAREFA
        xAGENDA.TipoMomento = CType(cboMOMENTO.SelectedIndex, AgendaTarefas.TipoMomento)
        xAGENDA.Data = dtpDATA.Value.Date
        xAGENDA.Hora = mskHORA.Text
        ' For types other than backup the path and remote flag are blanked, so values left in
        ' hidden controls are never saved.
        xAGENDA.Obs = If(EhBackup(), txtOBS.Text.Trim, "")
        xAGENDA.BackupRemoto = EhBackup() AndAlso chkBACKUP_REMOTO.Checked
        xAGENDA.UltimaExecucao = mULTIMA_EXECUCAO

        If xID_AGENDA = 0 Then
            xResultado = objAgenda.IncluirAgenda(xAGENDA)
        Else
            xResultado = objAgenda.AlterarAgenda(xID_AGENDA, xAGENDA)
        End If

        ' Only the error results keep the form open for correction; OK and any result not listed
        ' refresh the task list grid and close this form.
        Select Case xResultado
            Case AgendaTarefas.ResultadoGravacaoAgenda.HoraCarcsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Hora") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCrLf & vbCrLf & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                mskHORA.Focus()
            Case AgendaTarefas.ResultadoGravacaoAgenda.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
            Case AgendaTarefas.ResultadoGravacaoAgenda.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
            Case Else
                frmAGENDA_TAREFAS.Atualiza_Grade()
                Me.Close()
        End Select
    End Sub

End Class
