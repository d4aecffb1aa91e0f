''' <summary>
''' A dialog for creating or editing one evaluation-form question, made of a description and an
''' order number. CarregaDados fills the fields from an existing record and stores its ID; if it is
''' never called, the ID stays 0 and saving inserts a new record instead. The Concluir button runs
''' EnviaDados, which checks the password, builds the question from the text boxes, inserts or
''' updates it, and shows a translated message for each rejected result. Only on success does the
''' form refresh the grid on frmFICHA_AVALIACAO_QUESTOES and close.
''' </summary>
Public Class frmFICHA_AVALIACAO_QUESTOES_DADOS

    ''' <summary>
    ''' Zero means insert mode. CarregaDados sets this to the loaded record's ID, and a successful
    ''' insert sets it from RetornaQuestaoID, so a second save on the same form would update rather
    ''' than insert.
    ''' </summary>
    Private questao_id As Integer = 0

    Public Sub CarregaDados(ByVal xID As Integer)

        Dim dllAnamnese As New Galnelia.Academia.FichaAvaliacao(DLLSessao)
        Dim questao As New Galnelia.Academia.FichaAvaliacao.stFichaAvaliacaoQuestao

        ' If the lookup fails, nothing is filled and questao_id stays 0, so saving would create a
        ' new question.
        If dllAnamnese.LocalizarFichaAvaliacaoQuestao(xID, questao) Then

            Me.questao_id = xID
            Me.txtDESCRICAO.Text = questao.Descricao
            Me.txtORDEM.Text = questao.Ordem.ToString
            Me.lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            Me.txtDESCRICAO.Focus()

            Dim RestricoesCadastros As New Galnelia.Comum.RestricoesCadastros(DLLSessao)

            ' This restriction check happens only when an existing record is loaded. A True result
            ' for the Alterar action disables saving, leaving the form viewable but not writable.
            If RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.FichaAvaliacao, RestricoesCadastros.TiposAcao.Alterar) Then
                Me.btnCONCLUIR.Enabled = False
            End If
        End If

    End Sub

    Private Sub frmFICHA_AVALIACAO_QUESTOES_DADOS_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmFICHA_AVALIACAO_QUESTOES_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AjustaTela()
    End Sub

    Private Sub frmFICHA_AVALIACAO_QUESTOES_DADOS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtDESCRICAO.Focus()
    End Sub

    Private Sub AjustaTela()
        Me.Top = 30
        Me.Left = 110
        DLLSessao.TraduzTela(Me)

        ' AjustaTela runs only from Load, so the suffix is appended once to the already translated
        ' title.
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Questões das Fichas de Avaliação")
    End Sub


#Region "Botoes"

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub


    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' On a failed save the form stays open with the user's input intact.
        If EnviaDados() Then
            frmFICHA_AVALIACAO_QUESTOES.AtualizaGrade()
            Me.Close()

        End If

    End Sub

#End Region


    Private Function EnviaDados() As Boolean

        ' The password prompt comes before anything is built or sent; if it is declined, the
        ' method returns False and nothing changes.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) Then Return False

        Dim dllAnamnese As New Galnelia.Academia.FichaAvaliacao(DLLSessao)
        Dim questao As New Galnelia.Academia.FichaAvaliacao.stFichaAvaliacaoQuestao
        Dim Resultado As Galnelia.Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacaoQuestao

        questao.Descricao = Me.txtDESCRICAO.Text
        ' TryParse sets Ordem to 0 when the text is not an integer, so "abc" or an empty box is
        ' sent as 0 and "12" as 12.
        Integer.TryParse(Me.txtORDEM.Text, questao.Ordem)

        If Me.questao_id = 0 Then
            Resultado = dllAnamnese.IncluirFichaAvaliacaoQuestao(questao)
        Else
            Resultado = dllAnamnese.AlterarFichaAvaliacaoQuestao(Me.questao_id, questao)
        End If

        ' A result not listed below shows no message and reaches the final Return False.
        Select Case Resultado

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacaoQuestao.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                Me.txtDESCRICAO.Focus()

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacaoQuestao.DescricaoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbNewLine & vbNewLine & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtDESCRICAO.Focus()

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacaoQuestao.DescricaoJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe uma") & " '" & DLLSessao.TraduzPalavra("Questão") & "' " & DLLSessao.TraduzPalavra("cadastrada com esta") & " '" & DLLSessao.TraduzPalavra("Descrição") & "'", MsgBoxStyle.Exclamation)
                Me.txtDESCRICAO.Focus()

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacaoQuestao.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacaoQuestao.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)

            Case Galnelia.Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacaoQuestao.Ok
                ' After an insert, the new ID is found by description. This works because
                ' duplicate descriptions are rejected with DescricaoJaExiste.
                If Me.questao_id = 0 Then
                    Me.questao_id = dllAnamnese.RetornaQuestaoID(questao.Descricao)
                End If
                Return True

        End Select

        Return False

    End Function
End Class
