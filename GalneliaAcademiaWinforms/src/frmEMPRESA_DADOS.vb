Imports Galnelia.Academia
Imports Galnelia.Academia.Empresas
Imports Galnelia.Comum

''' <summary>
''' Edit form for one company. xID_EMPRESA decides between insert and update. Carrega_dados fills
''' the controls for an edit; btnCONCLUIR_Click collects them, calls Empresas, turns each refusal
''' into a message plus focus on the field, and closes only when no refusal matched.
''' </summary>
Public Class frmEMPRESA_DADOS
    ''' <summary>
    ''' Zero means a new record, so saving inserts. Only a successful lookup in Carrega_dados sets
    ''' it.
    ''' </summary>
    Public xID_EMPRESA As Integer

    ''' <summary>
    ''' Set when the logo was opened or cleared, so an edit without a logo change leaves the stored
    ''' logo alone.
    ''' </summary>
    Dim mudouLogo As Boolean = False

    ''' <summary>
    ''' If LocalizarEmpresa finds nothing, nothing is changed: the fields stay empty, xID_EMPRESA
    ''' keeps its value, and the edit restriction is not checked.
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Integer)

        Cursor.Current = Cursors.WaitCursor

        Dim DB As New Empresas(DLLSessao)
        ' LocalizarEmpresa fills this when it returns True; otherwise it is not read.
        Dim stuRET As stuEMPRESA = Nothing

        If DB.LocalizarEmpresa(xID, stuRET) Then

            xID_EMPRESA = xID

            txtNOME.Text = stuRET.Nome
            txtINSCRICAO.Text = stuRET.Inscricao
            txtCNPJ.Text = stuRET.CNPJ
            txtENDERECO.Text = stuRET.Endereco
            txtBAIRRO.Text = stuRET.Bairro
            txtCIDADE.Text = stuRET.Cidade
            txtUF.Text = stuRET.UF
            txtCEP.Text = stuRET.CEP
            txtPAIS.Text = stuRET.Pais
            txtTELEFONE.Text = stuRET.Telefone
            txtFAX.Text = stuRET.Fax
            txtRESPONSAVEL.Text = stuRET.Responsavel
            txtOBS.Text = stuRET.Obs
            ' mudouLogo is reset after the stored logo is shown, so loading alone never counts as
            ' a logo change.
            picLOGO.Image = stuRET.Logo
            mudouLogo = False

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtNOME.Focus()

            ' Checks permissions
            Dim Controle As New RestricoesCadastros(DLLSessao)
            ' A user restricted from Alterar can still view the record but cannot save it.
            btnCONCLUIR.Enabled = Not Controle.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Empresas, RestricoesCadastros.TiposAcao.Alterar)

        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmEMPRESA_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmEMPRESA_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
    End Sub

    Public Sub Ajusta_Tela()

        Top = 30
        Left = 110

        DLLSessao.TraduzTela(Me, Nothing)
        Me.Text &= " " & DLLSessao.TraduzPalavra("Empresas")
        ' Placed after translation so lblSTATUS starts 8 pixels past the translated Label1.
        lblSTATUS.Left = Me.Label1.Left + Me.Label1.Width + 8

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The password check comes before anything is collected or written; if it fails the form stays
    ''' open unchanged.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        Dim DB As New Empresas(DLLSessao)

        ' Text is passed exactly as typed, without trimming. Empty fields and invalid characters
        ' are judged by Empresas, which reports them through the result checked below.
        Dim stuPAR = New stuEMPRESA
        stuPAR.Nome = txtNOME.Text
        stuPAR.Inscricao = txtINSCRICAO.Text
        stuPAR.CNPJ = txtCNPJ.Text
        stuPAR.Endereco = txtENDERECO.Text
        stuPAR.Bairro = txtBAIRRO.Text
        stuPAR.Cidade = txtCIDADE.Text
        stuPAR.UF = txtUF.Text
        stuPAR.CEP = txtCEP.Text
        stuPAR.Pais = txtPAIS.Text
        stuPAR.Telefone = txtTELEFONE.Text
        stuPAR.Fax = txtFAX.Text
        stuPAR.Responsavel = txtRESPONSAVEL.Text
        stuPAR.Obs = txtOBS.Text
        ' The logo is copied into a new Bitmap. With no picture, Logo keeps the struct's default.
        If picLOGO.Image IsNot Nothing Then stuPAR.Logo = New Bitmap(picLOGO.Image)

        Dim retGravacao As ResultadoGravacaoEmpresa

        ' Zero means no record was loaded, so a new company is inserted. Only AlterarEmpresa
        ' receives mudouLogo.
        If xID_EMPRESA = 0 Then
            retGravacao = DB.IncluirEmpresa(stuPAR)
        Else
            retGravacao = DB.AlterarEmpresa(xID_EMPRESA, stuPAR, mudouLogo)
        End If

        ' Only the invalid-character results set these two; any other result, success included,
        ' leaves controle as Nothing.
        Dim campo As String = ""
        Dim controle As Control = Nothing

        ' Each refusal in the first group shows its own message and leaves the form open. Success
        ' and any result not listed reach the refresh and the Close below.
        Select Case retGravacao
            Case ResultadoGravacaoEmpresa.NomeVazio
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Nome"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtNOME.Focus()
                Exit Sub
            Case ResultadoGravacaoEmpresa.NomeJaExistente
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe uma Empresa cadastrada com este nome"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtNOME.Focus()
                Exit Sub
            Case ResultadoGravacaoEmpresa.CNPJJaExistente
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe uma Empresa cadastrada com este CNPJ"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtCNPJ.Focus()
                Exit Sub
            Case ResultadoGravacaoEmpresa.PaisVazio
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("País"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPAIS.Focus()
                Exit Sub
            Case ResultadoGravacaoEmpresa.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Case ResultadoGravacaoEmpresa.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ' Each of these cases only records the field's label and its control; one shared
            ' message is built below.
            Case ResultadoGravacaoEmpresa.NomeCaracsInvalidos : campo = "Nome" : controle = txtNOME
            Case ResultadoGravacaoEmpresa.InscricaoCaracsInvalidos : campo = "Inscrição" : controle = txtINSCRICAO
            Case ResultadoGravacaoEmpresa.CNPJCaracsInvalidos : campo = "CNPJ" : controle = txtCNPJ
            Case ResultadoGravacaoEmpresa.EnderecoCaracsInvalidos : campo = "Endereço" : controle = txtENDERECO
            Case ResultadoGravacaoEmpresa.BairroCaracsInvalidos : campo = "Bairro" : controle = txtBAIRRO
            Case ResultadoGravacaoEmpresa.CidadeCaracsInvalidos : campo = "Cidade" : controle = txtCIDADE
            Case ResultadoGravacaoEmpresa.CepCaracsInvalidos : campo = "CEP" : controle = txtCEP
            Case ResultadoGravacaoEmpresa.UFCaracsInvalidos : campo = "UF" : controle = txtUF
            Case ResultadoGravacaoEmpresa.TelefoneCaracsInvalidos : campo = "Telefone" : controle = txtTELEFONE
            Case ResultadoGravacaoEmpresa.FaxCaracsInvalidos : campo = "Fax" : controle = txtFAX
            Case ResultadoGravacaoEmpresa.OBSCaracsInvalidos : campo = "Observações" : controle = txtOBS
            Case ResultadoGravacaoEmpresa.ResponsavelCaracsInvalidos : campo = "Responsável" : controle = txtRESPONSAVEL
            Case ResultadoGravacaoEmpresa.PaisCaracsInvalidos : campo = "País" : controle = txtPAIS
        End Select

        If controle IsNot Nothing Then
            ' The field label is translated on its own and slotted into the sentence, and
            ' MsgCaracteresInvalidos follows on a new line.
            MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra(campo) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            controle.Focus()
            Exit Sub
        End If

        ' The list is refreshed only when it is open; this form is also opened from Contas a Pagar.
        If VerificaFormAberto("frmEMPRESA") Then frmEMPRESA.Atualiza_Grade()

        ' Reached on success and on any result not handled above.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Only an OK in the dialog replaces the logo and sets mudouLogo; cancelling leaves both as
    ''' they were.
    ''' </summary>
    Private Sub lnkLOGO_ABRIR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLOGO_ABRIR.LinkClicked
        Dim arq_foto As New OpenFileDialog

        With arq_foto
            .Multiselect = False
            ' The part before the pipe is the translated description shown to the user; the part
            ' after is the pattern list used to filter files.
            .Filter = DLLSessao.TraduzPalavra("Arquivos de imagem") & " (*.gif; *.jpg; *.jpeg; *.bmp; *.wmf; *.png)|*.gif; *.jpg; *.jpeg; *.bmp; *.wmf; *.png"
            .Title = DLLSessao.TraduzPalavra("Selecione um arquivo") & "..."
        End With

        If arq_foto.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            picLOGO.Image = Galnelia.Comum.AbrirImagem(arq_foto.FileName)
            mudouLogo = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing counts as a logo change, so the save passes mudouLogo as True with no logo
    ''' attached.
    ''' </summary>
    Private Sub lnkLOGO_LIMPAR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLOGO_LIMPAR.LinkClicked
        picLOGO.Image = Nothing
        mudouLogo = True
    End Sub
End Class
