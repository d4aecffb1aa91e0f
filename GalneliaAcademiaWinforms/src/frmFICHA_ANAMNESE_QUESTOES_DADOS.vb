' Edits one anamnesis-form question, with its description and order, and the alternatives linked
' to it. Each alternative has a field type and, for text fields only, a size. CarregaDados loads
' an existing question into the fields and the grid; if it is never called, questao_id stays 0 and
' the first save inserts a new question. EnviaDados saves the question both on conclude and before
' the alternative panel opens, so an alternative is only added once the question has been stored.
' The overlay panel keeps the alternative id in its Tag, and every change to alternatives reloads
' the grid from storage.
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmFICHA_ANAMNESE_QUESTOES_DADOS

    ''' <summary>
    ''' Id of the question being edited, where 0 means not yet stored. EnviaDados chooses insert or
    ''' update from it and replaces it after an insert, and alternatives are saved and listed under
    ''' it.
    ''' </summary>
    Private questao_id As Integer = 0

#Region "Chamadas Formulário"
    ''' <summary>
    ''' If LocalizarFichaAnamneseQuestao finds nothing, nothing here changes and the form stays in
    ''' insert mode with questao_id 0.
    ''' </summary>
    Public Sub CarregaDados(ByVal xID As Integer)
        Dim objFichaAnamnese As New FichaAnamnese(DllSessao)
        Dim xFicha As New Academia.FichaAnamnese.stFichaAnamneseQuestao

        If (objFichaAnamnese.LocalizarFichaAnamneseQuestao(xID, xFicha)) Then

            ' Must be set before CarregaAlternativas, which lists alternatives by this id.
            questao_id = xID

            txtDESCRICAO.Text = xFicha.Descricao
            txtORDEM.Text = xFicha.Ordem.ToString

            CarregaAlternativas()

            lblSTATUS.Text = DllSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            Dim RSTR As New Galnelia.Comum.RestricoesCadastros(DllSessao)
            ' When the restriction check returns True for the Alterar action, every button that
            ' writes is disabled, so the user can only view and cancel.
            If RSTR.VerificaRestricaoCadastro(DllSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.FichaAnamnese, Comum.RestricoesCadastros.TiposAcao.Alterar) Then
                btnCONCLUIR.Enabled = False
                btnADICIONAR.Enabled = False
                btnREMOVER.Enabled = False
                btnALTER_OK.Enabled = False
            End If
        End If
    End Sub
#End Region

#Region "Eventos do Formulário"
    Private Sub frmFICHA_ANAMNESE_QUESTOES_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub
    Private Sub frmFICHA_ANAMNESE_QUESTOES_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call AjustaTela()
        Call EncheCombos()
    End Sub
    Private Sub frmFICHA_ANAMNESE_QUESTOES_DADOS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtDESCRICAO.Focus()
    End Sub
    Private Sub AjustaTela()
        With Me
            .Top = 30
            .Left = 110

            modPRINCIPAL.DLLSessao.TraduzTela(Me, ToolTip)
            ' Appends to the caption already set on the form instead of replacing it.
            Text &= " " & modPRINCIPAL.DLLSessao.TraduzPalavra("Questões da Fichas de Anamnese")

            ' The alternative panel is an overlay shown over the grid, so it is centred once here
            ' and later only toggled visible.
            CentralizaObjeto(pnlALTERNATIVA_ADD, Me)

        End With
    End Sub
    ''' <summary>
    ''' The id column holds TipoCampo enum values, so SelectedValue can be cast straight to
    ''' TipoCampo, and the double-click handler matches rows by this same column. Selecting index 0
    ''' picks TextBox and raises SelectedIndexChanged, which enables the size box.
    ''' </summary>
    Private Sub EncheCombos()

        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(Academia.FichaAnamnese.TipoCampo))
        dt.Columns.Add("descricao", GetType(String))

        dt.Rows.Add(Academia.FichaAnamnese.TipoCampo.TextBox, DllSessao.TraduzPalavra("Campo Texto"))
        dt.Rows.Add(Academia.FichaAnamnese.TipoCampo.CheckBox, DllSessao.TraduzPalavra("Caixa de Seleção"))
        dt.Rows.Add(Academia.FichaAnamnese.TipoCampo.OptionBox, DllSessao.TraduzPalavra("Caixa de Opção"))

        With cboALTER_TIPO
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .DataSource = dt

            .SelectedIndex = 0

        End With

    End Sub
    ''' <summary>
    ''' The returned table must have id, descricao and tipo columns. id is hidden but is read by the
    ''' remove and double-click handlers.
    ''' </summary>
    Private Sub CarregaAlternativas()
        Dim FichaAnamnese As New FichaAnamnese(DllSessao)
        With dgvGRADE
            .DataSource = FichaAnamnese.RetornaLigacoesQuestoesAlternativas(questao_id)

            .Columns("id").Visible = False
            .Columns("descricao").HeaderText = "Descrição"
            .Columns("descricao").Width = 300
            .Columns("tipo").HeaderText = "Tipo"
            .Columns("tipo").Width = 150
        End With
    End Sub

#End Region

#Region "Funções do Formulário"
    '*************************************
    '*     FUNÇÕES DO FORMULARIO         *
    '*************************************

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' A question cannot be concluded without at least one alternative in the grid.
        If (dgvGRADE.Rows.Count = 0) Then
            MsgBox(DllSessao.TraduzPalavra("É necessário incluir uma alternativa para a questão"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (EnviaDados()) Then
            ' Refreshes the question list on the parent form before this one closes.
            frmFICHA_ANAMNESE_QUESTOES.AtualizaGrade()
            Me.Close()

        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the store answers OK. Any other result shows a message, where one
    ''' exists, and returns False. It is called both by conclude and by add, so opening the
    ''' alternative panel also saves pending edits to the question.
    ''' </summary>
    Private Function EnviaDados() As Boolean
        If (Not Testa_Senha(Usuarios.TipoSenha.Cadastro)) Then
            Return False
        Else
            Dim objFichaAnamnese As New FichaAnamnese(DllSessao)
            Dim xFicha As New Academia.FichaAnamnese.stFichaAnamneseQuestao
            Dim xResultado As FichaAnamnese.ResultadoGravacaoFichaAnamneseQuestao

            xFicha.Descricao = txtDESCRICAO.Text
            ' If the text does not parse, TryParse leaves Ordem at 0. For example, "abc" or an
            ' empty box saves order 0.
            Integer.TryParse(txtORDEM.Text, xFicha.Ordem)

            ' Zero means the question has never been stored, so insert. Otherwise the loaded
            ' record is updated.
            If (questao_id = 0) Then
                xResultado = objFichaAnamnese.IncluirFichaAnamneseQuestao(xFicha)
            Else
                xResultado = objFichaAnamnese.AlterarFichaAnamneseQuestao(questao_id, xFicha)
            End If

            Select Case xResultado
                Case FichaAnamnese.ResultadoGravacaoFichaAnamneseQuestao.DescricaoVazia

                    MsgBox(DllSessao.TraduzPalavra("Preencha o campo") & " '" & DllSessao.TraduzPalavra("Descrição") & "' " & DllSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                    txtDESCRICAO.Focus()
                    Return False

                Case FichaAnamnese.ResultadoGravacaoFichaAnamneseQuestao.DescricaoCaracteresInvalidos

                    MsgBox(DllSessao.TraduzPalavra("O campo") & " '" & DllSessao.TraduzPalavra("Descrição") & "' " & DllSessao.TraduzPalavra("possui caracteres inválidos") & vbCrLf & vbCrLf & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                    txtDESCRICAO.Focus()
                    Return False

                Case FichaAnamnese.ResultadoGravacaoFichaAnamneseQuestao.DescricaoJaExiste

                    MsgBox(DllSessao.TraduzPalavra("Já existe uma") & " '" & DllSessao.TraduzPalavra("Questão") & "' " & DllSessao.TraduzPalavra("cadastrada com esta") & " '" & DllSessao.TraduzPalavra("Descrição") & "'", MsgBoxStyle.Exclamation)
                    txtDESCRICAO.Focus()
                    Return False

                Case FichaAnamnese.ResultadoGravacaoFichaAnamneseQuestao.RegistroNaoEncontrado

                    MsgBox(DllSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                    Return False

                Case FichaAnamnese.ResultadoGravacaoFichaAnamneseQuestao.UsuarioNaoEncontrado

                    MsgBox(DllSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                    Return False

                Case FichaAnamnese.ResultadoGravacaoFichaAnamneseQuestao.OK

                    If (questao_id = 0) Then
                        ' After an insert, the new id is looked up by description, so later saves
                        ' update this record and alternatives attach to it.
                        questao_id = objFichaAnamnese.RetornaQuestaoID(xFicha.Descricao)
                    End If

                    Return True

                ' Unlisted results fail silently, with no message.
                Case Else
                    Return False

            End Select
        End If
    End Function

    ''' <summary>
    ''' The question is saved first so that questao_id refers to a stored record before an
    ''' alternative is created under it. If that save fails, the panel does not open.
    ''' </summary>
    Private Sub btnADICIONAR_Click(sender As System.Object, e As System.EventArgs) Handles btnADICIONAR.Click

        If (Not EnviaDados()) Then
            Exit Sub
        End If

        txtALTER_DESCRICAO.Clear()
        ' Resets the panel to its defaults: type TextBox with size 50. Setting the index may raise
        ' SelectedIndexChanged, which re-enables the size box before the 50 is written.
        cboALTER_TIPO.SelectedIndex = 0
        txtALTER_TAMANHO.Text = "50"

        ' Tag 0 tells btnALTER_OK to insert a new alternative.
        pnlALTERNATIVA_ADD.Tag = 0
        pnlALTERNATIVA_ADD.Visible = True
        pnlALTERNATIVA_ADD.BringToFront()
        txtALTER_DESCRICAO.Focus()
    End Sub

    Private Sub btnALTER_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnALTER_FECHAR.Click
        pnlALTERNATIVA_ADD.Visible = False
    End Sub
    ''' <summary>
    ''' Only text fields have a size. For other types the box is cleared, so TryParse later yields
    ''' Tamanho 0.
    ''' </summary>
    Private Sub cboALTER_TIPO_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboALTER_TIPO.SelectedIndexChanged
        If (DirectCast(cboALTER_TIPO.SelectedValue, FichaAnamnese.TipoCampo) = FichaAnamnese.TipoCampo.TextBox) Then
            txtALTER_TAMANHO.Enabled = True
        Else
            txtALTER_TAMANHO.Enabled = False
            txtALTER_TAMANHO.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Inserts when the panel Tag is 0 and updates otherwise. On OK the grid is reloaded and the
    ''' panel hides; on any error the panel stays open with the entered values so they can be
    ''' corrected.
    ''' </summary>
    Private Sub btnALTER_OK_Click(sender As System.Object, e As System.EventArgs) Handles btnALTER_OK.Click

        Dim objFichaAnamnese As New FichaAnamnese(DllSessao)
        Dim xFicha As New Academia.FichaAnamnese.stFichaAnamneseAlternativa
        Dim xResultado As FichaAnamnese.ResultadoGravacaoFichaAnamneseAlternativa
        Dim xID As Integer = CInt(pnlALTERNATIVA_ADD.Tag)

        xFicha.AnamneseQuestaoID = questao_id
        xFicha.Descricao = txtALTER_DESCRICAO.Text
        xFicha.TipoCampo = DirectCast(cboALTER_TIPO.SelectedValue, FichaAnamnese.TipoCampo)
        ' An empty or disabled size box gives Tamanho 0. For example, a CheckBox alternative is
        ' sent with size 0.
        Integer.TryParse(txtALTER_TAMANHO.Text, xFicha.Tamanho)

        If (xID = 0) Then
            xResultado = objFichaAnamnese.IncluirFichaAnamneseAlternativa(xFicha)
        Else
            xResultado = objFichaAnamnese.AlterarFichaAnamneseAlternativa(xID, xFicha)
        End If

        Select Case xResultado

            Case FichaAnamnese.ResultadoGravacaoFichaAnamneseAlternativa.AnamneseQuestaoVazia
                MsgBox(DllSessao.TraduzPalavra("Questão não encontrada"), MsgBoxStyle.Exclamation)

            Case FichaAnamnese.ResultadoGravacaoFichaAnamneseAlternativa.DescricaoCaracteresInvalidos
                MsgBox(DllSessao.TraduzPalavra("O campo") & " '" & DllSessao.TraduzPalavra("Descrição") & "' " & DllSessao.TraduzPalavra("possui caracteres inválidos") & vbCrLf & vbCrLf & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                txtALTER_DESCRICAO.Focus()

            Case FichaAnamnese.ResultadoGravacaoFichaAnamneseAlternativa.DescricaoVazia
                MsgBox(DllSessao.TraduzPalavra("Preencha o campo") & " '" & DllSessao.TraduzPalavra("Descrição") & "' " & DllSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                txtALTER_DESCRICAO.Focus()

            Case FichaAnamnese.ResultadoGravacaoFichaAnamneseAlternativa.TamanhoVazio
                MsgBox(DllSessao.TraduzPalavra("Preencha o campo") & " '" & DllSessao.TraduzPalavra("Tamanho") & "' " & DllSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                txtALTER_TAMANHO.Focus()

            Case FichaAnamnese.ResultadoGravacaoFichaAnamneseAlternativa.RegistroNaoEncontrado
                MsgBox(DllSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)

            Case FichaAnamnese.ResultadoGravacaoFichaAnamneseAlternativa.UsuarioNaoEncontrado
                MsgBox(DllSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)

            Case FichaAnamnese.ResultadoGravacaoFichaAnamneseAlternativa.OK
                Call CarregaAlternativas()
                pnlALTERNATIVA_ADD.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Deletes the selected alternatives one by one and stops at the first failure. Alternatives
    ''' deleted before that failure stay deleted. Any result not listed below moves on to the next
    ''' row.
    ''' </summary>
    Private Sub btnREMOVER_Click(sender As System.Object, e As System.EventArgs) Handles btnREMOVER.Click
        If (dgvGRADE.SelectedRows.Count = 0) Then
            MsgBox(DllSessao.TraduzPalavra("Selecione algum item"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If (MsgBox(DllSessao.TraduzPalavra("Deseja excluir os itens selecionados?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes) Then
            Exit Sub
        End If

        Dim objFichaAnamnese As New FichaAnamnese(DllSessao)
        For Each row As DataGridViewRow In dgvGRADE.SelectedRows
            Select Case objFichaAnamnese.ExcluirFichaAnamneseAlternativa(CInt(row.Cells("id").Value))

                Case FichaAnamnese.ResultadoExclusaoFichaAnamneseAlternativa.RegistrosEmAnamneseRespostas
                    ' The alternative is refused because answers already reference it; the message
                    ' names it by its grid description.
                    MsgBox(DllSessao.TraduzPalavra("Não foi possível excluir a") & " " & DllSessao.TraduzPalavra("alternativa").ToLower & " '" & row.Cells("descricao").Value.ToString & "' " & DllSessao.TraduzPalavra("pois existem respostas lançadas para ela"), MsgBoxStyle.Exclamation)
                    Exit For

                Case FichaAnamnese.ResultadoExclusaoFichaAnamneseAlternativa.RegistroNaoEncontrado
                    MsgBox(DllSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                    Exit For

                Case FichaAnamnese.ResultadoExclusaoFichaAnamneseAlternativa.UsuarioNaoEncontrado
                    MsgBox(DllSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                    Exit For

            End Select
        Next

        ' Reloads the grid even after a partial failure, so it shows what remains in storage.
        Call CarregaAlternativas()
    End Sub
    ''' <summary>
    ''' Loads the alternative in the current row into the overlay panel for editing.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        Dim objFichaAnamnese As New FichaAnamnese(DllSessao)
        Dim xFicha As New Academia.FichaAnamnese.stFichaAnamneseAlternativa

        If (dgvGRADE.CurrentRow Is Nothing) Then
            Exit Sub
        End If

        If (objFichaAnamnese.LocalizarFichaAnamneseAlternativa(CInt(dgvGRADE.CurrentRow.Cells("id").Value), xFicha)) Then

            txtALTER_DESCRICAO.Text = xFicha.Descricao

            ' Searches the combo rows for the stored type because the enum value is not the item
            ' index. If no row matches, the combo keeps its previous selection.
            For i As Integer = 0 To cboALTER_TIPO.Items.Count - 1
                If (DirectCast(DirectCast(cboALTER_TIPO.Items(i), DataRowView)("id"), FichaAnamnese.TipoCampo) = xFicha.TipoCampo) Then
                    cboALTER_TIPO.SelectedIndex = i
                    Exit For
                End If
            Next

            ' The stored size is shown only for text fields, which matches the enabled state set
            ' by SelectedIndexChanged.
            If (xFicha.TipoCampo = FichaAnamnese.TipoCampo.TextBox) Then
                txtALTER_TAMANHO.Text = xFicha.Tamanho.ToString
            Else
                txtALTER_TAMANHO.Text = ""
            End If

            ' A nonzero Tag switches btnALTER_OK to updating this alternative.
            pnlALTERNATIVA_ADD.Tag = xFicha.ID
            pnlALTERNATIVA_ADD.Visible = True
            pnlALTERNATIVA_ADD.BringToFront()
            txtALTER_DESCRICAO.Focus()
        End If
    End Sub

#End Region


End Class
