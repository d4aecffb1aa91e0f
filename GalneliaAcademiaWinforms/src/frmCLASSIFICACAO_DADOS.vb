Imports Galnelia.Comum
Imports Galnelia.Comum.Classificacoes

Public Class frmCLASSIFICACAO_DADOS
    ''' <summary>
    ''' Zero means a new record, so saving inserts. Only a successful lookup in Carrega_dados sets
    ''' it.
    ''' </summary>
    Public xID_CLASSIF As Integer

    ''' <summary>
    ''' Fills the screen from the stored record. xID_CLASSIF is set only when the lookup succeeds,
    ''' so for an unknown id the screen stays as it was and saving inserts a new record.
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Integer)

        Cursor.Current = Cursors.WaitCursor

        Dim DB As New Classificacoes(DLLSessao)
        Dim stuRET As stuCLASSIF = Nothing

        If DB.LocalizarClassificacao(xID, stuRET) Then

            xID_CLASSIF = xID

            txtDESCRICAO.Text = stuRET.Descricao
            chkUSAR_URNA.Checked = stuRET.UsarUrna
            txtVAGAS_MAXIMA.Text = stuRET.EstacionamentoVagasMaxima.ToString
            txtVAGAS_OCUPADAS.Text = stuRET.EstacionamentoVagasOcupadas.ToString
            chkEXIGIR_SERVICO.Checked = stuRET.ExigirServicos

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            ' Checks permissions
            Dim Controle As New RestricoesCadastros(DLLSessao)
            ' Saving an existing record is disabled when the user has a restriction on changing
            ' classifications, and enabled otherwise. A new record never passes through here.
            btnCONCLUIR.Enabled = Not Controle.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Classificacoes, RestricoesCadastros.TiposAcao.Alterar)

        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmCLASSIFICACAO_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCLASSIFICACAO_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
    End Sub

    Public Sub Ajusta_Tela()

        Top = 30
        Left = 110

        DLLSessao.TraduzTela(Me, Nothing)
        Me.Text &= " " & DLLSessao.TraduzPalavra("Classificações")
        ' The status label is placed 8 pixels to the right of Label1 after translation, once
        ' Label1 has its final text and width.
        lblSTATUS.Left = Me.Label1.Left + Me.Label1.Width + 8

        ' The library stores "exigir_servico" only in the gym and club editions.
        chkEXIGIR_SERVICO.Visible = (DLLSessao.TipoSistema = TiposSistema.AcademiaNet Or DLLSessao.TipoSistema = TiposSistema.ClubeNet)

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' The password is checked before the screen is read or anything is written.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        Dim DB As New Classificacoes(DLLSessao)

        Dim stuPAR = New stuCLASSIF
        stuPAR.Descricao = txtDESCRICAO.Text
        stuPAR.UsarUrna = chkUSAR_URNA.Checked
        ' Val reads leading digits and stops at the first other character, so "12a" gives 12 and
        ' an empty box gives 0. The KeyPress filter below covers typed keys only, not pasted text.
        stuPAR.EstacionamentoVagasMaxima = CInt(Val(txtVAGAS_MAXIMA.Text))
        stuPAR.EstacionamentoVagasOcupadas = CInt(Val(txtVAGAS_OCUPADAS.Text))
        stuPAR.ExigirServicos = chkEXIGIR_SERVICO.Checked

        Dim retGravacao As ResultadoGravacaoClassif

        ' Zero means the screen was not loaded from a record, so the values are inserted as a new
        ' classification.
        If xID_CLASSIF = 0 Then
            retGravacao = DB.IncluirClassificacao(stuPAR)
        Else
            retGravacao = DB.AlterarClassificacao(xID_CLASSIF, stuPAR)
        End If

        ' Each failure shows its message and keeps the screen open so the user can correct the
        ' field.
        Select Case retGravacao
            Case ResultadoGravacaoClassif.DescricaoCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoClassif.DescricaoJaExistente
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe uma Classificação cadastrada com esta descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoClassif.DescricaoVazia
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoClassif.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case ResultadoGravacaoClassif.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case Else

                ' Only a result not listed above counts as success: the list screen's grid is
                ' refreshed and this screen closes.
                frmCLASSIFICACAO.Atualiza_Grade()

                Me.Close()

        End Select

    End Sub

    Private Sub txtVAGAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVAGAS_MAXIMA.KeyPress, txtVAGAS_OCUPADAS.KeyPress
        ' Lets through digits and control keys such as Backspace, and drops every other typed
        ' character.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
End Class
