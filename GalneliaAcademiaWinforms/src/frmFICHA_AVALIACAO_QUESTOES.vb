Public Class frmFICHA_AVALIACAO_QUESTOES

    ''' <summary>
    ''' Evento executado durante o fechamento da tela.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub frmFICHA_AVALIACAO_QUESTOES_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Limpando a memória
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Evento executado durante o carregamento da tela.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub frmFICHA_AVALIACAO_QUESTOES_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        AtualizaGrade()
    End Sub

    ''' <summary>
    ''' Traduz, posição da tela e restrições de acesso.
    ''' </summary>
    Private Sub AjustaTela()

        Me.Location = New Point(10, 10)

        ' The designer text is translated first, and the translated title is then appended to it.
        DLLSessao.TraduzTela(Me, ToolTip)

        Me.Text &= " " & DLLSessao.TraduzPalavra("Questões das Fichas de Avaliação")

        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Avançada")

        Dim RestricoesCadastros As New Galnelia.Comum.RestricoesCadastros(DLLSessao)

        If RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.FichaAvaliacao, Comum.RestricoesCadastros.TiposAcao.Incluir) Then
            ' Loading the standard questions inserts records, so it falls under the same include
            ' restriction.
            btnINCLUIR.Enabled = False
            btnPADROES.Enabled = False
        End If

        If RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.FichaAvaliacao, Comum.RestricoesCadastros.TiposAcao.Alterar) Then
            ' Reordering writes the ordem field, so it needs the edit right.
            btnCIMA.Enabled = False
            btnBAIXO.Enabled = False
        End If

        If RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.FichaAvaliacao, Comum.RestricoesCadastros.TiposAcao.Excluir) Then
            btnEXCLUIR.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Permite atualizar a grade com os dados.
    ''' </summary>
    Public Sub AtualizaGrade()

        Dim cslConsultas As New Comum.Consultas(DLLSessao)
        With dgvGRADE
            ' The column names used below and in delete and reorder must match the names in this
            ' select.
            .DataSource = cslConsultas.RetornaTabela("select id, descricao from avaliacao_questoes order by ordem", 0)
            .Columns("id").Visible = False
            .Columns("descricao").HeaderText = "Descrição"
            .Columns("descricao").Width = 500
        End With
        ' This runs after the header is set, so "Descrição" goes through translation too.
        DLLSessao.TraduzGrid(dgvGRADE)

        ' The filter is reapplied on every reload so a search stays in effect after an insert,
        ' delete or reorder.
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' Evento executado ao clicar duas vezes na grade de resultados.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' This uses the selected row rather than e.RowIndex, which lets btnALTERAR call it with
        ' Nothing arguments.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
        Else
            ' The form is opened first and then filled with the question id. Without CarregaDados
            ' it opens empty for a new question.
            Abre_Form(frmFICHA_AVALIACAO_QUESTOES_DADOS)
            frmFICHA_AVALIACAO_QUESTOES_DADOS.CarregaDados(dgvGRADE.SelectedRows(0).Cells("id").Value)
        End If

    End Sub

    ''' <summary>
    ''' Evento executado ao clicar no botão para Incluir.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmFICHA_AVALIACAO_QUESTOES_DADOS)
    End Sub

    ''' <summary>
    ''' Evento executado ao clicar no botão para Alterar.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Evento executado ao clicar no botão para Excluir.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        ' The password is asked before the selection is checked, so an empty selection still
        ' prompts for it.
        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Exclusao) Then
            Exit Sub
        End If

        Dim NomeExclusao As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            NomeExclusao = DLLSessao.TraduzPalavra("Deseja excluir a questão") & " '" & dgvGRADE.SelectedRows(0).Cells("descricao").Value.ToString & "'?"
        Else
            NomeExclusao = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
        End If

        If MsgBox(NomeExclusao, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            ' While this is disabled, the Delete key handler also exits, so a delete cannot start
            ' again until this one finishes.
            btnEXCLUIR.Enabled = False

            Dim FichaAvaliacao As New Academia.FichaAvaliacao(DLLSessao)

            ' Each selected row is deleted on its own. The first refusal stops the loop, but rows
            ' already deleted stay deleted.
            For Each Linha As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case FichaAvaliacao.ExcluirFichaAvaliacaoQuestao(Linha.Cells("id").Value)
                    Case Academia.FichaAvaliacao.ResultadoExclusaoFichaAvaliacaoQuestao.RegistrosEmAvaliacaoRespostas
                        MsgBox(DLLSessao.TraduzPalavra("Não foi possível excluir a questão") & " '" & Linha.Cells("descricao").Value.ToString & "' " & DLLSessao.TraduzPalavra("pois já existem respostas para ela nas fichas de avaliação"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Academia.FichaAvaliacao.ResultadoExclusaoFichaAvaliacaoQuestao.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Academia.FichaAvaliacao.ResultadoExclusaoFichaAvaliacaoQuestao.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                End Select
            Next

            ' Runs even after a refusal so the grid shows what was actually removed.
            AtualizaGrade()

            btnEXCLUIR.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Evento executado ao clicar no botão para incluir questões padrão.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub btnPADROES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPADROES.Click

        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        If MsgBox(DLLSessao.TraduzPalavra("Deseja incluir as questões padrão?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            btnPADROES.Enabled = False

            Dim FichaAvaliacao As New Academia.FichaAvaliacao(DLLSessao)

            FichaAvaliacao.IncluirQuestoesPadrao()

            AtualizaGrade()

            btnPADROES.Enabled = True

        End If

    End Sub


#Region " Evento dos Botões CIMA/BAIXO "

    ''' <summary>
    ''' Evento executado ao clicar no botão para mudar de posição.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub btnCIMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCIMA.Click

        If dgvGRADE.SelectedRows.Count = 0 Then Exit Sub

        Dim Indice As Integer = dgvGRADE.SelectedRows(0).Index

        ' The first row has nothing above it, and Rows(Indice - 1) would be out of range.
        If Indice = 0 Then Exit Sub

        btnCIMA.Enabled = False

        Dim FichaAvaliacao As New Academia.FichaAvaliacao(DLLSessao)
        ' The two questions swap ordem values taken from their positions in the unfiltered table,
        ' so this assumes ordem equals table position + 1. For example, moving the row at table
        ' position 3 up writes ordem 3 to it and ordem 4 to the row at table position 2.
        Dim dttRESULTADO As DataTable = dgvGRADE.DataSource
        Dim PosAtual As Integer = dttRESULTADO.Rows.IndexOf(CType(dgvGRADE.SelectedRows(0).DataBoundItem, DataRowView).Row)
        Dim PosAcima As Integer = dttRESULTADO.Rows.IndexOf(CType(dgvGRADE.Rows(Indice - 1).DataBoundItem, DataRowView).Row)
        FichaAvaliacao.AlteraOrdemQuestao(dgvGRADE.SelectedRows(0).Cells("id").Value, PosAcima + 1)
        FichaAvaliacao.AlteraOrdemQuestao(dgvGRADE.Rows(Indice - 1).Cells("id").Value, PosAtual + 1)

        ' Rebinding the grid drops the selection, so the moved row is reselected below at its new
        ' index.
        AtualizaGrade()

        ' Every row is cleared first so that only the moved row ends up selected after the rebind.
        For Each Linha As DataGridViewRow In dgvGRADE.Rows
            Linha.Selected = False
        Next

        dgvGRADE.Rows(Indice - 1).Selected = True
        dgvGRADE.Focus()

        dgvGRADE.FirstDisplayedScrollingRowIndex = Indice - 1

        btnCIMA.Enabled = True

    End Sub

    ''' <summary>
    ''' Evento executado ao clicar no botão para mudar de posição.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub btnBAIXO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBAIXO.Click

        If dgvGRADE.SelectedRows.Count = 0 Then Exit Sub

        Dim Indice As Integer = dgvGRADE.SelectedRows(0).Index

        ' The last row has nothing below it to swap with, and Rows(Indice + 1) would be out of
        ' range.
        If Indice = dgvGRADE.Rows.Count - 1 Then Exit Sub

        btnBAIXO.Enabled = False

        Dim FichaAvaliacao As New Academia.FichaAvaliacao(DLLSessao)
        ' Mirror of moving up: the two questions swap ordem values taken from their positions in
        ' the unfiltered table, so they swap positions in the "order by ordem" query.
        Dim dttRESULTADO As DataTable = dgvGRADE.DataSource
        Dim PosAtual As Integer = dttRESULTADO.Rows.IndexOf(CType(dgvGRADE.SelectedRows(0).DataBoundItem, DataRowView).Row)
        Dim PosAbaixo As Integer = dttRESULTADO.Rows.IndexOf(CType(dgvGRADE.Rows(Indice + 1).DataBoundItem, DataRowView).Row)
        FichaAvaliacao.AlteraOrdemQuestao(dgvGRADE.SelectedRows(0).Cells("id").Value, PosAbaixo + 1)
        FichaAvaliacao.AlteraOrdemQuestao(dgvGRADE.Rows(Indice + 1).Cells("id").Value, PosAtual + 1)

        AtualizaGrade()

        For Each Linha As DataGridViewRow In dgvGRADE.Rows
            Linha.Selected = False
        Next

        dgvGRADE.Rows(Indice + 1).Selected = True
        dgvGRADE.Focus()

        dgvGRADE.FirstDisplayedScrollingRowIndex = Indice + 1

        btnBAIXO.Enabled = True

    End Sub

#End Region

    ''' <summary>
    ''' Evento executado ao clicar no botão para fechar a tela.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Evento executado ao pressionar uma tecla no grid.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' Checking the button's state means the delete restriction from AjustaTela also blocks the
        ' Delete key.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Evento executado ao pesquisar no campo de pesquisa rápida.
    ''' </summary>
    ''' <param name="sender">Objeto que causou o evento.</param>
    ''' <param name="e">Argumentos adicionais do evento.</param>
    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' Aplica o filtro no grid com as informações da pesquisa rápida.
    ''' </summary>
    Private Sub AplicaFiltro()
        ' This assumes the grid is bound directly to a DataTable, as AtualizaGrade does.
        Dim dttRESULTADO As DataTable = dgvGRADE.DataSource

        ' The cleaned text is used in the filter, while the box keeps what the user typed.
        Dim strTEXTO As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(txtPESQUISA_RAPIDA.Text) Then
            Dim strBUSCA As New System.Text.StringBuilder

            For Each dtcCOLUNA As DataColumn In dttRESULTADO.Columns
                ' Only string columns take part, since a like test applies to text.
                If dtcCOLUNA.DataType Is GetType(System.String) Then
                    If strBUSCA.Length > 0 Then strBUSCA.Append(" or ")

                    strBUSCA.Append(dtcCOLUNA.ColumnName & " like '%" & strTEXTO & "%'")
                End If
            Next

            dttRESULTADO.DefaultView.RowFilter = strBUSCA.ToString
        Else
            ' An empty filter shows every row again.
            dttRESULTADO.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dttRESULTADO

    End Sub


End Class
