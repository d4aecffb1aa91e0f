Imports Galnelia.Comum

''' <summary>
''' Creates or edits one service type. CarregaDados, when given an id that the lookup finds, fills
''' the description, switches the status to edit mode and stores the id. If it is never called, or
''' the lookup fails, the id stays zero and btnCONCLUIR_Click inserts instead of updating. The save
''' result chooses which message to show, and only OK refreshes the list form's grid and closes this
''' form.
''' </summary>
Public Class frmTIPOS_SERVICOS_DADOS

    ''' <summary>
    ''' Zero means a new record. CarregaDados sets it only when the lookup succeeds.
    ''' </summary>
    Dim xID_TIPO_SERVICO As Integer = 0

    Public Sub CarregaDados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim xTiposServicos As New TiposServicos(DLLSessao)
        Dim xTipoServico As New TiposServicos.stuTIPO_SERVICO

        If xTiposServicos.LocalizarTipoServico(xID, xTipoServico) Then
            xID_TIPO_SERVICO = xID
            txtDESCRICAO.Text = xTipoServico.Descricao
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            Dim xCadastroRest As New RestricoesCadastros(DLLSessao)
            ' A True restriction result disables saving, so the record is shown but cannot be
            ' changed. A new record never reaches this check, so its button stays enabled.
            btnCONCLUIR.Enabled = Not xCadastroRest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID,
                                    RestricoesCadastros.TiposTelasCadastro.TiposDeServico,
                                    RestricoesCadastros.TiposAcao.Alterar)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmTIPOS_SERVICOS_DADOS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmTIPOS_SERVICOS_DADOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AjustaTela()
    End Sub

    Private Sub AjustaTela()
        Me.Top = 30
        Me.Left = 110

        DLLSessao.TraduzTela(Me, Nothing)

        ' The translated entity name is appended to the caption left by TraduzTela.
        Text = Text & " " & DLLSessao.TraduzPalavra("Tipos de Serviços")

        ' Puts the status label 8 pixels past Label1's right edge. For example, Left 20 and Width
        ' 60 give 88.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
    End Sub

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(sender As Object, e As EventArgs) Handles btnCONCLUIR.Click
        ' A failed password check exits before the form is read or anything is written.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        Dim xTiposServicos As New TiposServicos(DLLSessao)
        Dim xTipoServico As New TiposServicos.stuTIPO_SERVICO
        Dim xResultadoGravacao As TiposServicos.ResultadoGravacaoTipoServico

        xTipoServico.Descricao = txtDESCRICAO.Text

        ' A zero id means the record is new, so it is inserted. Any other id updates that record.
        If xID_TIPO_SERVICO = 0 Then
            xResultadoGravacao = xTiposServicos.IncluirTipoServico(xTipoServico)
        Else
            xResultadoGravacao = xTiposServicos.AlterarTipoServico(xID_TIPO_SERVICO, xTipoServico)
        End If

        ' The three description errors keep the form open with focus on the description so it can
        ' be corrected. Results with no Case here do nothing and leave the form open.
        Select Case xResultadoGravacao
            Case TiposServicos.ResultadoGravacaoTipoServico.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case TiposServicos.ResultadoGravacaoTipoServico.DescricaoJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe um") & " '" & DLLSessao.TraduzPalavra("Tipo de Serviço") & "' " & DLLSessao.TraduzPalavra("cadastrado com esta descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case TiposServicos.ResultadoGravacaoTipoServico.DescricaoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case TiposServicos.ResultadoGravacaoTipoServico.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), vbExclamation + vbOKOnly)

            Case TiposServicos.ResultadoGravacaoTipoServico.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), vbExclamation + vbOKOnly)

            Case TiposServicos.ResultadoGravacaoTipoServico.OK
                ' The grid is refreshed before closing so it shows the saved description.
                frmTIPOS_SERVICOS.AtualizaGrade()
                Me.Close()
        End Select

    End Sub

End Class
