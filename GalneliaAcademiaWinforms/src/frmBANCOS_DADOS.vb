Imports Galnelia.Comum

''' <summary>
''' Adds a bank when xID_BANCO is 0 and otherwise edits the bank that CarregaDados loaded;
''' btnCONCLUIR_Click saves and refreshes the bank list.
''' </summary>
Public Class frmBANCOS_DADOS

    ''' <summary>
    ''' Zero means a new record. CarregaDados sets it only when the lookup succeeds.
    ''' </summary>
    Dim xID_BANCO As Integer = 0

    ''' <summary>
    ''' On a failed lookup the form stays blank and in add mode; on success, Concluir is disabled
    ''' when the user is restricted from changing banks. The restriction is checked only here, so
    ''' add mode keeps the button enabled.
    ''' </summary>
    Public Sub CarregaDados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim xBancos As New Bancos(DLLSessao)
        Dim xBanco As New Bancos.stuBANCO

        If xBancos.LocalizarBanco(xID, xBanco) Then
            xID_BANCO = xID
            txtDESCRICAO.Text = xBanco.Descricao
            txtNUMERO.Text = xBanco.Numero
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            Dim xCadastroRest As New RestricoesCadastros(DLLSessao)
            btnCONCLUIR.Enabled = Not xCadastroRest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID,
                                    RestricoesCadastros.TiposTelasCadastro.Bancos,
                                    RestricoesCadastros.TiposAcao.Alterar)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmBANCOS_DADOS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmBANCOS_DADOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AjustaTela()
    End Sub

    Private Sub AjustaTela()
        Me.Top = 30
        Me.Left = 110

        DLLSessao.TraduzTela(Me, Nothing)

        Text = Text & " " & DLLSessao.TraduzPalavra("Bancos")

        ' Runs after translation so the status label sits 8 pixels to the right of Label1 at the
        ' width Label1 has after translation.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
    End Sub

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(sender As Object, e As EventArgs) Handles btnCONCLUIR.Click
        ' The password check comes before anything is read or saved; a refusal leaves the form
        ' open and unchanged.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        Dim xBancos As New Bancos(DLLSessao)
        Dim xBanco As New Bancos.stuBANCO
        Dim xResultadoGravacao As Bancos.ResultadoGravacaoBanco

        ' The text goes to Bancos untrimmed; empty, duplicate and invalid values come back as
        ' results from IncluirBanco or AlterarBanco rather than being checked here.
        xBanco.Descricao = txtDESCRICAO.Text
        xBanco.Numero = txtNUMERO.Text

        If xID_BANCO = 0 Then
            xResultadoGravacao = xBancos.IncluirBanco(xBanco)
        Else
            xResultadoGravacao = xBancos.AlterarBanco(xID_BANCO, xBanco)
        End If

        ' Each error keeps the form open and puts the focus on the field at fault where there is
        ' one; only OK refreshes the bank list and closes the form, and a result not listed does
        ' nothing.
        Select Case xResultadoGravacao
            Case Bancos.ResultadoGravacaoBanco.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case Bancos.ResultadoGravacaoBanco.DescricaoJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe um") & " '" & DLLSessao.TraduzPalavra("Banco") & "' " & DLLSessao.TraduzPalavra("cadastrado com esta descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case Bancos.ResultadoGravacaoBanco.DescricaoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case Bancos.ResultadoGravacaoBanco.NumeroCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Número") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), vbExclamation + vbOKOnly)
                txtNUMERO.Focus()

            Case Bancos.ResultadoGravacaoBanco.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), vbExclamation + vbOKOnly)

            Case Bancos.ResultadoGravacaoBanco.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), vbExclamation + vbOKOnly)

            Case Bancos.ResultadoGravacaoBanco.OK
                frmBANCOS.AtualizaGrade()
                Me.Close()
        End Select

    End Sub

End Class
