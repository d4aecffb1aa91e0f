' Shows the stock movements of one product and lets the user add a manual stock entry for it. The
' caller must call InformarProduto before the form loads, because the Load handler uses the stored
' id and name to fill the label, grid and stock totals. AtualizaGrade reads the product's rows
' from produtos_estoque, ordered by date and time, and shows the minimum and current stock. The
' inclusion panel collects a quantity and a note. Its OK button checks the password and the
' quantity, saves a stuESTOQUE record, and on success refreshes the parent product form and this
' grid.
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmCONTROLE_ESTOQUE

    ''' <summary>
    ''' On a successful insert, this form's AtualizaEstoqueAtual is called, so it must be set before
    ''' any entry is saved.
    ''' </summary>
    Private form_produto As frmPRODUTOS_DADOS

    Dim produto_id As Integer
    Dim _nomeProduto As String

    ''' <summary>
    ''' Only stores the values and reloads nothing, so calling it after the form has loaded leaves
    ''' the label and grid unchanged.
    ''' </summary>
    Public Sub InformarProduto(ByVal ID As Integer, ByVal Nome As String, ByVal Formulario As frmPRODUTOS_DADOS)

        produto_id = ID
        _nomeProduto = Nome
        form_produto = Formulario

    End Sub

    Private Sub frmCONTROLE_ESTOQUE_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONTROLE_ESTOQUE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        AjustaTela()
        AtualizaGrade()
        Cursor.Current = Cursors.Default

    End Sub


    Private Sub AjustaTela()

        CentralizaObjeto(pnlINCLUIR, Me)
        DLLSessao.TraduzTela(Me)
        lblPRODUTO.Text = _nomeProduto

    End Sub

    ''' <summary>
    ''' Runs on load and again after each successful insert, so both the grid and the stock labels
    ''' show the new entry.
    ''' </summary>
    Private Sub AtualizaGrade()
        Dim x1 As New Comum.Consultas(DLLSessao)

        Dim sql As New System.Text.StringBuilder

        sql.Append("select id, data, hora, obs, quantidade ")
        sql.Append("from produtos_estoque ")
        sql.Append("where produto_id = ")
        ' The Integer is appended as its numeric text, e.g. product 15 gives "where produto_id =
        ' 15 order by data, hora".
        sql.Append(produto_id)
        sql.Append(" order by data, hora")

        dgvGRADE.DataSource = x1.RetornaTabela(sql.ToString)

        ' These lookups depend on the column names in the select above, so renaming a column there
        ' breaks these lines. The id column stays in the data but is hidden.
        dgvGRADE.Columns("id").Visible = False
        dgvGRADE.Columns("data").HeaderText = "Data"
        dgvGRADE.Columns("data").Width = 120
        dgvGRADE.Columns("hora").HeaderText = "Hora"
        dgvGRADE.Columns("hora").Width = 100
        dgvGRADE.Columns("obs").HeaderText = "Observações"
        dgvGRADE.Columns("obs").Width = 250
        dgvGRADE.Columns("quantidade").HeaderText = "Quantidade"
        dgvGRADE.Columns("quantidade").Width = 100
        dgvGRADE.Columns("quantidade").DefaultCellStyle.Format = "0.00"
        DLLSessao.TraduzGrid(dgvGRADE)

        Dim objProdutos As New Produtos(DLLSessao)
        Dim rst As Produtos.stuPRODUTO = Nothing

        ' The labels are updated only when the product is found; otherwise they keep their
        ' previous text and colour.
        If objProdutos.LocalizarProduto(produto_id, rst) Then
            lblMINIMO.Text = AcertaSeparador(rst.EstoqueMinimo).ToString
            lblDISPONIVEL.Text = AcertaSeparador(rst.EstoqueAtual).ToString

            ' A stock equal to the minimum counts as enough: with a minimum of 5, a stock of 5
            ' shows blue and 4.99 shows red.
            If rst.EstoqueAtual < rst.EstoqueMinimo Then
                lblDISPONIVEL.ForeColor = Color.Red
            Else
                lblDISPONIVEL.ForeColor = Color.Blue
            End If
        End If

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click

        ' Resets the panel each time it opens. The default uses a comma decimal and equals zero,
        ' which OK rejects, so the user must enter a value.
        txtQUANTIDADE.Text = "0,00"
        txtOBS.Clear()
        pnlINCLUIR.BringToFront()
        pnlINCLUIR.Visible = True
        txtQUANTIDADE.Focus()

    End Sub

    Private Sub btnINCLUIR_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR_FECHAR.Click
        pnlINCLUIR.Visible = False
    End Sub

    Private Sub txtQUANTIDADE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQUANTIDADE.LostFocus

        txtQUANTIDADE.Text = AcertaSeparador(txtQUANTIDADE.Text)

    End Sub

    Private Sub btnINCLUIR_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR_OK.Click

        ' The password check comes before any validation, and failing it leaves the panel open as
        ' it was.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        ' IsNumeric guards CDbl, and OrElse skips the conversion for non-numeric text. Only zero
        ' is rejected here, so a value such as "-2,00" goes on to IncluirEstoque.
        If Not IsNumeric(txtQUANTIDADE.Text) OrElse CDbl(txtQUANTIDADE.Text) = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a quantidade corretamente"), MsgBoxStyle.Exclamation)
            txtQUANTIDADE.Focus()

        Else
            ' Stays disabled while saving and is re-enabled after the Try for every outcome,
            ' including an exception.
            btnINCLUIR_OK.Enabled = False

            Dim objEstoque As New Estoque(DLLSessao)
            Dim rst As New Estoque.stuESTOQUE

            rst.Data = Now.Date
            ' The time is kept as 24-hour text, e.g. 14:05:09, separate from the date.
            rst.Hora = Now.ToString("HH:mm:ss")
            rst.ProdutoID = produto_id
            rst.OBS = txtOBS.Text
            rst.Quantidade = CDbl(txtQUANTIDADE.Text)
            rst.TipoOrigem = Estoque.TiposDeOrigemEstoque.LancamentoManual

            Try
                ' Each non-OK result only shows a message and leaves the panel open with its
                ' inputs for correction. A result not listed here shows nothing.
                Select Case objEstoque.IncluirEstoque(rst)

                    Case Estoque.ResultadoGravacaoEstoque.FaltaProdutoEmEstoque

                        MsgBox(DLLSessao.TraduzPalavra("Não é possível inserir o registro pois a quantidade em estoque do produto ficará negativa"), MsgBoxStyle.Exclamation)

                    Case Estoque.ResultadoGravacaoEstoque.HoraCaracsInvalidos

                        MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Hora") + "' " + DLLSessao.TraduzPalavra("possui caracteres inválidos") + vbCr + MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)

                    Case Estoque.ResultadoGravacaoEstoque.HoraVazia

                        MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") + " '" + DLLSessao.TraduzPalavra("Hora") + "'", MsgBoxStyle.Exclamation)

                    Case Estoque.ResultadoGravacaoEstoque.ObsCaracsInvalidos

                        MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Observações") + "' " + DLLSessao.TraduzPalavra("possui caracteres inválidos") + vbCr + MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                        txtOBS.Focus()

                    Case Estoque.ResultadoGravacaoEstoque.RegistroNaoEncontrado

                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)

                    Case Estoque.ResultadoGravacaoEstoque.UsuarioNaoEncontrado

                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)

                    Case Estoque.ResultadoGravacaoEstoque.ProdutoIDVazio

                        MsgBox(DLLSessao.TraduzPalavra("Produto não encontrado"), MsgBoxStyle.Exclamation)

                    Case Estoque.ResultadoGravacaoEstoque.OK
                        ' Only this branch refreshes the parent form and the grid and closes the
                        ' panel.
                        form_produto.AtualizaEstoqueAtual()
                        AtualizaGrade()
                        pnlINCLUIR.Visible = False
                End Select

            Catch ex As Exception
                ' The error is shown and logged, and the panel stays open.
                MsgBox(DLLSessao.TraduzPalavra("Houve um erro inesperado") + ": " + vbNewLine + ex.Message, MsgBoxStyle.Critical)
                GravaErro(ex)
            End Try

            btnINCLUIR_OK.Enabled = True
        End If

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        Dim frm As New frmREL_PRODUTOS
        Abre_Form(frm)
        ' The product id is passed only after Abre_Form has been called on the report form.
        frm.InformaProdutoFluxoEstoque(produto_id)
    End Sub

End Class
