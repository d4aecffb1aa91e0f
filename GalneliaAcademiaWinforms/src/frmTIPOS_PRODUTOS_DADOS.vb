''' <summary>
''' A form for entering the description of one product type, used for both creating a new record and
''' editing an existing one. When CarregaDados finds the record, it stores the id in
''' xID_TIPO_PRODUTO, fills the description and marks the status label as editing. If it does not,
''' the id stays at zero and saving inserts instead. Saving requires a password check, sends the
''' description to TiposProdutos, and turns each result code into a translated message. On success
''' it refreshes the grid on frmTIPOS_PRODUTOS and closes the form.
''' </summary>
Public Class frmTIPOS_PRODUTOS_DADOS

    ''' <summary>
    ''' Zero selects insert mode in btnCONCLUIR_Click. Only a successful lookup in CarregaDados sets
    ''' it to a record id, which switches saving to an update.
    ''' </summary>
    Dim xID_TIPO_PRODUTO As Integer = 0

    Public Sub CarregaDados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim xTiposProdutos As New Academia.TiposProdutos(DLLSessao)
        Dim xTipoProduto As New Academia.TiposProdutos.stuTIPO_PRODUTO

        ' On a failed lookup the id, text and status label are left unchanged, so a fresh form
        ' still saves as a new record.
        If xTiposProdutos.LocalizarTipoProduto(xID, xTipoProduto) Then
            xID_TIPO_PRODUTO = xID
            txtDESCRICAO.Text = xTipoProduto.Descricao
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()
        End If

        Dim xCadastroRest As New Comum.RestricoesCadastros(DLLSessao)
        ' The restriction check runs whether or not the record was found. A restriction on the
        ' Alterar action therefore disables saving for new records too.
        btnCONCLUIR.Enabled = Not xCadastroRest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID,
                                Comum.RestricoesCadastros.TiposTelasCadastro.ConsumoTiposProdutos,
                                Comum.RestricoesCadastros.TiposAcao.Alterar)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmTIPOS_PRODUTOS_DADOS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmTIPOS_PRODUTOS_DADOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AjustaTela()
    End Sub

    Private Sub AjustaTela()
        Me.Top = 30
        Me.Left = 110

        DLLSessao.TraduzTela(Me)

        Text = Text & " " & DLLSessao.TraduzPalavra("Tipos de Produtos")

        ' This runs after translation because the translated caption can change Label1's width. It
        ' keeps the status label 8 pixels to the right of that label.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
    End Sub

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(sender As Object, e As EventArgs) Handles btnCONCLUIR.Click
        ' If the password check fails, nothing is written.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        Dim xTiposProdutos As New Academia.TiposProdutos(DLLSessao)
        Dim xTipoProduto As New Academia.TiposProdutos.stuTIPO_PRODUTO
        Dim xResultadoGravacao As Academia.TiposProdutos.ResultadoGravacaoTipoProduto

        xTipoProduto.Descricao = txtDESCRICAO.Text

        If xID_TIPO_PRODUTO = 0 Then
            xResultadoGravacao = xTiposProdutos.IncluirTipoProduto(xTipoProduto)
        Else
            xResultadoGravacao = xTiposProdutos.AlterarTipoProduto(xID_TIPO_PRODUTO, xTipoProduto)
        End If

        ' Validation failures keep the form open and return focus to the description for
        ' correction. Only Ok closes the form.
        Select Case xResultadoGravacao
            Case Academia.TiposProdutos.ResultadoGravacaoTipoProduto.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case Academia.TiposProdutos.ResultadoGravacaoTipoProduto.DescricaoJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe um") & " '" & DLLSessao.TraduzPalavra("Tipo de Produto") & "' " & DLLSessao.TraduzPalavra("cadastrado com esta descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case Academia.TiposProdutos.ResultadoGravacaoTipoProduto.DescricaoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case Academia.TiposProdutos.ResultadoGravacaoTipoProduto.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), vbExclamation + vbOKOnly)

            Case Academia.TiposProdutos.ResultadoGravacaoTipoProduto.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), vbExclamation + vbOKOnly)

            Case Academia.TiposProdutos.ResultadoGravacaoTipoProduto.Ok
                frmTIPOS_PRODUTOS.AtualizaGrade()
                Me.Close()
        End Select

    End Sub

End Class
