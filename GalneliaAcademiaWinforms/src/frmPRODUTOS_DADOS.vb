Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmPRODUTOS_DADOS

    ''' <summary>
    ''' Zero means a new record. CarregaDados sets it only when the lookup succeeds.
    ''' </summary>
    Dim xID_PRODUTO As Integer = 0

    ''' <summary>
    ''' Loads an existing product into the form and switches it to edit mode. Call it only after the
    ''' form has been shown. The Load handler's AjustaTela clears the type combo's selection and
    ''' disables lnkESTOQUE, so running Load afterwards would undo what this method sets. If
    ''' LocalizarProduto returns False, nothing on the form changes and xID_PRODUTO keeps its value,
    ''' so on a fresh form a later save still inserts a new product.
    ''' </summary>
    Public Sub CarregaDados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim xProdutos As New Produtos(DLLSessao)
        Dim xProduto As New Produtos.stuPRODUTO

        ' LocalizarProduto fills xProduto and reports whether the id was found; only a True result
        ' changes the form.
        If xProdutos.LocalizarProduto(xID, xProduto) Then
            xID_PRODUTO = xID
            txtCODIGO.Text = xProduto.Codigo
            txtDESCRICAO.Text = xProduto.Descricao
            ' This works because Enche_combos bound the combo with ValueMember "id", so the
            ' product's type id selects the matching row.
            cboTIPO_PRODUTO.SelectedValue = xProduto.TipoProdutoID
            ' Always two decimals, so a value of 12.5 shows as "12.50", with the current culture's
            ' decimal mark.
            txtVALOR.Text = xProduto.Valor.ToString("0.00")
            ' Both stock figures pass through AcertaSeparador here, and the save path applies the
            ' same helper before CDbl reads them back.
            txtESTOQUE_MINIMO.Text = AcertaSeparador(xProduto.EstoqueMinimo)
            ' When this changes the value, it raises chkBLOQUEAR_ACESSO_CheckedChanged, which
            ' enables the tolerance box to match.
            chkBLOQUEAR_ACESSO.Checked = xProduto.BloquearAcesso
            txtBLOQUEAR_TOLERANCIA.Text = xProduto.BloquearTolerancia.ToString
            MostraEstoqueAtual(xProduto.EstoqueAtual)

            ' The stock is moved only through the stock control screen once the product exists.
            txtESTOQUE_ATUAL.ReadOnly = True
            lnkESTOQUE.Enabled = True

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            Dim xCadastroRest As New RestricoesCadastros(DLLSessao)
            ' The save button is disabled when VerificaRestricaoCadastro reports a restriction on
            ' altering products for the logged-in user. A new record never passes through here, so
            ' this form does not check it.
            btnCONCLUIR.Enabled = Not xCadastroRest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID,
                                    RestricoesCadastros.TiposTelasCadastro.ConsumoProdutos,
                                    RestricoesCadastros.TiposAcao.Alterar)
        End If

        ' Reached whether or not the product was found, so the wait cursor is always cleared.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Called back by frmCONTROLE_ESTOQUE after a stock movement is saved.
    ''' </summary>
    Public Sub AtualizaEstoqueAtual()
        Dim xProdutos As New Produtos(DLLSessao)
        Dim xProduto As New Produtos.stuPRODUTO

        ' Only the stock box is refreshed; unsaved edits in the other fields stay as typed. The
        ' link that leads here is enabled only after a successful load, so xID_PRODUTO is then the
        ' loaded id.
        If xProdutos.LocalizarProduto(xID_PRODUTO, xProduto) Then
            MostraEstoqueAtual(xProduto.EstoqueAtual)
        End If
    End Sub

    ''' <summary>
    ''' One formatter serves both the initial load and the refresh after a stock movement.
    ''' </summary>
    Private Sub MostraEstoqueAtual(ByVal Quantidade As Double)
        txtESTOQUE_ATUAL.Text = AcertaSeparador(Quantidade)
    End Sub

    Private Sub frmPRODUTOS_DADOS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmPRODUTOS_DADOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AjustaTela()
    End Sub

    Private Sub AjustaTela()
        Me.Top = 30
        Me.Left = 110

        DLLSessao.TraduzTela(Me, Nothing)

        Text = Text & " " & DLLSessao.TraduzPalavra("Produtos")

        ' Computed after TraduzTela, since the translated caption can change Label1's width; the
        ' status text then sits 8 pixels to its right.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8

        ' Runs on every load, which is why CarregaDados must come later to select the product's
        ' type.
        Enche_combos()

        ' New-record state: stock movements need a saved product id, so the link stays off until
        ' CarregaDados succeeds.
        lnkESTOQUE.Enabled = False
        ' Syncs the tolerance box with the checkbox here, because CheckedChanged fires only when
        ' the value actually changes.
        txtBLOQUEAR_TOLERANCIA.Enabled = chkBLOQUEAR_ACESSO.Checked
    End Sub

    Private Sub Enche_combos()
        Dim consultas As New Consultas(DLLSessao)

        ' Types are listed alphabetically; the combo shows descricao and yields id as
        ' SelectedValue.
        cboTIPO_PRODUTO.DataSource = consultas.RetornaTabela("select id, descricao from produtos_tipos order by descricao", 0, False)
        cboTIPO_PRODUTO.DisplayMember = "descricao"
        cboTIPO_PRODUTO.ValueMember = "id"
        ' No type is preselected, so a new product saved without a choice keeps TipoProdutoID at
        ' the structure's default, and the insert's result decides whether that is accepted.
        cboTIPO_PRODUTO.SelectedIndex = -1
    End Sub

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(sender As Object, e As EventArgs) Handles btnCONCLUIR.Click
        ' The registration password is asked before anything is validated or written; a refusal
        ' leaves the form as it is.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        ' Only the sale value is checked on the form; the other rules come back from
        ' IncluirProduto or AlterarProduto as a ResultadoGravacaoProduto.
        If Not IsNumeric(txtVALOR.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Valor de venda"), vbExclamation + vbOKOnly)
            txtVALOR.Focus()
            Exit Sub
        End If

        Dim xProdutos As New Produtos(DLLSessao)
        Dim xProduto As New Produtos.stuPRODUTO
        Dim xResultadoGravacao As Produtos.ResultadoGravacaoProduto

        xProduto.Codigo = txtCODIGO.Text
        xProduto.Descricao = txtDESCRICAO.Text
        ' With nothing selected, SelectedValue is Nothing and the type id is left unset.
        If cboTIPO_PRODUTO.SelectedValue IsNot Nothing Then
            xProduto.TipoProdutoID = CInt(cboTIPO_PRODUTO.SelectedValue)
        End If
        xProduto.Valor = CDbl(AcertaSeparador(txtVALOR.Text))
        ' The current stock is sent as well, though in edit mode its box is read-only and changes
        ' only through the stock control screen.
        xProduto.EstoqueAtual = CDbl(AcertaSeparador(txtESTOQUE_ATUAL.Text))
        xProduto.EstoqueMinimo = CDbl(AcertaSeparador(txtESTOQUE_MINIMO.Text))
        xProduto.BloquearAcesso = chkBLOQUEAR_ACESSO.Checked
        ' Val yields 0 for empty text, and Math.Min caps the number so CByte cannot overflow: "42"
        ' gives 42, "300" gives 255, "" gives 0.
        xProduto.BloquearTolerancia = CByte(Math.Min(255, Val(txtBLOQUEAR_TOLERANCIA.Text)))

        ' The choice between insert and update rests only on whether CarregaDados found a product.
        If xID_PRODUTO = 0 Then
            xResultadoGravacao = xProdutos.IncluirProduto(xProduto)
        Else
            xResultadoGravacao = xProdutos.AlterarProduto(xID_PRODUTO, xProduto)
        End If

        ' Each rejection shows a translated message and, where a field is at fault, focuses it;
        ' the form stays open for correction. A result not listed here neither closes the form nor
        ' shows anything.
        Select Case xResultadoGravacao
            Case Produtos.ResultadoGravacaoProduto.CodigoVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Código"), vbExclamation + vbOKOnly)
                txtCODIGO.Focus()

            Case Produtos.ResultadoGravacaoProduto.CodigoJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe um") & " '" & DLLSessao.TraduzPalavra("Produto") & "' " & DLLSessao.TraduzPalavra("cadastrado com este código"), vbExclamation + vbOKOnly)
                txtCODIGO.Focus()

            Case Produtos.ResultadoGravacaoProduto.CodigoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Código") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), vbExclamation + vbOKOnly)
                txtCODIGO.Focus()

            Case Produtos.ResultadoGravacaoProduto.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case Produtos.ResultadoGravacaoProduto.DescricaoJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe um") & " '" & DLLSessao.TraduzPalavra("Produto") & "' " & DLLSessao.TraduzPalavra("cadastrado com esta descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case Produtos.ResultadoGravacaoProduto.DescricaoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case Produtos.ResultadoGravacaoProduto.TipoProdutoNaoExiste
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Tipo de produto"), vbExclamation + vbOKOnly)
                cboTIPO_PRODUTO.Focus()

            Case Produtos.ResultadoGravacaoProduto.ValorMenorZero
                MsgBox(DLLSessao.TraduzPalavra("O valor de venda não pode ser negativo"), vbExclamation + vbOKOnly)
                txtVALOR.Focus()

            Case Produtos.ResultadoGravacaoProduto.EstoqueMinimoMenorZero
                MsgBox(DLLSessao.TraduzPalavra("O estoque mínimo não pode ser negativo"), vbExclamation + vbOKOnly)
                txtESTOQUE_MINIMO.Focus()

            Case Produtos.ResultadoGravacaoProduto.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), vbExclamation + vbOKOnly)

            Case Produtos.ResultadoGravacaoProduto.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), vbExclamation + vbOKOnly)

            Case Produtos.ResultadoGravacaoProduto.OK
                ' The product list is reloaded only if its form is open, so the new or changed row
                ' appears there before this form closes.
                If VerificaFormAberto("frmPRODUTOS") Then frmPRODUTOS.AtualizaGrade()
                Me.Close()
        End Select

    End Sub

    Private Sub lnkESTOQUE_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkESTOQUE.LinkClicked
        ' Me is passed so the stock screen can call AtualizaEstoqueAtual back. The description
        ' sent is the box's current text, which may be unsaved. ShowDialog blocks until that
        ' screen closes.
        Dim frm As New frmCONTROLE_ESTOQUE
        frm.InformarProduto(xID_PRODUTO, txtDESCRICAO.Text, Me)
        frm.ShowDialog()
    End Sub

    Private Sub chkBLOQUEAR_ACESSO_CheckedChanged(sender As Object, e As EventArgs) Handles chkBLOQUEAR_ACESSO.CheckedChanged
        txtBLOQUEAR_TOLERANCIA.Enabled = chkBLOQUEAR_ACESSO.Checked
    End Sub

    Private Sub txtBLOQUEAR_TOLERANCIA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBLOQUEAR_TOLERANCIA.KeyPress
        ' Lets through digits and control keys such as Backspace and swallows every other key, so
        ' typing can only produce a non-negative whole number.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Class
