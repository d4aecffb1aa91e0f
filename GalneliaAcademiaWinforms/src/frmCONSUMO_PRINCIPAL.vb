' Runs a point-of-sale counter screen: it finds a customer by typed number or by fingerprint,
' collects products into an in-memory item table, and on closing the sale writes one receivable
' and one stock withdrawal per item. The person is kept in PessoaID, and the current product is
' kept in the product text boxes, with its id in txtPRODUTO_CODIGO.Tag. Items go from those boxes
' into dtITENS through btnADICIONAR and leave it through btnREMOVER_PRODUTO or btnLIMPAR. The
' sale-closing handler first validates through ConsisteDados, which also decides whether the sale
' is paid on the spot, then posts the rows, optionally prints a ticket, and always clears the
' form. Loading must run AjustaTela before the other steps, because it creates dtITENS and the
' combo sources that later handlers read.
Imports Galnelia.Comum.modPUBLICO
Imports System.IO
Imports Galnelia.ControlsNet
Imports Galnelia.Comum.ScannersDigitais

Public Class frmCONSUMO_PRINCIPAL

    ''' <summary>
    ''' Holds columns index, id, codigo, descricao, valor, quantidade and total. Index equals the
    ''' row's position (0..n-1), and removal relies on that.
    ''' </summary>
    Private dtITENS As DataTable 'Itens da venda
    ''' <summary>
    ''' Zero means no person is selected. It is set by LocalizaPessoa, reset by LimpaCampos, and
    ''' checked by TrocaFoto and ConsisteDados.
    ''' </summary>
    Private PessoaID As Integer
    ''' <summary>
    ''' Reloaded by CarregaConfigs at load time and after the options dialog returns OK. It drives
    ''' the fingerprint button, the payment question, the default payment form and ticket printing.
    ''' </summary>
    Private Configs As Academia.ConfigConsumo.stuConfigs

    ''' <summary>
    ''' Polls for unread user messages every 3 seconds once started. The Shown handler calls the
    ''' tick directly, so the first check runs at once.
    ''' </summary>
    Private WithEvents tmrMSG As New Timer With {.Enabled = False, .Interval = 3000}


    Private Sub frmCONSUMO_PRINCIPAL_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing this form ends the whole application, including when TestaRegistro closes it
        ' during load.
        Application.Exit()
    End Sub

    Private Sub frmCONSUMO_PRINCIPAL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AjustaTela must run first, because it builds dtITENS, the grid columns and both combo
        ' boxes.
        AjustaTela()
        CarregaConfigs()
        ' May show the registration dialog and close the form before it is ever shown.
        TestaRegistro()
        txtBUSCA_NUMERO.Focus()
    End Sub

    Private Sub frmCONSUMO_PRINCIPAL_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the two overlay panels, capture animation and fingerprint processing, centred
        ' whenever the window is resized.
        CentralizaObjeto(pnlANI, Me)
        CentralizaObjeto(pnlPROC_DIGITAL, Me)
    End Sub

    Private Sub frmCONSUMO_PRINCIPAL_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TestaFecharSplash()
        ' Runs the first message check immediately. The tick handler then starts the timer for the
        ' later checks.
        tmrMSG_Tick(sender, e)
    End Sub

    Private Sub AjustaTela()
        Dim Consultas As New Galnelia.Comum.Consultas(DLLSessao)

        DLLSessao.TraduzTela(Me)
        lblUSUARIO_NOME.Text = DLLSessao.DadosUsuario.Nome
        btnOPCOES.Enabled = DLLSessao.DadosUsuario.Administrador

        lblN_IDENTIFICADOR.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
        lblN_FOLHA.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")

        ' The item table is built by hand and bound to the grid, so the grid's columns come from
        ' these names. The index and id columns are hidden but still read by the removal and
        ' sale-closing code.
        dtITENS = New DataTable
        dtITENS.Columns.Add("index", GetType(Integer))
        dtITENS.Columns.Add("id", GetType(Integer))
        dtITENS.Columns.Add("codigo", GetType(String))
        dtITENS.Columns.Add("descricao", GetType(String))
        dtITENS.Columns.Add("valor", GetType(Double))
        dtITENS.Columns.Add("quantidade", GetType(Double))
        dtITENS.Columns.Add("total", GetType(Double))

        dgvITENS.DataSource = dtITENS
        dgvITENS.Columns("index").Visible = False
        dgvITENS.Columns("id").Visible = False

        dgvITENS.Columns("codigo").Width = 70
        dgvITENS.Columns("codigo").HeaderText = "Código"

        dgvITENS.Columns("descricao").Width = 100
        dgvITENS.Columns("descricao").HeaderText = "Descrição"

        dgvITENS.Columns("valor").Width = 75
        dgvITENS.Columns("valor").HeaderText = "Valor"
        dgvITENS.Columns("valor").DefaultCellStyle.Format = "0.00"

        dgvITENS.Columns("quantidade").Width = 75
        dgvITENS.Columns("quantidade").HeaderText = "Quantidade"
        dgvITENS.Columns("quantidade").DefaultCellStyle.Format = "0.00"

        dgvITENS.Columns("total").Width = 75
        dgvITENS.Columns("total").HeaderText = "Total"
        dgvITENS.Columns("total").DefaultCellStyle.Format = "0.00"
        DLLSessao.TraduzGrid(dgvITENS)

        ' Setting SelectedIndex fires cboTIPO_FOTO_SelectedIndexChanged. With PessoaID still 0,
        ' TrocaFoto simply clears the photo.
        Dim tabela = Consultas.RetornaTabela("select id, descricao from fotos_cadastro order by ordem")
        cboTIPO_FOTO.DataSource = tabela
        cboTIPO_FOTO.DisplayMember = "descricao"
        cboTIPO_FOTO.ValueMember = "id"
        cboTIPO_FOTO.SelectedIndex = 0

        ' The ids 0, 2, 3 and 4 become SelectedValue, which the search handlers pass to
        ' LocalizaPessoa as the search field. Row 0 is the identifier entry, which TrataTemplate
        ' selects after a fingerprint match.
        tabela = New DataTable
        tabela.Columns.Add("id", GetType(Integer))
        tabela.Columns.Add("descricao", GetType(String))
        tabela.Rows.Add(0, lblN_IDENTIFICADOR.Text)
        tabela.Rows.Add(2, lblN_FOLHA.Text)
        tabela.Rows.Add(3, DLLSessao.TraduzPalavra("RG"))
        tabela.Rows.Add(4, DLLSessao.TraduzPalavra("CPF"))

        cboBUSCA_TIPO.DataSource = tabela
        cboBUSCA_TIPO.DisplayMember = "descricao"
        cboBUSCA_TIPO.ValueMember = "id"
        cboBUSCA_TIPO.SelectedIndex = 0

        ' Custom logo and icon files in the application folder replace the defaults only when they
        ' exist.
        If File.Exists(DLLSessao.CaminhoApp + "jcm.lgt") Then
            imgLOGO.Image = Image.FromFile(DLLSessao.CaminhoApp + "jcm.lgt")
        End If

        ' On a customised install the title and heading show the application title, and Label2 is
        ' hidden.
        If EhPersonalizado() Then
            Me.Text = DLLSessao.TraduzPalavra("Frente de Caixa") + " - " + DLLSessao.TituloAplicacao
            Label2.Text = ""
            Label2.Visible = False
            ApplicationTitle.Text = DLLSessao.TituloAplicacao + vbCrLf + DLLSessao.TraduzPalavra("Frente de Caixa")
        End If
        If File.Exists(DLLSessao.CaminhoApp + "jcm.icn") Then Me.Icon = New Icon(DLLSessao.CaminhoApp + "jcm.icn")
    End Sub

    Private Sub CarregaConfigs()
        Dim Configuracoes As New Galnelia.Academia.ConfigConsumo(DLLSessao)

        Configs = Configuracoes.CarregaConfigs()

        ' The fingerprint search button only appears when the configuration enables it.
        btnLOCALIZAR_BIO.Visible = Configs.LocalizarComDigital
    End Sub

    ''' <summary>
    ''' Resets the person selection, including the search box, so a failed lookup also wipes the
    ''' number that was typed.
    ''' </summary>
    Private Sub LimpaCampos()
        PessoaID = 0

        txtBUSCA_NUMERO.Clear()
        txtN_IDENTIFICADOR.Clear()
        txtN_FOLHA.Clear()
        txtNOME.Clear()
        txtCLASSIFICACAO.Clear()
        imgFOTO.Image = Nothing
    End Sub

    Private Sub LocalizaPessoa(ByVal TipoBusca As Galnelia.Academia.Pessoas.CamposPesquisa,
                               ByVal Numero As String)
        Dim Pessoas As New Galnelia.Academia.Pessoas(DLLSessao)
        Dim xPESSOA As New Academia.Pessoas.stuPESSOA
        Dim Classificacoes As New Galnelia.Comum.Classificacoes(DLLSessao)

        ' RetornaID turns the typed number into an id for the chosen field. Zero or less means
        ' nothing matched.
        PessoaID = Pessoas.RetornaID(TipoBusca, Numero)

        ' The person is shown only if the id is positive, the record loads, and the state is not
        ' Desligado. Any other outcome clears every person field and leaves PessoaID at 0.
        If PessoaID > 0 AndAlso Pessoas.LocalizarPessoa(PessoaID, xPESSOA) AndAlso xPESSOA.Estado <> Galnelia.Comum.TipoEstadoPessoa.Desligado Then
            txtN_IDENTIFICADOR.Text = xPESSOA.NIdentificador
            txtN_FOLHA.Text = xPESSOA.NFolha
            txtNOME.Text = xPESSOA.Nome
            txtCLASSIFICACAO.Text = Classificacoes.RetornaDescricao(xPESSOA.ClassificacaoID)

            ' Loads the photo of the kind chosen in cboTIPO_FOTO, using the PessoaID just set.
            TrocaFoto()
        Else
            LimpaCampos()
        End If
    End Sub

    ''' <summary>
    ''' Sends a captured fingerprint template to the online server and, on a match, loads the person
    ''' whose identifier number the server returns. Capture failures are only reported.
    ''' </summary>
    Private Sub TrataTemplate(ByVal Template As Galnelia.Comum.ScannersDigitais.TemplateScanner)
        Dim Servidor As String = "", Porta As String
        Dim binding As ServiceModel.NetTcpBinding
        Dim Resultado As String
        Dim ServidorOnline As Galnelia.Comum.IWCFServicoOnline
        Dim ServidorFactory As ServiceModel.ChannelFactory(Of Galnelia.Comum.IWCFServicoOnline) = Nothing

        If Template.Falha Then
            MsgBox(Template.MensagemFalha, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Else
            Try
                ' The image is dropped before sending, so only the template data goes to the
                ' server.
                Template.Imagem = Nothing
                Porta = ""

                ' Fills Servidor and Porta by reference. Both are joined into the net.tcp address
                ' below.
                Galnelia.Comum.modPUBLICO.RetornaIPePortaServidorOnline(Servidor, Porta, DLLSessao)

                lblPROC_DIG_MSG.Text = DLLSessao.TraduzPalavra("Processando") + "..."
                btnPROC_BIO_FECHAR.Visible = False
                prgPROC_DIG.Visible = True

                ' DoEvents lets the "Processando" panel paint before the blocking network call.
                pnlPROC_DIGITAL.BringToFront()
                pnlPROC_DIGITAL.Visible = True
                pnlPROC_DIGITAL.Refresh()
                Application.DoEvents()

                ' Open, send and receive all use the same 3-second limit, so an unreachable server
                ' fails fast into one of the Catch blocks.
                binding = New ServiceModel.NetTcpBinding
                binding.Security.Mode = ServiceModel.SecurityMode.None
                binding.OpenTimeout = New TimeSpan(0, 0, 3)
                binding.SendTimeout = binding.OpenTimeout
                binding.ReceiveTimeout = binding.OpenTimeout

                ServidorFactory = New ServiceModel.ChannelFactory(Of Galnelia.Comum.IWCFServicoOnline)(binding, "net.tcp://" +
                                                                                                                    Servidor +
                                                                                                                    ":" +
                                                                                                                    Porta)
                ServidorOnline = ServidorFactory.CreateChannel
                Resultado = ServidorOnline.ConsultaTemplateServidor(Template)
                ServidorFactory.Close()

                ' An empty reply means no match. The panel stays open with the close button
                ' visible so the message can be read, and the person fields are cleared.
                If Resultado.Length = 0 Then
                    lblPROC_DIG_MSG.Text = DLLSessao.TraduzPalavra("Biometria não encontrada")
                    btnPROC_BIO_FECHAR.Visible = True
                    prgPROC_DIG.Visible = False

                    LimpaCampos()
                Else
                    ' A non-empty reply is treated as an identifier number. It is written into the
                    ' search box and looked up with the identifier search.
                    cboBUSCA_TIPO.SelectedIndex = 0
                    txtBUSCA_NUMERO.Text = Resultado
                    LocalizaPessoa(Galnelia.Academia.Pessoas.CamposPesquisa.NIdentificador, Resultado)
                End If
            Catch ex As ServiceModel.EndpointNotFoundException
                MsgBox(DLLSessao.TraduzPalavra("Não foi possível conectar com o servidor de biometria"), vbExclamation + vbOKOnly)
            Catch ex As Exception
                MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao comunicar com o servidor") + vbCrLf + vbCrLf + ex.Message, vbCritical + vbOKOnly)
            Finally
                ' The panel is hidden unless the not-found message is waiting for the user to
                ' close it. Abort also tears down the factory when an exception skipped Close.
                If Not btnPROC_BIO_FECHAR.Visible Then pnlPROC_DIGITAL.Visible = False
                If ServidorFactory IsNot Nothing Then ServidorFactory.Abort()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected kind of photo for the current person, or nothing when no person is
    ''' selected.
    ''' </summary>
    Private Sub TrocaFoto()
        If PessoaID > 0 Then
            Dim Pessoas As New Galnelia.Academia.Pessoas(DLLSessao)

            imgFOTO.Image = Pessoas.AbreFoto(PessoaID, cboTIPO_FOTO.SelectedValue)
        Else
            imgFOTO.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Fills the product boxes from the product id. The id goes into the Tag, which ConsisteAdd and
    ''' btnADICIONAR read. An unknown id clears the boxes and sets the Tag back to 0.
    ''' </summary>
    Private Sub LocalizaProduto(ByVal ProdutoID As Integer)
        Dim Produtos As New Academia.Produtos(DLLSessao)
        Dim xPRODUTO As New Academia.Produtos.stuPRODUTO

        If Produtos.LocalizarProduto(ProdutoID, xPRODUTO) Then
            txtPRODUTO_CODIGO.Tag = ProdutoID
            txtPRODUTO_CODIGO.Text = xPRODUTO.Codigo
            txtPRODUTO_DESCRICAO.Text = xPRODUTO.Descricao
            txtPRODUTO_VALOR.Text = AcertaSeparador(xPRODUTO.Valor)
            ' A found product starts at quantity 1, so the total equals the unit price until the
            ' quantity changes.
            txtQUANTIDADE.Text = AcertaSeparador(1)

            CalculaTotal()

            txtQUANTIDADE.Focus()
        Else
            LimpaDadosProduto()
        End If
    End Sub

    Private Sub LimpaDadosProduto()
        ' A Tag of 0 is the "no product chosen" marker that ConsisteAdd rejects.
        txtPRODUTO_CODIGO.Tag = 0
        txtPRODUTO_CODIGO.Clear()
        txtPRODUTO_DESCRICAO.Clear()
        txtPRODUTO_VALOR.Clear()
        txtQUANTIDADE.Clear()
        txtTOTAL.Clear()
    End Sub

    ''' <summary>
    ''' Recomputes the line total only when both boxes hold numbers. For example, quantity 2 and
    ''' price 3.50 give AcertaSeparador(7). Otherwise the previous total is left as it is.
    ''' </summary>
    Private Sub CalculaTotal()
        If IsNumeric(txtQUANTIDADE.Text) And IsNumeric(txtPRODUTO_VALOR.Text) Then
            txtTOTAL.Text = AcertaSeparador(CDbl(txtQUANTIDADE.Text) * CDbl(txtPRODUTO_VALOR.Text))
        End If
    End Sub

    ''' <summary>
    ''' Sums the total column of every item row into the sale total label. An empty table shows
    ''' AcertaSeparador(0).
    ''' </summary>
    Private Sub CalculaTotalVenda()
        Dim Total As Double = 0

        For Each Linha As DataRow In dtITENS.Rows
            Total += CDbl(Linha("total"))
        Next

        lblTOTAL.Text = AcertaSeparador(Total)
    End Sub

    ''' <summary>
    ''' Checks, in this order, that a product is chosen and that the quantity is above zero. It
    ''' shows a message and focuses the offending box on the first failure.
    ''' </summary>
    Private Function ConsisteAdd() As Boolean
        If CInt(txtPRODUTO_CODIGO.Tag) = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") + " '" + DLLSessao.TraduzPalavra("Código do Produto") + "' " + DLLSessao.TraduzPalavra("corretamente").ToLower, vbExclamation + vbOKOnly)
            txtPRODUTO_CODIGO.Focus()

            Return False
        ElseIf CDbl(txtQUANTIDADE.Text) <= 0 Then
            MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Quantidade") + "' " + DLLSessao.TraduzPalavra("deve ser maior que zero").ToLower, vbExclamation + vbOKOnly)
            txtQUANTIDADE.Focus()

            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' For an unregistered system, it appends a marker to the title and reads the stored access
    ''' count. Only a count above 40, such as 41, opens the registration dialog and then closes the
    ''' form. A count of exactly 40 still passes.
    ''' </summary>
    Private Sub TestaRegistro()
        Dim MaxAcessos As Integer = 40

        If Not DLLSessao.EhSistemaRegistrado() Then
            Text &= " (" + DLLSessao.TraduzPalavra("Não registrado") + ")"

            Dim Consultas As New Galnelia.Comum.Consultas(DLLSessao)
            Dim AcessosAtual As Integer = 0

            Dim TabelaAcessos As DataTable = Consultas.RetornaTabela("select acessos from REGISTRO_SISTEMA_config")
            Try
                ' A missing row, a null value or an unconvertible value all leave the count at 0.
                If TabelaAcessos.Rows.Count > 0 AndAlso Not IsDBNull(TabelaAcessos.Rows(0)(0)) Then
                    Try
                        AcessosAtual = TabelaAcessos.Rows(0)(0)
                    Catch ex As Exception
                    End Try
                End If
            Finally
                If TabelaAcessos IsNot Nothing Then TabelaAcessos.Dispose()
            End Try

            If MaxAcessos < AcessosAtual Then
                frmREGISTRO.ShowDialog()
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnSAIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAIR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fires whenever the quantity box loses focus, so the separator is normalised and the line
    ''' total refreshed before Adicionar reads the box.
    ''' </summary>
    Private Sub txtQUANTIDADE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQUANTIDADE.LostFocus
        Const tamLIMITE As Integer = 10

        txtQUANTIDADE.Text = AcertaSeparador(txtQUANTIDADE.Text)

        ' Keeps only the first 10 characters, matching MaxLength. For example, 11 characters
        ' lose the last one.
        If txtQUANTIDADE.TextLength > tamLIMITE Then txtQUANTIDADE.Text = txtQUANTIDADE.Text.Substring(0, tamLIMITE)

        CalculaTotal()
    End Sub

    Private Sub cboTIPO_FOTO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTIPO_FOTO.SelectedIndexChanged
        TrocaFoto()
    End Sub

    Private Sub btnLOCALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLOCALIZAR.Click
        ' SelectedValue carries the id column of cboBUSCA_TIPO, which selects the field to search.
        LocalizaPessoa(cboBUSCA_TIPO.SelectedValue, txtBUSCA_NUMERO.Text)
    End Sub

    Private Sub txtBUSCA_NUMERO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBUSCA_NUMERO.LostFocus
        ' Leaving the search box runs the same lookup as the button. If the number is not found,
        ' the box is emptied.
        LocalizaPessoa(cboBUSCA_TIPO.SelectedValue, txtBUSCA_NUMERO.Text)
    End Sub

    ''' <summary>
    ''' Shows the capture animation while the scanner call blocks. The button is disabled for the
    ''' duration so a second capture cannot be started.
    ''' </summary>
    Private Sub btnLOCALIZAR_BIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLOCALIZAR_BIO.Click
        Dim Henry7x As New Galnelia.Comum.Henry7x(DLLSessao)
        Dim Template As Galnelia.Comum.ScannersDigitais.TemplateScanner

        btnLOCALIZAR_BIO.Enabled = False

        pnlANI.Visible = True
        pnlANI.BringToFront()
        pnlANI.Refresh()
        Application.DoEvents()

        ' Capture errors come back inside the template, and TrataTemplate reports them.
        Template = Henry7x.CapturaScannerSuprema(Nothing)

        pnlANI.Visible = False

        TrataTemplate(Template)

        btnLOCALIZAR_BIO.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the person, the current product and all items, then recomputes the total label to
    ''' zero. The sale-closing handler also ends by calling this.
    ''' </summary>
    Private Sub btnLIMPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLIMPAR.Click
        LimpaCampos()
        LimpaDadosProduto()
        dtITENS.Rows.Clear()
        CalculaTotalVenda()
    End Sub

    ''' <summary>
    ''' The typed product code is resolved to an id on every focus loss. An unknown code resolves to
    ''' an id that LocalizaProduto cannot find, which clears the product boxes.
    ''' </summary>
    Private Sub txtPRODUTO_CODIGO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRODUTO_CODIGO.LostFocus
        Dim ProdutoID As Integer
        Dim Produtos As New Academia.Produtos(DLLSessao)

        ProdutoID = Produtos.RetornaID(txtPRODUTO_CODIGO.Text)
        LocalizaProduto(ProdutoID)
    End Sub

    Private Sub btnADICIONAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADICIONAR.Click
        If Not ConsisteAdd() Then Exit Sub

        ' The new row's index is the row count before the add, so indexes stay equal to row
        ' positions. For example, with three rows the new row gets index 3.
        dtITENS.Rows.Add(dtITENS.Rows.Count,
                         CInt(txtPRODUTO_CODIGO.Tag),
                         txtPRODUTO_CODIGO.Text,
                         txtPRODUTO_DESCRICAO.Text,
                         CDbl(txtPRODUTO_VALOR.Text),
                         CDbl(txtQUANTIDADE.Text),
                         CDbl(txtTOTAL.Text))

        CalculaTotalVenda()

        ' The product boxes are emptied and refocused so the next item can be typed straight away.
        LimpaDadosProduto()
        txtPRODUTO_CODIGO.Focus()
    End Sub

    Private Sub btnREMOVER_PRODUTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREMOVER_PRODUTO.Click
        If dgvITENS.SelectedRows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione um item para excluir"), vbExclamation + vbOKOnly)
        ElseIf MsgBox(DLLSessao.TraduzPalavra("Deseja excluir os itens selecionados?"), vbQuestion + vbYesNo) = vbYes Then
            ' Collects the hidden index of each selected row. Positions in dtITENS equal these
            ' indexes, because adds append and removals renumber.
            Dim Itens As List(Of Integer) = New List(Of Integer)

            For Each Linha As DataGridViewRow In dgvITENS.SelectedRows
                Itens.Add(CInt(Linha.Cells("index").Value))
            Next

            ' Removing from the highest index down keeps the lower positions valid. For example,
            ' with selection {3, 1}, row 3 is removed first and then row 1.
            Itens.Sort()

            For i As Integer = Itens.Count - 1 To 0 Step -1
                dtITENS.Rows.RemoveAt(Itens(i))
            Next

            ' Renumbers the remaining rows 0..n-1 so later removals can again use the index as the
            ' position.
            For i As Integer = 0 To dtITENS.Rows.Count - 1
                dtITENS.Rows(i)("index") = i
            Next

            CalculaTotalVenda()
        End If
    End Sub

    ''' <summary>
    ''' The search dialog leaves ProdutoID at 0 or less when nothing was chosen, and then the
    ''' current product is left unchanged.
    ''' </summary>
    Private Sub btnPESQUISA_PRODUTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPESQUISA_PRODUTO.Click
        Dim FormBusca As New frmCONSUMO_BUSCA_PRODUTO

        FormBusca.ShowDialog()

        If FormBusca.ProdutoID > 0 Then LocalizaProduto(FormBusca.ProdutoID)
    End Sub

    Private Sub btnPROC_BIO_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROC_BIO_FECHAR.Click
        pnlPROC_DIGITAL.Visible = False
    End Sub

    Private Sub btnOPCOES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOPCOES.Click
        Dim FormOpcoes As New frmCONSUMO_OPCOES

        ' Settings are reloaded only when the options dialog confirms with OK.
        If FormOpcoes.ShowDialog() = Windows.Forms.DialogResult.OK Then CarregaConfigs()
    End Sub

    ''' <summary>
    ''' Validates the sale in order: person, visitor block, consumption password, items present,
    ''' payment form, and stock for the summed quantities. It stops at the first failure. On success
    ''' it has set xDADOS.Quitado, which the caller passes to every receivable and uses to decide
    ''' payment.
    ''' </summary>
    Private Function ConsisteDados(ByRef xDADOS As Comum.ContasReceber.stuCONTA_RECEBER) As Boolean
        Dim Pessoas As New Galnelia.Academia.Pessoas(DLLSessao)
        Dim xPESSOA As New Academia.Pessoas.stuPESSOA
        Dim Consultas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim Produtos As New Academia.Produtos(DLLSessao)
        Dim xPRODUTO As New Academia.Produtos.stuPRODUTO

        '1) Pessoa?
        If PessoaID = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione uma pessoa corretamente"), vbExclamation + vbOKOnly)
            txtBUSCA_NUMERO.Focus()

            Return False
        ElseIf Consultas.TemRegistros("select classificacao_id from pessoas where classificacao_id = 1 and id = " & CStr(PessoaID), 1) Then
            MsgBox(DLLSessao.TraduzPalavra("Não é possível alterar as contas desta pessoa pois ela é Visitante"), vbExclamation + vbOKOnly)
            txtBUSCA_NUMERO.Focus()

            Return False
        ElseIf Pessoas.LocalizarPessoa(PessoaID, xPESSOA) Then
            ' A person with a consumption password must confirm it in the password dialog.
            ' Cancelling aborts the sale.
            If Not String.IsNullOrEmpty(xPESSOA.SenhaConsumo) Then
                Dim FormSenha As New frmCONSUMO_SENHA

                FormSenha.InformarSenha(xPESSOA.SenhaConsumo)

                If FormSenha.ShowDialog() <> DialogResult.OK Then Return False
            End If
        End If

        '2) Itens Lançados?
        If dtITENS.Rows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Adicione pelo menos um produto para venda"), vbExclamation + vbOKOnly)
            txtPRODUTO_CODIGO.Focus()

            Return False
        End If

        '3) A PRAZO OU A VISTA
        If Configs.PerguntarAPrazoAvista Then
            Dim FormFormaPagto As New frmCONSUMO_PERGUNTA_FORMA_PAGTO

            FormFormaPagto.InformaPadrao(Configs.FormaPagamento)

            If FormFormaPagto.ShowDialog() = DialogResult.OK Then
                xDADOS.Quitado = (FormFormaPagto.FormaDePagamento = Galnelia.Academia.ConfigConsumo.TFormaPagamento.AVista)
            Else
                Return False
            End If
        Else
            xDADOS.Quitado = (Configs.FormaPagamento = Galnelia.Academia.ConfigConsumo.TFormaPagamento.AVista)
        End If

        '4) Dados do produto corretos?
        Dim dtPRODS As DataTable = New DataTable
        Dim Linha As DataRow
        Dim pos As Integer

        '4.1) Somando quantidades dos itens repetidos
        dtPRODS.Columns.Add("id", GetType(Integer))
        dtPRODS.Columns.Add("quantidade", GetType(Double))

        ' Merges repeated products before the stock check. For example, two rows of product 5 with
        ' quantities 2 and 3 become one row of quantity 5, which is compared to the stock.
        For Each LinhaITEM As DataRow In dtITENS.Rows
            pos = Procura_Item_Datatable(dtPRODS, "id", LinhaITEM("id").ToString)

            If pos = -1 Then
                Linha = dtPRODS.NewRow
                Linha("id") = LinhaITEM("id")
                Linha("quantidade") = 0
                dtPRODS.Rows.Add(Linha)
            Else
                Linha = dtPRODS.Rows(pos)
            End If

            Linha("quantidade") = CDbl(Linha("quantidade")) + CDbl(LinhaITEM("quantidade"))
        Next

        '4.2) Consistindo o estoque
        For Each Linha In dtPRODS.Rows
            ' A product that can no longer be loaded is skipped rather than rejected.
            If Produtos.LocalizarProduto(CInt(Linha("id")), xPRODUTO) Then
                If CDbl(Linha("quantidade")) > xPRODUTO.EstoqueAtual Then
                    MsgBox(DLLSessao.TraduzPalavra("Não é possível fechar a venda pois está faltando") + " '" + xPRODUTO.Descricao + "' " + DLLSessao.TraduzPalavra("no estoque"), vbExclamation + vbOKOnly)
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Prints the company header, one fixed-width line per item in dtITENS and the summed total on
    ''' the receipt printer over a serial connection. The columns are 8+19+7+7+7 = 48 characters
    ''' wide.
    ''' </summary>
    Private Sub ImprimeTicket(ByVal xDADOS As Comum.ContasReceber.stuCONTA_RECEBER)
        Dim Impressoras As New Galnelia.Comum.Diebold(DLLSessao)
        Dim Linha As String
        Dim TotalValores As Double = 0
        Dim xEMPRESA As New Academia.Empresas.stuEMPRESA
        Dim Empresas As New Academia.Empresas(DLLSessao, False, False)

        ' The company header always comes from company record 1.
        Empresas.LocalizarEmpresa(1, xEMPRESA)

        Impressoras.DesativarLog(Comum.Diebold.TLogCamada.TodasCamdas)

        Linha = Impressoras.AbrirComunicacao(Galnelia.Comum.Diebold.TComunicacao.Serial, 0)

        ' A non-empty string from AbrirComunicacao is an error message. In that case nothing is
        ' printed.
        If Not String.IsNullOrEmpty(Linha) Then
            MsgBox(Linha, vbExclamation + vbOKOnly)
        Else
            Impressoras.ConfigurarTimeout(2000, 5000)
            Impressoras.IniciaImpressao()

            'Cabeçalho da empresa
            Impressoras.Escrever(xEMPRESA.Nome, Comum.Diebold.TEstiloFonte.Enfatizado)
            Impressoras.NovaLinha()

            Impressoras.Escrever(xEMPRESA.Endereco, Comum.Diebold.TEstiloFonte.Normal)
            Impressoras.NovaLinha()

            Impressoras.Escrever(xEMPRESA.Bairro + " - " + xEMPRESA.Cidade + " - " + xEMPRESA.UF, Comum.Diebold.TEstiloFonte.Normal)
            Impressoras.NovaLinha()

            Impressoras.Escrever(DLLSessao.TraduzPalavra("CEP") + ": " + xEMPRESA.CEP + " - " +
                                 DLLSessao.TraduzPalavra("Fone") + ": " + xEMPRESA.Telefone, Comum.Diebold.TEstiloFonte.Normal)
            Impressoras.NovaLinha()

            Impressoras.Escrever(DLLSessao.TraduzPalavra("CNPJ") + ": " + xEMPRESA.CNPJ, Comum.Diebold.TEstiloFonte.Normal)
            Impressoras.NovaLinha()

            Impressoras.Escrever(DLLSessao.TraduzPalavra("Inscrição") + ": " + xEMPRESA.Inscricao, Comum.Diebold.TEstiloFonte.Normal)
            Impressoras.NovaLinha()

            Impressoras.NovaLinha()
            Impressoras.NovaLinha()
            Impressoras.NovaLinha()

            'Itens da comanda
            Linha = FormataCampo(DLLSessao.TraduzPalavra("Código"), 8)
            Linha &= FormataCampo(DLLSessao.TraduzPalavra("Descrição"), 19)
            Linha &= FormataCampo(DLLSessao.TraduzPalavra("Valor"), 7)
            Linha &= FormataCampo(DLLSessao.TraduzPalavra("Qtde"), 7)
            Linha &= FormataCampo(DLLSessao.TraduzPalavra("Total"), 7)

            Impressoras.Escrever(Linha, Comum.Diebold.TEstiloFonte.Enfatizado)
            Impressoras.NovaLinha()

            For Each ITEM As DataRow In dtITENS.Rows
                Linha = FormataCampo(ITEM("codigo").ToString, 8)
                Linha &= FormataCampo(ITEM("descricao").ToString, 19)
                Linha &= FormataCampo(AcertaSeparador(CDbl(ITEM("valor"))), 7)
                Linha &= FormataCampo(AcertaSeparador(CDbl(ITEM("quantidade"))), 7)
                Linha &= FormataCampo(AcertaSeparador(CDbl(ITEM("total"))), 7)

                Impressoras.Escrever(Linha, Comum.Diebold.TEstiloFonte.Normal)
                Impressoras.NovaLinha()

                ' The printed total is summed from the rows again instead of being read from
                ' lblTOTAL.
                TotalValores += CDbl(ITEM("total"))
            Next

            'Rodapé da comanda
            Impressoras.NovaLinha()

            Linha = DLLSessao.TraduzPalavra("Total") + ": "
            ' Pads the label so the 7-character value ends at column 48. For example, "Total: " is
            ' 7 characters, gets 48 - 14 = 34 spaces, and the value fills the last 7 columns.
            Linha &= StrDup(48 - (Linha.Length + 7), " ")

            Impressoras.Escrever(Linha, Comum.Diebold.TEstiloFonte.Enfatizado)
            Impressoras.Escrever(AcertaSeparador(TotalValores), Comum.Diebold.TEstiloFonte.Enfatizado)
            Impressoras.NovaLinha()
            Impressoras.NovaLinha()

            Impressoras.Escrever(DLLSessao.TraduzPalavra("Atendente") + ": ", Comum.Diebold.TEstiloFonte.Enfatizado)
            Impressoras.Escrever(DLLSessao.DadosUsuario.Nome, Comum.Diebold.TEstiloFonte.Normal)
            Impressoras.NovaLinha()

            Impressoras.FinalizaImpressao()
            Impressoras.FecharDispositivo()
        End If
    End Sub

    ''' <summary>
    ''' Forces a field to exactly Tamanho characters. Longer text is cut, so a 23-character
    ''' description keeps its first 19. Shorter text is padded on the right with spaces.
    ''' </summary>
    Private Function FormataCampo(ByVal Campo As String,
                                  ByVal Tamanho As Integer) As String
        If Campo.Length > Tamanho Then
            Return Campo.Substring(0, Tamanho)
        Else
            Return Campo.PadRight(Tamanho)
        End If
    End Function

    ''' <summary>
    ''' Posts the sale row by row. Each item becomes its own receivable, plus a cash payment when
    ''' the sale is paid, plus a negative stock movement. The form is cleared afterwards whatever
    ''' the outcome.
    ''' </summary>
    Private Sub btnFECHAR_VENDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR_VENDA.Click
        Dim Contas As New Galnelia.Comum.ContasReceber(DLLSessao)
        Dim Linha As DataRow
        Dim Resultado As Comum.ContasReceber.ResultadoGravacaoContaReceber
        Dim xDADOS As New Comum.ContasReceber.stuCONTA_RECEBER
        Dim Estoque As New Academia.Estoque(DLLSessao)
        Dim xESTOQUE As New Academia.Estoque.stuESTOQUE
        Dim Pagamentos As New Galnelia.Comum.ContasReceberPagamento(DLLSessao)
        Dim xPAGAMENTO As New Comum.ContasReceberPagamento.stuCONTA_RECEBER_PAGAMENTO
        Dim ContaID As Integer

        ' ConsisteDados fills xDADOS.Quitado, which stays the same for every item posted below.
        If Not ConsisteDados(xDADOS) Then Exit Sub

        ' The button stays disabled while posting so the same sale cannot be posted twice.
        btnFECHAR_VENDA.Enabled = False

        xDADOS.PessoaID = PessoaID

        Try
            For Each Linha In dtITENS.Rows
                ' The one xDADOS structure is overwritten for each row. The person, due date
                ' (today) and Quitado carry over to every item.
                xDADOS.ProdutoID = CInt(Linha("id"))
                xDADOS.ValorUnitario = CSng(Linha("valor"))
                xDADOS.Quantidade = CDbl(Linha("quantidade"))
                xDADOS.Valor = CSng(Linha("valor")) * CDbl(Linha("quantidade"))
                xDADOS.Vencimento = Now.Date

                Resultado = Contas.IncluirContaReceber(xDADOS, False)

                ' A non-OK result only shows a message, and the loop goes on to the next item. The
                ' stock is withdrawn only for items whose receivable was saved.
                Select Case Resultado
                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.PessoaIDVazio
                        MsgBox(DLLSessao.TraduzPalavra("Selecione uma pessoa corretamente"), vbExclamation + vbOKOnly)
                        txtBUSCA_NUMERO.Focus()

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.ValorDeveSerPositivo
                        MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Valor") + "' " + DLLSessao.TraduzPalavra("deve ser positivo").ToLower, vbExclamation + vbOKOnly)
                        txtQUANTIDADE.Focus()

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), vbExclamation + vbOKOnly)

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), vbExclamation + vbOKOnly)

                    Case Comum.ContasReceber.ResultadoGravacaoContaReceber.OK
                        ' The new receivable's id is taken as the highest id among the receivables
                        ' this user wrote, so one saved meanwhile by another user is not taken.
                        Dim conCONTA As New Galnelia.Comum.Consultas(DLLSessao)
                        conCONTA.PreparaSelectComando("select id from contas_receber where alteracao_usu_id = @usuario_id order by id desc", 1)
                        conCONTA.Insere_Parametro("@usuario_id", DLLSessao.DadosUsuario.ID, Galnelia.DBA.TiposCampos.Inteiro)
                        Using tab As DataTable = conCONTA.RetornaSelectComando()
                            ContaID = CInt(tab.Rows(0)("id"))
                        End Using

                        ' A paid sale gets a cash payment for the full item value, against current
                        ' account 1, dated today.
                        If xDADOS.Quitado Then
                            'Marca a parcela como paga
                            xPAGAMENTO.ContaReceberID = ContaID
                            xPAGAMENTO.PagtoTipo = Galnelia.Comum.ContasReceberPagamento.TipoPagto.Dinheiro
                            xPAGAMENTO.PagtoData = Now.Date
                            xPAGAMENTO.PagtoValor = xDADOS.Valor
                            xPAGAMENTO.ContaCorrenteID = 1

                            Pagamentos.IncluirContaReceberPagamento(xPAGAMENTO)
                        End If

                        'Baixa no estoque
                        xESTOQUE.Data = Now.Date
                        xESTOQUE.Hora = Now.ToString("HH:mm:ss")
                        xESTOQUE.ProdutoID = xDADOS.ProdutoID
                        xESTOQUE.Quantidade = CDbl(Linha("quantidade")) * -1 'Valor negativo para verdadeiramente subtrair do estoque
                        xESTOQUE.TipoOrigem = Academia.Estoque.TiposDeOrigemEstoque.Venda
                        xESTOQUE.ValorUnitario = CSng(Linha("valor"))
                        xESTOQUE.PessoaID = PessoaID

                        Estoque.IncluirEstoque(xESTOQUE)
                End Select
            Next

            ' Printing happens after all rows are posted, and only when the configuration asks for
            ' it.
            If Configs.ImprimirTicketAoFecharVenda Then ImprimeTicket(xDADOS)
        Catch Ex As Exception
            GravaErro(Ex)

            MsgBox(DLLSessao.TraduzPalavra("Houve um erro inesperado") + ": " + vbCrLf + Ex.Message, vbCritical + vbOKOnly)
        End Try

        btnLIMPAR_Click(sender, e)

        txtBUSCA_NUMERO.Focus()
        btnFECHAR_VENDA.Enabled = True
    End Sub

    Private Sub btnRELATORIOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRELATORIOS.Click
        Dim Form As New frmCONSUMO_RELATORIOS

        Form.ShowDialog()
    End Sub

    ''' <summary>
    ''' Stops the timer while it queries the unread-message count for the logged-in user, then
    ''' restarts it. The next check therefore comes 3 seconds after this one ends.
    ''' </summary>
    Private Sub tmrMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMSG.Tick
        tmrMSG.Stop()

        Dim Consultas As New Comum.Consultas(DLLSessao)

        FlowLayoutPanel1.SuspendLayout()

        Using tab As DataTable = Consultas.RetornaTabela("select count(id) as c from usuarios_mensagens where destino_id = " +
                                                                   DLLSessao.DadosUsuario.ID.ToString +
                                                                   " and lido = " + Consultas.BooleanSQL(False), 0, False)
            Dim qtdMSGS As Integer = CInt(tab.Rows(0)("c"))

            ' One message gets the singular label, more get the plural with the count in
            ' parentheses. The font switches to bold only when it is not already bold.
            If qtdMSGS > 0 Then
                If qtdMSGS = 1 Then
                    lnkMENSAGENS.Text = "Mensagem Recebida"
                Else
                    lnkMENSAGENS.Text = "Mensagens Recebidas"
                End If

                imgMensagemAviso.Visible = True

                lnkMENSAGENS.Text &= " (" + qtdMSGS.ToString + ")"
                If Not lnkMENSAGENS.Font.Bold Then lnkMENSAGENS.Font = New Font(lnkMENSAGENS.Font, FontStyle.Bold)
            Else
                imgMensagemAviso.Visible = False
                lnkMENSAGENS.Text = "Mensagens"
                If lnkMENSAGENS.Font.Style <> FontStyle.Regular Then lnkMENSAGENS.Font = New Font(lnkMENSAGENS.Font, FontStyle.Regular)
            End If
        End Using

        FlowLayoutPanel1.ResumeLayout()

        tmrMSG.Start()
    End Sub

    Private Sub lnkMENSAGENS_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMENSAGENS.LinkClicked
        frmMENSAGENS_USUARIOS.Show()
    End Sub

    Private Sub lnkALT_USER_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkALT_USER.LinkClicked
        ' Opens the login screen over this form, then refreshes the user name and admin rights.
        ' The message check uses DadosUsuario.ID, so it follows the new user on its next tick.
        Dim FormLogin As New frmLOGIN With {.TelaJaAberta = True}

        FormLogin.ShowDialog()

        lblUSUARIO_NOME.Text = DLLSessao.DadosUsuario.Nome

        btnOPCOES.Enabled = DLLSessao.DadosUsuario.Administrador
    End Sub

    Private Sub imgFOTO_DoubleClick(sender As Object, e As EventArgs) Handles imgFOTO.DoubleClick
        ' Double-clicking opens the photo viewer only when a photo is loaded.
        If imgFOTO.Image Is Nothing Then Exit Sub

        Dim FormFoto As New frmDVR_CAPTURAR

        FormFoto.AbreFotoPessoa(imgFOTO.Image)
    End Sub
End Class
