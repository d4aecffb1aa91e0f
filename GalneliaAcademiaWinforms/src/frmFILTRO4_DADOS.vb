' Edits one Filtro4 record: a description plus two optional process IDs, one allowed and one
' denied, chosen from combos filled from the processos table. Load positions and translates the
' form and fills both combos, which Carrega_dados relies on to select the saved processes;
' Carrega_dados is called from outside with an ID. Save asks for the password, reads the controls
' into a stuFILTRO4, then inserts or updates depending on xID_REGISTRO. Known failure results show
' a warning and keep the form open; anything else refreshes the list form and closes.
#Region "Imports"
Imports Galnelia.Comum.Filtro4
Imports Galnelia.Comum.Usuarios
Imports Galnelia.Comum.RestricoesCadastros
#End Region

Public Class frmFILTRO4_DADOS

    ''' <summary>
    ''' Zero means a new record. Only a successful lookup in Carrega_dados sets it, and its value
    ''' decides insert versus update on save.
    ''' </summary>
    Dim xID_REGISTRO As Integer = 0

    Public Sub Carrega_dados(ByVal xID As Integer)

        Cursor.Current = Cursors.WaitCursor

        Dim objFiltro4 As New Galnelia.Comum.Filtro4(DLLSessao)
        Dim dadosFiltro4 As New stuFILTRO4

        ' If the lookup fails, nothing is changed: the form stays in insert mode with empty
        ' fields, and only the cursor is reset.
        If objFiltro4.LocalizarFiltro4(xID, dadosFiltro4) = True Then

            xID_REGISTRO = xID
            txtDESCRICAO.Text = dadosFiltro4.Descricao

            ' An ID of zero or less means no process, so the combo keeps the SelectedIndex of -1
            ' set by EncheCombos.
            If dadosFiltro4.ProcessoLiberadoID > 0 Then
                Procura_Item_Combo(cboPROC_LIBERADO, dadosFiltro4.ProcessoLiberadoID.ToString)
            End If

            If dadosFiltro4.ProcessoNegadoID > 0 Then
                Procura_Item_Combo(cboPROC_NEGADO, dadosFiltro4.ProcessoNegadoID.ToString)
            End If

            lblSUBTITULO.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            Dim veRestrições As New Galnelia.Comum.RestricoesCadastros(DLLSessao)
            ' Save stays enabled only when the restriction check returns False. New records never
            ' reach this check.
            btnCONCLUIR.Enabled = Not veRestrições.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, TiposTelasCadastro.Filtro4, TiposAcao.Alterar)

        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub frmFILTRO4_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        System.GC.Collect()
    End Sub

    Private Sub frmFILTRO4_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_tela()
        EncheCombos()
    End Sub

    Private Sub Ajusta_tela()

        'posiciona a tela
        Me.Location = New System.Drawing.Point(110, 30)

        'traduz os itens
        DLLSessao.TraduzTela(Me, Nothing, True, False)

        lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro4_Plural")
        ' The caption gets the plural name before the title is rebuilt below, so the " |"
        ' separator appears only on the label.
        Me.Text = Me.Text + " " + lblTITULO.Text

        lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro4_Plural")
        lblTITULO.Text += " |"

        ' The process panel is moved to its runtime spot here; the link and its close button only
        ' toggle its visibility.
        pnlPROCESSO.Location = New System.Drawing.Point(374, 5)

        ' The subtitle sits 8 pixels past the title's width, so it follows the translated title
        ' and its separator.
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 8
    End Sub

    Private Sub EncheCombos()
        Dim tb As DataTable
        Dim objConsultas As New Galnelia.Comum.Consultas(DLLSessao)

        tb = objConsultas.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
        cboPROC_LIBERADO.DataSource = tb
        cboPROC_LIBERADO.DisplayMember = "descricao"
        cboPROC_LIBERADO.ValueMember = "id"
        cboPROC_LIBERADO.SelectedIndex = -1

        ' Running the query again gives each combo its own DataTable. Sharing one table would bind
        ' both combos to the same position, so picking a process in one would change the other.
        tb = objConsultas.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
        cboPROC_NEGADO.DataSource = tb
        cboPROC_NEGADO.DisplayMember = "descricao"
        cboPROC_NEGADO.ValueMember = "id"
        cboPROC_NEGADO.SelectedIndex = -1

        ' The link to the process panel appears only when at least one process exists.
        If cboPROC_LIBERADO.Items.Count > 0 Then
            lnkPROCESSOS.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Fecha o formulário atual
    ''' </summary>
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        ' Typed text is matched exactly against the items; text with no match gives -1, so that
        ' process is saved as unset. For example, typing a name missing from the list leaves
        ' ProcessoLiberadoID at its default.
        cboPROC_LIBERADO.SelectedIndex = cboPROC_LIBERADO.FindStringExact(cboPROC_LIBERADO.Text)
        cboPROC_NEGADO.SelectedIndex = cboPROC_NEGADO.FindStringExact(cboPROC_NEGADO.Text)

        Cursor.Current = Cursors.WaitCursor

        ' Disabled while saving so repeated clicks cannot submit twice. It is re-enabled below
        ' whatever the result.
        btnCONCLUIR.Enabled = False

        Dim objFiltro4 As New Galnelia.Comum.Filtro4(DLLSessao)
        Dim dadosFiltro4 As New stuFILTRO4
        Dim resp As ResultadoGravacaoFiltro4

        dadosFiltro4.Descricao = txtDESCRICAO.Text

        If cboPROC_LIBERADO.SelectedIndex > -1 Then
            dadosFiltro4.ProcessoLiberadoID = CInt(cboPROC_LIBERADO.SelectedValue)
        End If

        If cboPROC_NEGADO.SelectedIndex > -1 Then
            dadosFiltro4.ProcessoNegadoID = CInt(cboPROC_NEGADO.SelectedValue)
        End If

        If xID_REGISTRO = 0 Then
            resp = objFiltro4.IncluirFiltro4(dadosFiltro4)
        Else
            resp = objFiltro4.AlterarFiltro4(xID_REGISTRO, dadosFiltro4)
        End If

        btnCONCLUIR.Enabled = True

        Cursor.Current = Cursors.Default

        ' Each case listed here warns and exits with the form still open; any other result falls
        ' through to the refresh and close.
        Select Case resp

            Case ResultadoGravacaoFiltro4.DescricaoJaExistente

                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um registro cadastrado com esta descrição", False, False),
                                Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()
                Exit Sub

            Case ResultadoGravacaoFiltro4.DescricaoVazia

                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) + " " + DLLSessao.TraduzPalavra("Descrição", False, False),
                                Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()
                Exit Sub

            Case ResultadoGravacaoFiltro4.DescricaoCaracsInvalidos

                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Descrição", False, False) & "' " &
                                DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                txtDESCRICAO.Focus()
                Exit Sub

            ' Only an update can target a record that is missing.
            Case ResultadoGravacaoFiltro4.RegistroNaoEncontrado

                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado", False, False),
                                Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            Case ResultadoGravacaoFiltro4.UsuarioNaoEncontrado

                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False),
                                Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

        End Select

        ' The list form's grid is refreshed before closing so it shows the saved record.
        frmFILTRO4.Atualiza_Grade()
        Me.Close()

    End Sub

    Private Sub cmdPROC_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPROC_FECHAR.Click

        pnlPROCESSO.Visible = False

    End Sub

    Private Sub lnkPROCESSOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPROCESSOS.LinkClicked

        pnlPROCESSO.Visible = True

    End Sub
End Class
