' Data-entry form for creating or editing one marital-status description. Carrega_dados looks up
' an existing record by ID, fills the description box and stores the ID in xID_ESTADO. If it is
' never called, or the lookup fails, xID_ESTADO stays 0 and saving inserts a new record instead of
' updating one. On save, the user's registration password is checked first, and each failure code
' from the data layer is shown as a translated message. Any other result refreshes the list form's
' grid and closes this form.
Imports Galnelia.Comum
Imports Galnelia.Comum.EstadosCivis
Public Class frmESTADOCIVIL_DADOS
    ''' <summary>
    ''' Zero means a new record. It becomes nonzero only when Carrega_dados finds the record, and
    ''' btnCONCLUIR_Click uses it to choose between insert and update.
    ''' </summary>
    Public xID_ESTADO As Integer
    Public Sub Carrega_dados(ByVal xID As Integer)

        Cursor.Current = Cursors.WaitCursor

        Dim DB As New EstadosCivis(DLLSessao)
        Dim stuRET As stuESTADOCIVIL = Nothing

        ' If the lookup fails, nothing is filled in, the status label is unchanged and xID_ESTADO
        ' keeps its previous value.
        If DB.LocalizarEstadoCivil(xID, stuRET) Then

            xID_ESTADO = xID

            txtDESCRICAO.Text = stuRET.Descricao
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            ' Testa permissões
            Dim Controle As New RestricoesCadastros(DLLSessao)
            ' The button is disabled when the restriction check returns True. This only runs when
            ' editing, so new records keep the button's designer state.
            btnCONCLUIR.Enabled = Not Controle.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.EstadosCivis, RestricoesCadastros.TiposAcao.Alterar)

        End If
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub frmESTADOCIVIL_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub
    Private Sub frmESTADOCIVIL_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
    End Sub
    Public Sub Ajusta_Tela()

        Top = 30
        Left = 110

        DLLSessao.TraduzTela(Me)
        Me.Text &= " " & DLLSessao.TraduzPalavra("Estados Civis")
        ' Runs after TraduzTela so the label is placed 8 pixels past Label1's width once the
        ' screen is translated.
        lblSTATUS.Left = Me.Label1.Left + Me.Label1.Width + 8

    End Sub
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' Verifica se a senha que acessou a função é valida
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        Dim DB As New EstadosCivis(DLLSessao)

        Dim stuPAR = New stuESTADOCIVIL
        stuPAR.Descricao = txtDESCRICAO.Text

        Dim retGravacao As ResultadoGravacaoEstCivil

        If xID_ESTADO = 0 Then
            retGravacao = DB.IncluirEstadoCivil(stuPAR)
        Else
            retGravacao = DB.AlterarEstadoCivil(xID_ESTADO, stuPAR)
        End If

        ' Validation failures return focus to the description so it can be corrected. Case Else
        ' treats every unlisted result as a successful save.
        Select Case retGravacao
            Case ResultadoGravacaoEstCivil.DescricaoCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoEstCivil.DescricaoJaExistente
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um Estado Civil cadastrado com esta descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoEstCivil.DescricaoVazia
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoEstCivil.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case ResultadoGravacaoEstCivil.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case Else

                ' Refreshes the grid on the frmESTADOCIVIL default instance so the saved change
                ' appears before this form closes.
                frmESTADOCIVIL.Atualiza_Grade()

                Me.Close()

        End Select

    End Sub
End Class
