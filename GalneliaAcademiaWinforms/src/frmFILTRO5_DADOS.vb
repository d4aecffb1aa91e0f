' Edit form for a Filtro5 record, which has a description and two optional process links (released
' and denied). On Load the window is positioned and translated, and both process combos are filled
' with nothing selected. Carrega_dados then loads an existing record and remembers its ID; its
' combo selections look up items that EncheCombos loaded. If Carrega_dados is never called, the ID
' stays 0 and saving inserts a new record. Concluir checks the password, saves, reports any
' validation result, and on success refreshes the grid on frmFILTRO5 and closes.
Imports Galnelia.Comum

Public Class frmFILTRO5_DADOS

    ''' <summary>
    ''' Record being edited; 0 means a new record. It is set only when LocalizarFiltro5 finds the
    ''' record, and it decides between insert and alter in btnCONCLUIR_Click.
    ''' </summary>
    Private xID_REGISTRO As Integer = 0

    Public Sub Carrega_dados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim OBJFILTRO5 As New Filtro5(DLLSessao)

        Dim DADOS_FILTRO5 As New Filtro5.stuFILTRO5
        ' If the lookup fails, no field is filled and xID_REGISTRO stays 0, so a later save
        ' inserts a new record.
        If OBJFILTRO5.LocalizarFiltro5(xID, DADOS_FILTRO5) Then
            Me.xID_REGISTRO = xID
            txtDESCRICAO.Text = DADOS_FILTRO5.Descricao

            'carrega combos
            'processo liberado
            If DADOS_FILTRO5.ProcessoLiberadoID > 0 Then
                ' Only positive IDs are selected, so an ID of 0 leaves the combo at SelectedIndex
                ' -1 as EncheCombos set it.
                Procura_Item_Combo(cboPROC_LIBERADO, DADOS_FILTRO5.ProcessoLiberadoID.ToString)
            End If
            If DADOS_FILTRO5.ProcessoNegadoID > 0 Then
                Procura_Item_Combo(cboPROC_NEGADO, DADOS_FILTRO5.ProcessoNegadoID.ToString)
            End If

            lblSUBTITULO.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            Dim ocRestricoes As New Comum.RestricoesCadastros(DLLSessao)
            ' Concluir is disabled when the user has an Alterar restriction for Filtro5 screens.
            ' The check runs only on this edit path, so new records keep the button enabled.
            btnCONCLUIR.Enabled = Not ocRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro5, RestricoesCadastros.TiposAcao.Alterar)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmFILTRO5_DADOS_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmFILTRO5_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_tela()
        EncheCombos()
    End Sub

    Private Sub Ajusta_tela()
        ' Fixed screen position; the process panel is likewise placed at a fixed point below.
        Me.Location = New Point(110, 30)
        DLLSessao.TraduzTela(Me)
        lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro5_Plural")
        ' The caption gets the configured plural name. The title then gains a " |" separator, and
        ' the subtitle is placed 8 pixels to the right of the title's new width.
        Me.Text &= " " & lblTITULO.Text
        lblTITULO.Text &= " |"
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 8

        pnlPROCESSO.Location = New System.Drawing.Point(374, 5)
    End Sub

    Private Sub EncheCombos()
        Dim oCONSULTAS As New Consultas(DLLSessao)

        'PROCESSOS
        cboPROC_LIBERADO.DataSource = oCONSULTAS.RetornaTabela("select id, descricao from processos order by descricao")
        ' Each combo is bound to its own table from a separate query. If they shared one table
        ' they would share a binding position, and choosing in one would change the other.
        cboPROC_LIBERADO.DisplayMember = "descricao"
        cboPROC_LIBERADO.ValueMember = "id"

        'seta como nulo
        cboPROC_LIBERADO.SelectedIndex = -1

        cboPROC_NEGADO.DataSource = oCONSULTAS.RetornaTabela("select id, descricao from processos order by descricao")
        cboPROC_NEGADO.DisplayMember = "descricao"
        cboPROC_NEGADO.ValueMember = "id"

        'seta como nulo
        cboPROC_NEGADO.SelectedIndex = -1

        'habilita os links de processo
        If cboPROC_LIBERADO.Items.Count > 0 Then
            ' The processes link appears only when at least one process exists.
            lnkPROCESSOS.Visible = True
        End If
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' Nothing is saved if the password check fails.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then Exit Sub

        'força a escrita no combo
        cboPROC_LIBERADO.SelectedIndex = cboPROC_LIBERADO.FindStringExact(cboPROC_LIBERADO.Text)
        ' FindStringExact returns -1 when the typed text matches no item exactly, so free text
        ' clears the selection and no process ID is sent.
        cboPROC_NEGADO.SelectedIndex = cboPROC_NEGADO.FindStringExact(cboPROC_NEGADO.Text)

        Cursor.Current = Cursors.WaitCursor
        ' The button is disabled while saving and re-enabled below whatever the result.
        btnCONCLUIR.Enabled = False
        Dim ocFILTRO5 As New Filtro5(DLLSessao)

        Dim DADOS_FILTRO5 As New Filtro5.stuFILTRO5
        With DADOS_FILTRO5
            .Descricao = txtDESCRICAO.Text
            Dim xResultado_gravacao As Filtro5.ResultadoGravacaoFiltro5

            ' An unselected combo leaves its process ID unset in the structure.
            If cboPROC_LIBERADO.SelectedIndex > -1 Then
                .ProcessoLiberadoID = CInt(cboPROC_LIBERADO.SelectedValue)
            End If
            If cboPROC_NEGADO.SelectedIndex > -1 Then
                .ProcessoNegadoID = CInt(cboPROC_NEGADO.SelectedValue)
            End If

            ' ID 0 inserts; any other ID alters the loaded record.
            If xID_REGISTRO = 0 Then
                xResultado_gravacao = ocFILTRO5.IncluirFiltro5(DADOS_FILTRO5)
            Else
                xResultado_gravacao = ocFILTRO5.AlterarFiltro5(xID_REGISTRO, DADOS_FILTRO5)
            End If

            btnCONCLUIR.Enabled = True
            Cursor.Current = Cursors.Default

            ' Each listed result shows a translated message and exits, leaving the form open for
            ' correction; any other result falls through as success.
            Select Case xResultado_gravacao
                Case Filtro5.ResultadoGravacaoFiltro5.DescricaoJaExistente
                    MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um registro cadastrado com esta descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDESCRICAO.Focus()
                    Exit Sub

                Case Filtro5.ResultadoGravacaoFiltro5.DescricaoVazia
                    MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDESCRICAO.Focus()
                    Exit Sub

                Case Filtro5.ResultadoGravacaoFiltro5.DescricaoCaracsInvalidos
                    ' The list of invalid characters follows the message after a carriage return.
                    MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & _
                                    DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & _
                                    vbCr & MsgCaracteresInvalidos, _
                                    Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDESCRICAO.Focus()
                    Exit Sub

                Case Filtro5.ResultadoGravacaoFiltro5.RegistroNaoEncontrado
                    MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub

                Case Filtro5.ResultadoGravacaoFiltro5.UsuarioNaoEncontrado
                    MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub

            End Select

            ' Refreshes the list grid on frmFILTRO5 so the saved record appears before this form
            ' closes.
            frmFILTRO5.Atualiza_Grade()
            Me.Close()
        End With
    End Sub

    Private Sub cmdPROC_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPROC_FECHAR.Click
        ' Hides the process panel that lnkPROCESSOS shows.
        pnlPROCESSO.Visible = False
    End Sub

    Private Sub lnkPROCESSOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPROCESSOS.LinkClicked
        pnlPROCESSO.Visible = True
    End Sub

End Class
