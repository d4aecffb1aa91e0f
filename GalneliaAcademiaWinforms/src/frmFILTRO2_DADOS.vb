''' <summary>
''' Form for creating or editing a Filtro2 record, which holds a description and two optional
''' process IDs, one for the released process and one for the denied process. The Load handler
''' positions and translates the screen, then fills both process combos from the processos table. A
''' caller may then call Carrega_dados to switch the form into edit mode by storing the record ID in
''' xID_REGISTRO. The Concluir button checks the password and reads the fields, then inserts when
''' xID_REGISTRO is 0 or updates otherwise. It reports failures, or on success refreshes
''' frmFILTRO2's grid and closes.
''' </summary>
Public Class frmFILTRO2_DADOS

    'Membros

    Dim xID_REGISTRO As Integer = 0

    'Metodos Públicos

    Public Sub Carrega_dados(ByVal xID As Integer)
        ' The wait cursor is restored further down whether or not the record is found.
        Cursor.Current = Cursors.WaitCursor

        'Carrega dados
        Dim Filtro2 As New Comum.Filtro2(DLLSessao)
        Dim stuFiltro2 As New Comum.Filtro2.stuFILTRO2
        ' If the lookup fails, xID_REGISTRO stays 0, so a later Concluir inserts a new record
        ' instead of updating.
        If Filtro2.LocalizarFiltro2(xID, stuFiltro2) Then
            Me.xID_REGISTRO = xID

            'Carrega dados
            Me.txtDESCRICAO.Text = stuFiltro2.Descricao

            'Selecione processos
            If stuFiltro2.ProcessoLiberadoID > 0 Then Procura_Item_Combo(Me.cboPROC_LIBERADO, stuFiltro2.ProcessoLiberadoID.ToString)
            ' An ID of 0 means no process, so the combo keeps the -1 selection set by EncheCombos;
            ' the combos are filled in the Load handler, so selecting here depends on Load having
            ' run first.
            If stuFiltro2.ProcessoNegadoID > 0 Then Procura_Item_Combo(Me.cboPROC_NEGADO, stuFiltro2.ProcessoNegadoID.ToString)

            'ajeita label sub titulo
            Me.lblSUBTITULO.Text = DLLSessao.TraduzPalavra("Editar")

            'Seta o foco dentro do registro
            Me.txtDESCRICAO.Focus()

            'Desativa o botão concluir se for o caso
            Dim RestricoesCadastros As New Comum.RestricoesCadastros(DLLSessao)
            ' The restriction check runs only in edit mode, so a new record never has Concluir
            ' disabled here.
            Me.btnCONCLUIR.Enabled = Not RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Filtro2,
                                                                        Comum.RestricoesCadastros.TiposAcao.Alterar)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmFILTRO2_DADOS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmFILTRO2_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Ajeita Tela
        Ajusta_tela()

        EncheCombos()
    End Sub

    'Metodos Privados

    Private Sub Ajusta_tela()

        'Seta posição da tela
        Me.Location = New System.Drawing.Point(110, 30)

        ' Order matters: the screen is translated first, then the title label gets the configured
        ' plural name, which is copied into the caption before the " |" suffix is added.
        DLLSessao.TraduzTela(Me)
        Me.lblTITULO.Text = DLLSessao.LerConfig("Nome_Filtro2_Plural")
        Me.Text = Me.Text & " " & Me.lblTITULO.Text
        ' The subtitle is placed 8 pixels right of the title label, so it must be positioned after
        ' the title text is final.
        Me.lblTITULO.Text &= " |"

        'Ajusta posição do panel processo
        Me.pnlPROCESSO.Location = New System.Drawing.Point(374, 5)

        'ajeita label sub titulo
        Me.lblSUBTITULO.Left = Me.lblTITULO.Left + Me.lblTITULO.Width + 8
    End Sub

    Private Sub EncheCombos()
        Dim Consultas As New Comum.Consultas(DLLSessao)

        'Processo
        Me.cboPROC_LIBERADO.DataSource = Consultas.RetornaTabela("select id, descricao from processos order by descricao")
        Me.cboPROC_LIBERADO.DisplayMember = "descricao"
        Me.cboPROC_LIBERADO.ValueMember = "id"
        ' Clearing the selection after binding leaves no process chosen by default, since binding
        ' would otherwise select the first row.
        Me.cboPROC_LIBERADO.SelectedIndex = -1

        Me.cboPROC_NEGADO.DataSource = Consultas.RetornaTabela("select id, descricao from processos order by descricao")
        Me.cboPROC_NEGADO.DisplayMember = "descricao"
        Me.cboPROC_NEGADO.ValueMember = "id"
        Me.cboPROC_NEGADO.SelectedIndex = -1

        ' The link that opens the process panel appears only when at least one process exists.
        If Me.cboPROC_LIBERADO.Items.Count > 0 Then Me.lnkPROCESSOS.Visible = True

    End Sub

    'Click nos botões da tela

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        'testa senha
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) Then Exit Sub

        'forca trocar o selected index
        Me.cboPROC_LIBERADO.SelectedIndex = Me.cboPROC_LIBERADO.FindStringExact(Me.cboPROC_LIBERADO.Text)
        ' If the typed text matches no item exactly, FindStringExact returns -1, and that process
        ' is left unset in the structure below.
        Me.cboPROC_NEGADO.SelectedIndex = Me.cboPROC_NEGADO.FindStringExact(Me.cboPROC_NEGADO.Text)

        'Muda o cursor
        Cursor.Current = Cursors.WaitCursor
        ' Disabling the button during the save blocks repeated clicks.
        Me.btnCONCLUIR.Enabled = False

        'Grava dados
        Dim Filtro2 As New Comum.Filtro2(DLLSessao)
        Dim stuFiltro2 As New Comum.Filtro2.stuFILTRO2
        stuFiltro2.Descricao = Me.txtDESCRICAO.Text

        If Me.cboPROC_LIBERADO.SelectedIndex > -1 Then stuFiltro2.ProcessoLiberadoID = CInt(Me.cboPROC_LIBERADO.SelectedValue)
        If Me.cboPROC_NEGADO.SelectedIndex > -1 Then stuFiltro2.ProcessoNegadoID = CInt(Me.cboPROC_NEGADO.SelectedValue)

        '2. Grava dados
        Dim Retorno As Comum.Filtro2.ResultadoGravacaoFiltro2
        ' Zero means the form was never loaded by Carrega_dados, so the record is new.
        If Me.xID_REGISTRO = 0 Then
            Retorno = Filtro2.IncluirFiltro2(stuFiltro2)
        Else
            Retorno = Filtro2.AlterarFiltro2(xID_REGISTRO, stuFiltro2)
        End If

        'Volta o cursor
        Me.btnCONCLUIR.Enabled = True
        ' The button and cursor are restored before the result is checked, so the user can correct
        ' the fields and retry.
        Cursor.Current = Cursors.Default

        'Trata o Retorno
        Select Case Retorno
            ' Description failures keep the form open and return focus to the description.
            Case Comum.Filtro2.ResultadoGravacaoFiltro2.DescricaoJaExistente
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um registro cadastrado com esta descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtDESCRICAO.Focus()
                Exit Sub

            Case Comum.Filtro2.ResultadoGravacaoFiltro2.DescricaoVazia
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Descrição"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtDESCRICAO.Focus()
                Exit Sub

            Case Comum.Filtro2.ResultadoGravacaoFiltro2.DescricaoCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & modPRINCIPAL.MsgCaracteresInvalidos, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtDESCRICAO.Focus()
                Exit Sub

            ' These failures keep the form open without moving focus.
            Case Comum.Filtro2.ResultadoGravacaoFiltro2.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            Case Comum.Filtro2.ResultadoGravacaoFiltro2.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

        End Select

        ' Any result not handled above counts as success; the list form's grid is refreshed before
        ' this form closes.
        frmFILTRO2.Atualiza_Grade()

        Me.Close()
    End Sub

    'Click nos botões de processos

    Private Sub cmdPROC_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles cmdPROC_FECHAR.Click
        ' The panel is only hidden, so it can be shown again through the link.
        Me.pnlPROCESSO.Visible = False
    End Sub

    Private Sub lnkPROCESSOS_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPROCESSOS.LinkClicked
        Me.pnlPROCESSO.Visible = True
    End Sub
End Class
