' Form that creates or edits one additional question. Carrega_dados reads a question by ID into
' the text boxes and records that ID in xID_PERGUNTA, which decides the later save path: 0 inserts
' and any other value updates that record. Concluir builds a stuPERGUNTA from the controls and
' passes it to PerguntasAdicionais. The returned result code either shows a translated message and
' focuses the field at fault, or refreshes the grid on frmPERGUNTASADICIONAIS and closes this
' form.
Imports Galnelia.Comum.PerguntasAdicionais

Public Class frmPERGUNTASADICIONAIS_DADOS
    ''' <summary>
    ''' Stays 0 on a new form; it is set only when Carrega_dados finds the record, so Carrega_dados
    ''' must run before the form is shown for editing.
    ''' </summary>
    Public xID_PERGUNTA As Integer
    Public Sub Carrega_dados(ByVal xID As Integer)
        Dim xPERGUNTA As stuPERGUNTA
        Dim xPERGUNTAS As Galnelia.Comum.PerguntasAdicionais
        Dim xRestricoesCadastros As Galnelia.Comum.RestricoesCadastros

        Cursor.Current = Cursors.WaitCursor

        ' Localiza os dados do ID no Banco de Dados
        xPERGUNTAS = New Galnelia.Comum.PerguntasAdicionais(DLLSessao)
        xPERGUNTA = New stuPERGUNTA

        ' When the lookup fails, the controls stay blank and xID_PERGUNTA keeps its old value, so
        ' a fresh form would then save as an insert.
        If xPERGUNTAS.LocalizarPergunta(xID, xPERGUNTA) Then
            xID_PERGUNTA = xID
            ' carrego as caixas de texto com o resultado da pesquisa
            txtDESCRICAO.Text = xPERGUNTA.Descricao
            txtGRUPO.Text = xPERGUNTA.Grupo
            txtTAMANHO.Text = xPERGUNTA.Tamanho.ToString
            txtORDEM.Text = xPERGUNTA.Ordem.ToString
            chkN_IMPRIMIR.Checked = xPERGUNTA.NaoImprimir
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            'Verificação de restrição para cancelamento de cadastro
            xRestricoesCadastros = New Galnelia.Comum.RestricoesCadastros(DLLSessao)
            ' Concluir is disabled whenever the restriction check returns True for this user on
            ' the Alterar action for this screen.
            btnCONCLUIR.Enabled = Not xRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.PerguntasAdicionais, Galnelia.Comum.RestricoesCadastros.TiposAcao.Alterar)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmPERGUNTASADICIONAIS_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Forces a garbage collection each time the form closes.
        GC.Collect()
    End Sub
    Private Sub frmPERGUNTASADICIONAIS_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
    End Sub
    Private Sub Ajusta_Tela()
        Me.Top = 30
        Me.Left = 110
        ' The screen is translated first, so the title below is the translated caption followed by
        ' the translated suffix.
        DLLSessao.TraduzTela(Me, Nothing)
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Perguntas Adicionais")
    End Sub
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim xPERGUNTA As stuPERGUNTA
        Dim xResultadoGravacao As ResultadoGravacaoPergunta
        Dim xPerguntas As Galnelia.Comum.PerguntasAdicionais

        ' Verifica se o Usuario conectado tem permissão para acessar esta rotina
        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Cadastro) Then Exit Sub

        ' IsNumeric also accepts text that Int16 cannot hold, such as "40000" or "3.5". The
        ' TryParse further down then fails and leaves Tamanho as 0.
        If Not IsNumeric(txtTAMANHO.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("tamanho") & "' " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
            txtTAMANHO.Focus()
            Exit Sub
        End If

        xPerguntas = New Galnelia.Comum.PerguntasAdicionais(DLLSessao)

        xPERGUNTA = New stuPERGUNTA
        xPERGUNTA.Descricao = txtDESCRICAO.Text
        xPERGUNTA.Grupo = txtGRUPO.Text
        xPERGUNTA.NaoImprimir = chkN_IMPRIMIR.Checked
        Int16.TryParse(txtTAMANHO.Text, xPERGUNTA.Tamanho)

        ' 0 means no record was loaded, so this is an insert.
        If xID_PERGUNTA = 0 Then
            ' A new question goes to the end of the list. With 5 rows in the parent grid, Ordem
            ' becomes 5.
            xPERGUNTA.Ordem = frmPERGUNTASADICIONAIS.dgvGRADE.Rows.Count
            xResultadoGravacao = xPerguntas.IncluirPergunta(xPERGUNTA)
        Else
            ' On edit, the order typed in txtORDEM is kept. Text that does not parse gives 0.
            Int16.TryParse(txtORDEM.Text, xPERGUNTA.Ordem)
            xResultadoGravacao = xPerguntas.AlterarPergunta(xID_PERGUNTA, xPERGUNTA)
        End If

        ' Every failure code keeps this form open with its data so the user can correct it and
        ' press Concluir again.
        Select Case xResultadoGravacao
            Case ResultadoGravacaoPergunta.DescricaoJaExiste
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe uma pergunta cadastrada com esta descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()

            Case ResultadoGravacaoPergunta.DescricaoVazia
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()

            Case ResultadoGravacaoPergunta.DescricaoCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & modPRINCIPAL.MsgCaracteresInvalidos, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()

            Case ResultadoGravacaoPergunta.GrupoCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Grupo") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & modPRINCIPAL.MsgCaracteresInvalidos, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtGRUPO.Focus()

            ' No field is focused here or for UsuarioNaoEncontrado, because neither refers to a
            ' single control.
            Case ResultadoGravacaoPergunta.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Case ResultadoGravacaoPergunta.TamanhoVazio
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("tamanho"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtTAMANHO.Focus()

            Case ResultadoGravacaoPergunta.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' Any result not listed above is treated as a successful save.
            Case Else
                ' Passa todos os regs para tela de Grade
                frmPERGUNTASADICIONAIS.Atualiza_Grade()
                Me.Close()

        End Select

    End Sub
End Class
