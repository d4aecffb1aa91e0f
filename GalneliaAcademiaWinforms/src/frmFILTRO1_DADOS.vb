' Edits one Filtro1 record: a description plus optional allowed and denied process IDs, both
' picked from the processos table. On Load, EncheCombos fills both combos, and Procura_Item_Combo
' can only find a stored ID in a combo that is already filled. The field xID_REGISTRO connects
' loading and saving: Carrega_dados sets it when the lookup succeeds, and btnCONCLUIR_Click reads
' it to choose between insert and update. After a save that hits none of the handled failure
' results, the frmFILTRO1 grid is refreshed and this form closes.
Imports Galnelia.Comum

Public Class frmFILTRO1_DADOS
    ''' <summary>
    ''' Zero means the form saves a new record. Only a successful LocalizarFiltro1 in Carrega_dados
    ''' changes it.
    ''' </summary>
    Dim xID_REGISTRO As Integer = 0
#Region "Declaração Varíaveis"

#End Region

#Region "Procedimentos"
    Public Sub Carrega_dados(ByVal xID As Int32)
        Cursor.Current = Cursors.WaitCursor

        Dim filtro1 As New Filtro1(DLLSessao)
        Dim stuFiltro1 As Filtro1.stuFILTRO1 = Nothing

        ' If the lookup fails, the fields, subtitle, Concluir button and xID_REGISTRO are left as
        ' they were.
        If filtro1.LocalizarFiltro1(xID, stuFiltro1) Then
            xID_REGISTRO = xID

            txtDESCRICAO.Text = stuFiltro1.Descricao
            ' An ID of zero or less means no process, so the combo keeps the empty selection that
            ' EncheCombos set.
            If stuFiltro1.ProcessoLiberadoID > 0 Then Procura_Item_Combo(cboPROC_LIBERADO, stuFiltro1.ProcessoLiberadoID.ToString())
            If stuFiltro1.ProcessoNegadoID > 0 Then Procura_Item_Combo(cboPROC_NEGADO, stuFiltro1.ProcessoNegadoID.ToString())

            lblSUBTITULO.Text = DLLSessao.TraduzPalavra("Editar", False, False)
            txtDESCRICAO.Focus()

            Dim rc As New RestricoesCadastros(DLLSessao)
            ' Concluir is disabled when the user is restricted from altering Filtro1. This check
            ' runs only after a record has been loaded.
            btnCONCLUIR.Enabled = Not rc.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID,
                                                                   RestricoesCadastros.TiposTelasCadastro.Filtro1,
                                                                   RestricoesCadastros.TiposAcao.Alterar)
        End If

        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Controles"

    Private Sub frmFILTRO1_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmFILTRO1_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Ajusta_tela()
        EncheCombos()
    End Sub

    Private Sub Ajusta_tela()
        Me.Location = New Point(110, 30)

        DLLSessao.TraduzTela(Me, Nothing, True, False)

        lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro1_Plural")
        Me.Text = Me.Text & " " & lblTITULO.Text
        ' The subtitle is placed 8 pixels past the right edge of the title, using the title's
        ' width after this text is set.
        lblTITULO.Text = lblTITULO.Text & " |"

        pnlPROCESSO.Location = New Point(374, 5)

        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 8
    End Sub

    Private Sub EncheCombos()
        Dim xcConsultas As New Consultas(DLLSessao)

        ' Each combo binds its own table from a separate query call, so the two combos do not
        ' share one binding position.
        cboPROC_LIBERADO.DataSource = xcConsultas.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
        cboPROC_LIBERADO.DisplayMember = "descricao"
        cboPROC_LIBERADO.ValueMember = "id"
        ' With index -1, no process is selected until Carrega_dados or the user picks one.
        cboPROC_LIBERADO.SelectedIndex = -1

        cboPROC_NEGADO.DataSource = xcConsultas.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
        cboPROC_NEGADO.DisplayMember = "descricao"
        cboPROC_NEGADO.ValueMember = "id"
        cboPROC_NEGADO.SelectedIndex = -1

        ' The link that opens the process panel is shown only when at least one process exists.
        If cboPROC_LIBERADO.Items.Count > 0 Then lnkPROCESSOS.Visible = True
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' If the password check fails, the method returns before anything is changed or saved.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        ' Typed text is matched again against the items. Text that matches no description exactly
        ' gives -1, and then no process ID is sent.
        cboPROC_LIBERADO.SelectedIndex = cboPROC_LIBERADO.FindStringExact(cboPROC_LIBERADO.Text)
        cboPROC_NEGADO.SelectedIndex = cboPROC_NEGADO.FindStringExact(cboPROC_NEGADO.Text)

        Cursor.Current = Cursors.WaitCursor
        btnCONCLUIR.Enabled = False

        Dim filtro1 As New Filtro1(DLLSessao)
        ' Nothing leaves every field at its default, so an unselected process keeps ID 0. This
        ' matches the "> 0" test in Carrega_dados.
        Dim stuFiltro1 As Filtro1.stuFILTRO1 = Nothing

        stuFiltro1.Descricao = txtDESCRICAO.Text
        If cboPROC_LIBERADO.SelectedIndex > -1 Then stuFiltro1.ProcessoLiberadoID = CInt(cboPROC_LIBERADO.SelectedValue)
        If cboPROC_NEGADO.SelectedIndex > -1 Then stuFiltro1.ProcessoNegadoID = CInt(cboPROC_NEGADO.SelectedValue)

        Dim resultado As Filtro1.ResultadoGravacaoFiltro1
        If xID_REGISTRO = 0 Then
            resultado = filtro1.IncluirFiltro1(stuFiltro1)
        Else
            resultado = filtro1.AlterarFiltro1(xID_REGISTRO, stuFiltro1)
        End If

        ' The button is enabled again before the result is checked, so the user can retry after a
        ' validation message.
        btnCONCLUIR.Enabled = True
        Cursor.Current = Cursors.Default

        ' Each handled failure shows a translated warning and exits, leaving the form open. Any
        ' other result goes on to the grid refresh and close.
        Select Case resultado

            Case Filtro1.ResultadoGravacaoFiltro1.DescricaoVazia
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Descrição", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()
                Exit Sub

            Case Filtro1.ResultadoGravacaoFiltro1.DescricaoJaExistente
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um registro cadastrado com esta descrição", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()
                Exit Sub

            Case Filtro1.ResultadoGravacaoFiltro1.DescricaoCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Descrição", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & _
                    vbCr & modPRINCIPAL.MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()
                Exit Sub

            Case Filtro1.ResultadoGravacaoFiltro1.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            Case Filtro1.ResultadoGravacaoFiltro1.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

        End Select

        ' The list form's grid is reloaded so that it shows the inserted or changed record.
        frmFILTRO1.Atualiza_Grade()
        Close()
    End Sub

    Private Sub cmdPROC_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPROC_FECHAR.Click
        pnlPROCESSO.Visible = False
    End Sub

    Private Sub lnkPROCESSOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPROCESSOS.LinkClicked
        ' The panel's position was fixed in Ajusta_tela. This link and cmdPROC_FECHAR only toggle
        ' whether it is visible.
        pnlPROCESSO.Visible = True
    End Sub

#End Region
End Class
