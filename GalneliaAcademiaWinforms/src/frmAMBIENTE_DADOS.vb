' Creates or edits one Ambientes record through a single form. Carrega_dados fills the text boxes
' from an existing record and stores its ID in xID_AMBIENTE. The Concluir button then checks the
' password, builds a stuAMBIENTE from the text boxes and sends it to IncluirAmbiente when the ID
' is 0, or to AlterarAmbiente otherwise. Each result code from Ambientes shows a translated
' warning, and any unmatched code refreshes frmAMBIENTE and closes this form. Carrega_dados must
' run before saving for the save to be an edit, because the ID otherwise stays 0 and an insert
' follows.
Imports Galnelia.Comum
Public Class frmAMBIENTE_DADOS

    ''' <summary>
    ''' Zero selects insert on save; only a successful lookup in Carrega_dados sets it to a record
    ''' ID.
    ''' </summary>
    Public xID_AMBIENTE As Integer

    ''' <summary>
    ''' If LocalizarAmbiente fails, nothing changes: fields, status label, ID and button state keep
    ''' their previous values, so a later save still inserts.
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim CAMBIENTE As New Ambientes(DLLSessao)
        Dim DADOS As New Ambientes.stuAMBIENTE
        If CAMBIENTE.LocalizarAmbiente(xID, DADOS) = True Then
            xID_AMBIENTE = xID

            Me.txtDESCRICAO.Text = DADOS.Descricao
            Me.txtMAX.Text = DADOS.LotacaoMaxima
            Me.txtATUAL.Text = DADOS.QuantidadeAtual

            Me.lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            Dim cRestricoes As New RestricoesCadastros(DLLSessao)

            ' The button is enabled only when VerificaRestricaoCadastro returns False for this
            ' user, screen and Alterar action, so a True restriction blocks editing.
            Me.btnCONCLUIR.Enabled = Not cRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, _
                                                                               RestricoesCadastros.TiposTelasCadastro.Ambientes, _
                                                                               RestricoesCadastros.TiposAcao.Alterar)

        End If
        ' Reached whether or not the lookup succeeded, so the wait cursor never stays on after a
        ' failed search.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmAMBIENTE_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmAMBIENTE_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Ajusta_Tela()
    End Sub

    Public Sub Ajusta_Tela()
        DLLSessao.TraduzTela(Me)
        ' Runs after TraduzTela, so the appended translated word follows the already translated
        ' caption.
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Ambientes")
        ' Placed after translation so the 8-pixel gap is measured from Label1 as it stands once
        ' its text is translated.
        Me.lblSTATUS.Left = Me.Label1.Left + Me.Label1.Width + 8
        Me.Top = 30
        Me.Left = 110
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        'volta
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' The password check comes first, so a refusal leaves nothing built or saved.
        If Testa_Senha(Usuarios.TipoSenha.Cadastro) = False Then
            Exit Sub
        End If

        Dim cAMBIENTE As New Ambientes(DLLSessao)
        Dim DADOS As New Ambientes.stuAMBIENTE

        DADOS.Descricao = Me.txtDESCRICAO.Text

        ' TryParse sets 0 on failure, so blank or non-numeric text such as "abc" in the lotação is
        ' saved as 0 and left to Ambientes to reject. A blank current quantity is saved as 0 (an
        ' empty area); non-numeric text in it is rejected here.
        ' The 7-character limit keeps values within Integer range.
        Integer.TryParse(Me.txtMAX.Text, DADOS.LotacaoMaxima)
        ' AndAlso tests the text only after the parse fails, and Trim lets whitespace-only text
        ' pass as 0. For example, "" gives 0 and continues, while "12a" fails the parse and is not
        ' blank, so the warning is shown.
        If Not Integer.TryParse(Me.txtATUAL.Text, DADOS.QuantidadeAtual) AndAlso Me.txtATUAL.Text.Trim <> "" Then
            MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Quantidade Atual") & "' " & DLLSessao.TraduzPalavra("deve ser maior ou igual a que zero"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtATUAL.Focus()
            Exit Sub
        End If

        Dim resultado As Ambientes.ResultadoGravacaoAmbientes

        ' The ID alone chooses the call, so a form never loaded through Carrega_dados always
        ' inserts.
        If Me.xID_AMBIENTE = 0 Then
            resultado = cAMBIENTE.IncluirAmbiente(DADOS)
        Else
            resultado = cAMBIENTE.AlterarAmbiente(Me.xID_AMBIENTE, DADOS)
        End If

        ' Each listed code shows its warning and keeps the form open for correction, focusing the
        ' field involved where there is one.
        Select Case resultado

            Case Ambientes.ResultadoGravacaoAmbientes.LotacaoMaximaVazia

                MsgBox(DLLSessao.TraduzPalavra("A lotação informada deve ser maior do que zero"), MsgBoxStyle.Exclamation)
                txtMAX.Focus()

            Case Ambientes.ResultadoGravacaoAmbientes.DescricaoCaracsInvalidos

                MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()

            Case Ambientes.ResultadoGravacaoAmbientes.DescricaoJaExistente

                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um ambiente cadastrado com esta descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()

            Case Ambientes.ResultadoGravacaoAmbientes.DescricaoVazia

                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()

            ' No field is focused here or for a missing user, since neither points to a text box.
            Case Ambientes.ResultadoGravacaoAmbientes.RegistroNaoEncontrado

                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Case Ambientes.ResultadoGravacaoAmbientes.UsuarioNaoEncontrado

                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Case Ambientes.ResultadoGravacaoAmbientes.QuantidadeMaiorLotacao

                MsgBox(DLLSessao.TraduzPalavra("A quantidade atual informada é maior que a lotação"), MsgBoxStyle.Exclamation)

            Case Ambientes.ResultadoGravacaoAmbientes.QuantidadeAtualNegativo

                MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Quantidade Atual") & "' " & DLLSessao.TraduzPalavra("deve ser maior ou igual a que zero"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtATUAL.Focus()

            Case Else

                'retorna a tela principal
                frmAMBIENTE.Atualiza_Grade()
                Me.Close()

        End Select

    End Sub

End Class
