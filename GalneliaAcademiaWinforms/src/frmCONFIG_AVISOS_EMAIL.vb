Imports Galnelia.Academia
Imports Galnelia.Comum

''' <summary>
''' E-mail notices (overdue payments and people without access). The settings are kept in the
''' obs field of the scheduled task EnvioAvisosEmail, which the Task Manager runs.
''' </summary>
Public Class frmCONFIG_AVISOS_EMAIL

    ''' <summary>
    ''' Zero while no e-mail notice task has been found. RecebeDados sets it from the table, and
    ''' btnCONCLUIR_Click uses it to choose between inserting and changing the task.
    ''' </summary>
    Private xID_AGENDA As Integer = 0
    ''' <summary>
    ''' Kept from loading to saving, so any task fields this screen does not set are written back as
    ''' they were loaded.
    ''' </summary>
    Private xAGENDA As AgendaTarefas.stuAGENDA

    Private Sub frmCONFIG_AVISOS_EMAIL_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONFIG_AVISOS_EMAIL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' The item order is the TipoMomento value stored in tipo_momento.
        cboMOMENTO.Items.Add(DLLSessao.TraduzPalavra("Diariamente"))
        cboMOMENTO.Items.Add(DLLSessao.TraduzPalavra("Semanalmente"))
        cboMOMENTO.Items.Add(DLLSessao.TraduzPalavra("Mensalmente"))
        ' These are the defaults for when no task is stored yet. RecebeDados runs after them and
        ' replaces them with the stored values.
        cboMOMENTO.SelectedIndex = 0
        dtpDATA.Value = Today
        mskHORA.Text = "08:00"

        RecebeDados()
    End Sub

    Private Sub RecebeDados()
        Dim objCon As New Consultas(DLLSessao)
        Dim objAvisos As New AvisosEmail(DLLSessao)
        Dim Configs As AvisosEmail.stConfigAvisosEmail

        ' A new structure, so that when no task is found the settings are read from its default
        ' Obs and the boxes show what StringToConfigs gives for it.
        xAGENDA = New AgendaTarefas.stuAGENDA

        ' One scheduled task holds the e-mail notice settings.
        Using dt As DataTable = objCon.RetornaTabela("select id from agenda_tarefas where tipo_tarefa = " & CInt(AgendaTarefas.TipoTarefa.EnvioAvisosEmail).ToString & " order by id", 1, False)
            If dt.Rows.Count > 0 Then xID_AGENDA = CInt(dt.Rows(0)("id"))
        End Using

        ' The lookup runs only when an id was found. If it is skipped or fails, moment, date and
        ' time keep the defaults set in Load.
        If xID_AGENDA <> 0 AndAlso New AgendaTarefas(DLLSessao).LocalizarAgenda(xID_AGENDA, xAGENDA) Then
            ' The stored moment is used directly as the list position, so a value outside the
            ' three items makes SelectedIndex throw.
            cboMOMENTO.SelectedIndex = CInt(xAGENDA.TipoMomento)
            ' An unset date, which is the default Date value, leaves today in the picker, and an
            ' empty time likewise keeps 08:00.
            If xAGENDA.Data <> Nothing Then dtpDATA.Value = xAGENDA.Data
            If Not String.IsNullOrEmpty(xAGENDA.Hora) Then mskHORA.Text = xAGENDA.Hora
        End If

        Configs = objAvisos.StringToConfigs(xAGENDA.Obs)

        chkATRASO.Checked = Configs.EnviarAtrasoPagto
        ' A day count of zero or less is shown as an empty box rather than as 0.
        txtATRASO_DIAS.Text = If(Configs.AtrasoPagtoNumDias > 0, Configs.AtrasoPagtoNumDias.ToString, "")
        txtATRASO_ASSUNTO.Text = Configs.AtrasoPagtoAssunto
        txtATRASO_TEXTO.Text = Configs.AtrasoPagtoTexto
        chkSEM_ACESSO.Checked = Configs.EnviarSemAcesso
        txtSEM_ACESSO_DIAS.Text = If(Configs.SemAcessoNumDias > 0, Configs.SemAcessoNumDias.ToString, "")
        txtSEM_ACESSO_ASSUNTO.Text = Configs.SemAcessoAssunto
        txtSEM_ACESSO_TEXTO.Text = Configs.SemAcessoTexto
    End Sub

    ''' <summary>
    ''' Reads the screen into the structure and checks it; False after showing the message of the
    ''' first failing field.
    ''' </summary>
    Private Function ConsisteDados(ByRef Configs As AvisosEmail.stConfigAvisosEmail) As Boolean
        Dim objAvisos As New AvisosEmail(DLLSessao)

        Configs.EnviarAtrasoPagto = chkATRASO.Checked
        ' TryParse writes 0 when the text is empty or not a whole number, so "" and "3d" both give
        ' 0 while "7" gives 7. The library's check then sees 0 and can report the count as
        ' invalid.
        Integer.TryParse(txtATRASO_DIAS.Text, Configs.AtrasoPagtoNumDias)
        Configs.AtrasoPagtoAssunto = txtATRASO_ASSUNTO.Text
        Configs.AtrasoPagtoTexto = txtATRASO_TEXTO.Text
        Configs.EnviarSemAcesso = chkSEM_ACESSO.Checked
        Integer.TryParse(txtSEM_ACESSO_DIAS.Text, Configs.SemAcessoNumDias)
        Configs.SemAcessoAssunto = txtSEM_ACESSO_ASSUNTO.Text
        Configs.SemAcessoTexto = txtSEM_ACESSO_TEXTO.Text

        ' The library checks the filled structure and returns a single result, so one message at
        ' most is shown per attempt.
        Select Case objAvisos.ChecaDados(Configs)
            Case AvisosEmail.ResultadoGravacaoConfigs.AtrasoPagtoNumDiasInvalido
                Mensagem("Preencha a quantidade de dias corretamente", txtATRASO_DIAS)
            Case AvisosEmail.ResultadoGravacaoConfigs.AtrasoPagtoAssuntoVazio
                Mensagem("Preencha o campo 'Assunto'", txtATRASO_ASSUNTO)
            Case AvisosEmail.ResultadoGravacaoConfigs.AtrasoPagtoAssuntoCaracsInvalidos
                Mensagem("O campo 'Assunto' possui caracteres inválidos", txtATRASO_ASSUNTO)
            Case AvisosEmail.ResultadoGravacaoConfigs.AtrasoPagtoTextoVazio
                Mensagem("Preencha o campo 'Texto'", txtATRASO_TEXTO)
            Case AvisosEmail.ResultadoGravacaoConfigs.AtrasoPagtoTextoCaracsInvalidos
                Mensagem("O campo 'Texto' possui caracteres inválidos", txtATRASO_TEXTO)
            Case AvisosEmail.ResultadoGravacaoConfigs.SemAcessoNumDiasInvalido
                Mensagem("Preencha a quantidade de dias corretamente", txtSEM_ACESSO_DIAS)
            Case AvisosEmail.ResultadoGravacaoConfigs.SemAcessoAssuntoVazio
                Mensagem("Preencha o campo 'Assunto'", txtSEM_ACESSO_ASSUNTO)
            Case AvisosEmail.ResultadoGravacaoConfigs.SemAcessoAssuntoCaracsInvalidos
                Mensagem("O campo 'Assunto' possui caracteres inválidos", txtSEM_ACESSO_ASSUNTO)
            Case AvisosEmail.ResultadoGravacaoConfigs.SemAcessoTextoVazio
                Mensagem("Preencha o campo 'Texto'", txtSEM_ACESSO_TEXTO)
            Case AvisosEmail.ResultadoGravacaoConfigs.SemAcessoTextoCaracsInvalidos
                Mensagem("O campo 'Texto' possui caracteres inválidos", txtSEM_ACESSO_TEXTO)
            Case Else
                Return True
        End Select

        Return False
    End Function

    ''' <summary>
    ''' Translates the text before showing it and puts the focus on the field that needs correcting.
    ''' </summary>
    Private Sub Mensagem(ByVal Texto As String, ByVal Campo As Control)
        MsgBox(DLLSessao.TraduzPalavra(Texto), MsgBoxStyle.Exclamation)
        Campo.Focus()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim objAvisos As New AvisosEmail(DLLSessao)
        Dim objAgenda As New AgendaTarefas(DLLSessao)
        Dim Configs As New AvisosEmail.stConfigAvisosEmail
        Dim xResultado As AgendaTarefas.ResultadoGravacaoAgenda

        If Not ConsisteDados(Configs) Then Exit Sub

        ' IsDate accepts a complete time such as 08:00. Any text that is not a valid time stops
        ' here, before anything is written.
        If Not IsDate(mskHORA.Text) Then
            Mensagem("Preencha o campo 'Hora' corretamente", mskHORA)
            Exit Sub
        End If

        ' The task type is set on every save, so an inserted task is the one RecebeDados finds
        ' next time.
        xAGENDA.TipoTarefa = AgendaTarefas.TipoTarefa.EnvioAvisosEmail
        ' The list position is cast back to TipoMomento, which relies on the item order set in
        ' Load.
        xAGENDA.TipoMomento = CType(cboMOMENTO.SelectedIndex, AgendaTarefas.TipoMomento)
        ' Only the date part is stored here, because the time goes in Hora.
        xAGENDA.Data = dtpDATA.Value.Date
        xAGENDA.Hora = mskHORA.Text
        ' All notice settings are packed into the task's Obs text, which StringToConfigs reads
        ' back in RecebeDados.
        xAGENDA.Obs = objAvisos.ConfigsToString(Configs)

        If xID_AGENDA = 0 Then
            xResultado = objAgenda.IncluirAgenda(xAGENDA)
        Else
            xResultado = objAgenda.AlterarAgenda(xID_AGENDA, xAGENDA)
        End If

        Select Case xResultado
            Case AgendaTarefas.ResultadoGravacaoAgenda.HoraCarcsInvalidos
                Mensagem("O campo 'Hora' possui caracteres inválidos", mskHORA)
            Case AgendaTarefas.ResultadoGravacaoAgenda.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
            Case AgendaTarefas.ResultadoGravacaoAgenda.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
            Case Else
                ' The screen closes only on a result not listed above.
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Sends the notices at once using the settings on screen, after the same checks as saving. It
    ''' writes no setting and leaves the schedule unchanged.
    ''' </summary>
    Private Sub btnENVIAR_AGORA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENVIAR_AGORA.Click
        Dim objAvisos As New AvisosEmail(DLLSessao)
        Dim Configs As New AvisosEmail.stConfigAvisosEmail
        Dim Quantidade As Integer

        If Not ConsisteDados(Configs) Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        ' Quantidade is handed to the sending call and is then shown as the count of messages
        ' placed in the send queue.
        If objAvisos.EnviaAvisosEmail(Configs, Quantidade) Then
            MsgBox(Quantidade.ToString & " " & DLLSessao.TraduzPalavra("e-mail(s) enviado(s) para a fila de envio"), MsgBoxStyle.Information)
        Else
            MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao enviar os e-mails de aviso"), MsgBoxStyle.Critical)
        End If
        Cursor.Current = Cursors.Default
    End Sub

End Class
