''' <summary>
''' Edit form for one Filtro3 record, used both to create and to change it. Load positions and
''' translates the screen and fills the two process combos. Carrega_dados then switches the form to
''' edit mode by storing the record ID in xID_REGISTRO and selecting the saved processes, which only
''' works once the combos are filled, because EncheCombos clears their selection. Concluir reads
''' xID_REGISTRO to choose insert or update. It reports validation results from the library and, on
''' success, refreshes frmFILTRO3's grid and closes.
''' </summary>
Public Class frmFILTRO3_DADOS
    Dim xID_REGISTRO As Integer = 0

    Public Sub Carrega_dados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim iFILTRO3 As New Galnelia.Comum.Filtro3(DLLSessao)
        Dim crcFILTRO3 As New Galnelia.Comum.Filtro3.stuFILTRO3

        ' If the record is not found, xID_REGISTRO stays 0, so a later save inserts a new record
        ' instead of updating.
        If iFILTRO3.LocalizarFiltro3(xID, crcFILTRO3) = True Then
            xID_REGISTRO = xID

            txtDESCRICAO.Text = crcFILTRO3.Descricao

            ' An ID of 0 or less means no process is linked, so the combo is left without a
            ' selection.
            If crcFILTRO3.ProcessoLiberadoID > 0 Then
                Procura_Item_Combo(cboPROC_LIBERADO, crcFILTRO3.ProcessoLiberadoID.ToString)
            End If

            If crcFILTRO3.ProcessoNegadoID > 0 Then
                Procura_Item_Combo(cboPROC_NEGADO, crcFILTRO3.ProcessoNegadoID.ToString)
            End If

            lblSUBTITULO.Text = DLLSessao.TraduzPalavra("Editar", False, False)

            txtDESCRICAO.Focus()

            ' The restriction check runs only in edit mode; new records are not checked here.
            Dim restCadastros As New Comum.RestricoesCadastros(DLLSessao)
            With Me.btnCONCLUIR
                .Enabled = Not restCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Filtro3, Comum.RestricoesCadastros.TiposAcao.Alterar)
            End With
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmFILTRO3_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmFILTRO3_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_tela()
        EncheCombos()
    End Sub

    Private Sub Ajusta_tela()
        Me.Location = New Point(110, 30)

        DLLSessao.TraduzTela(Me, Nothing, True, False)

        lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro3_Plural")

        ' The caption takes the plural name before " |" is appended, so the window title never
        ' shows the separator.
        Me.Text = Me.Text & " " & lblTITULO.Text
        lblTITULO.Text &= " |"

        pnlPROCESSO.Location = New Point(374, 5)

        ' This runs after the title text is set, so the offset of 8 pixels uses the label's
        ' current width.
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 8
    End Sub

    Private Sub EncheCombos()
        Dim iCon As New Comum.Consultas(DLLSessao)

        ' Each combo gets its own table. If both shared one DataSource, WinForms would keep their
        ' selections in sync.
        cboPROC_LIBERADO.DataSource = iCon.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
        cboPROC_LIBERADO.DisplayMember = "descricao"
        cboPROC_LIBERADO.ValueMember = "id"
        ' Setting -1 drops the first row that binding selects automatically, so no process is
        ' preset.
        cboPROC_LIBERADO.SelectedIndex = -1

        cboPROC_NEGADO.DataSource = iCon.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
        cboPROC_NEGADO.DisplayMember = "descricao"
        cboPROC_NEGADO.ValueMember = "id"
        cboPROC_NEGADO.SelectedIndex = -1

        ' The link that opens the process panel appears only when at least one process exists.
        If cboPROC_LIBERADO.Items.Count > 0 Then
            lnkPROCESSOS.Visible = True
        End If
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) = False Then Exit Sub

        ' Typed text is matched back to the list. FindStringExact returns -1 for text that matches
        ' no item, which clears the selection, so typing an unknown name saves no process ID.
        Me.cboPROC_LIBERADO.SelectedIndex = Me.cboPROC_LIBERADO.FindStringExact(Me.cboPROC_LIBERADO.Text)
        Me.cboPROC_NEGADO.SelectedIndex = Me.cboPROC_NEGADO.FindStringExact(Me.cboPROC_NEGADO.Text)

        Cursor.Current = Cursors.WaitCursor
        btnCONCLUIR.Enabled = False

        Dim iFILTRO3 As New Galnelia.Comum.Filtro3(DLLSessao)
        Dim crcFILTRO3 As New Galnelia.Comum.Filtro3.stuFILTRO3

        crcFILTRO3.Descricao = txtDESCRICAO.Text
        ' With no selection, the ID keeps the structure's default value.
        If cboPROC_LIBERADO.SelectedIndex > -1 Then crcFILTRO3.ProcessoLiberadoID = CInt(cboPROC_LIBERADO.SelectedValue)
        If cboPROC_NEGADO.SelectedIndex > -1 Then crcFILTRO3.ProcessoNegadoID = CInt(cboPROC_NEGADO.SelectedValue)

        Dim rResp_Cabecalho As Comum.Filtro3.ResultadoGravacaoFiltro3

        If xID_REGISTRO = 0 Then
            rResp_Cabecalho = iFILTRO3.IncluirFiltro3(crcFILTRO3)
        Else
            rResp_Cabecalho = iFILTRO3.AlterarFiltro3(xID_REGISTRO, crcFILTRO3)
        End If

        ' The button is re-enabled before any message so the user can correct the description and
        ' retry.
        btnCONCLUIR.Enabled = True
        Cursor.Current = Cursors.Default

        ' Each listed failure shows a translated message and keeps the form open. Any other result
        ' counts as success and falls through to the refresh and close.
        Select Case rResp_Cabecalho
            Case Comum.Filtro3.ResultadoGravacaoFiltro3.DescricaoJaExistente
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um registro cadastrado com esta descrição", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
                Exit Sub
            Case Comum.Filtro3.ResultadoGravacaoFiltro3.DescricaoVazia
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Descrição", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()
                Exit Sub
            Case Comum.Filtro3.ResultadoGravacaoFiltro3.DescricaoCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Descrição", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()
                Exit Sub
            Case Comum.Filtro3.ResultadoGravacaoFiltro3.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Case Comum.Filtro3.ResultadoGravacaoFiltro3.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
        End Select

        ' The list form's grid is refreshed through its default instance so the saved change shows
        ' up.
        frmFILTRO3.Atualiza_Grade()

        Me.Close()
    End Sub

    Private Sub cmdPROC_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPROC_FECHAR.Click
        pnlPROCESSO.Visible = False
    End Sub

    Private Sub lnkPROCESSOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPROCESSOS.LinkClicked
        pnlPROCESSO.Visible = True
    End Sub
End Class
