''' <summary>
''' Register of the people's additional questions, with the order in which they appear in the answers.
''' </summary>
Public Class frmPERGUNTASADICIONAIS

    ''' <summary>
    ''' Event run while the screen is closing.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub frmPERGUNTASADICIONAIS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Freeing memory
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Event run while the screen is loading.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub frmPERGUNTASADICIONAIS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        Atualiza_Grade()
    End Sub

    ''' <summary>
    ''' Translation, screen position and access restrictions.
    ''' </summary>
    Private Sub AjustaTela()

        Me.Location = New Point(10, 10)

        ' The designer text is translated first, and the translated title is then appended to it.
        DLLSessao.TraduzTela(Me, ToolTip)

        Me.Text &= " " & DLLSessao.TraduzPalavra("Perguntas Adicionais")

        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Avançada")

        Dim RestricoesCadastros As New Galnelia.Comum.RestricoesCadastros(DLLSessao)

        If RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.PerguntasAdicionais, Comum.RestricoesCadastros.TiposAcao.Incluir) Then
            ' Loading the standard questions inserts records, so it falls under the same include
            ' restriction.
            btnINCLUIR.Enabled = False
            btnPADROES.Enabled = False
        End If

        If RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.PerguntasAdicionais, Comum.RestricoesCadastros.TiposAcao.Alterar) Then
            ' Reordering writes the ordem field, so it needs the edit right.
            btnCIMA.Enabled = False
            btnBAIXO.Enabled = False
        End If

        If RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.PerguntasAdicionais, Comum.RestricoesCadastros.TiposAcao.Excluir) Then
            btnEXCLUIR.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the grid with the data.
    ''' </summary>
    Public Sub Atualiza_Grade()

        Dim cslConsultas As New Comum.Consultas(DLLSessao)
        With dgvGRADE
            ' The column names used below and in delete and reorder must match the names in this
            ' select.
            .DataSource = cslConsultas.RetornaTabela("select id, descricao, grupo, tamanho from perguntas_adicionais order by ordem", 0)
            .Columns("id").Visible = False
            .Columns("descricao").HeaderText = "Descrição"
            .Columns("descricao").Width = 300
            .Columns("grupo").HeaderText = "Grupo"
            .Columns("grupo").Width = 180
            .Columns("tamanho").HeaderText = "Tamanho"
            .Columns("tamanho").Width = 80
        End With
        ' This runs after the header is set, so "Descrição" goes through translation too.
        DLLSessao.TraduzGrid(dgvGRADE)

        ' The filter is reapplied on every reload so a search stays in effect after an insert,
        ' delete or reorder.
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' Event run on a double click on the results grid.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' This uses the selected row rather than e.RowIndex, which lets btnALTERAR call it with
        ' Nothing arguments.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
        Else
            ' The form is opened first and then filled with the question id. Without CarregaDados
            ' it opens empty for a new question.
            Abre_Form(frmPERGUNTASADICIONAIS_DADOS)
            frmPERGUNTASADICIONAIS_DADOS.Carrega_dados(CInt(dgvGRADE.SelectedRows(0).Cells("id").Value))
        End If

    End Sub

    ''' <summary>
    ''' Event run on a click on the Incluir button.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(frmPERGUNTASADICIONAIS_DADOS)
    End Sub

    ''' <summary>
    ''' Event run on a click on the Alterar button.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Event run on a click on the Excluir button.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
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
            NomeExclusao = DLLSessao.TraduzPalavra("Deseja excluir a pergunta") & " '" & dgvGRADE.SelectedRows(0).Cells("descricao").Value.ToString & "'?"
        Else
            NomeExclusao = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?")
        End If

        If MsgBox(NomeExclusao, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            ' While this is disabled, the Delete key handler also exits, so a delete cannot start
            ' again until this one finishes.
            btnEXCLUIR.Enabled = False

            Dim Perguntas As New Galnelia.Comum.PerguntasAdicionais(DLLSessao)

            ' Each selected row is deleted on its own. The first refusal stops the loop, but rows
            ' already deleted stay deleted.
            For Each Linha As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case Perguntas.ExcluirPergunta(CInt(Linha.Cells("id").Value))
                    Case Galnelia.Comum.PerguntasAdicionais.ResultadoExclusaoPergunta.RegistrosEmPessoasRespostas
                        MsgBox(DLLSessao.TraduzPalavra("Não foi possível excluir a pergunta") & " '" & Linha.Cells("descricao").Value.ToString & "' " & DLLSessao.TraduzPalavra("pois já existem respostas para ela nas pessoas"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Galnelia.Comum.PerguntasAdicionais.ResultadoExclusaoPergunta.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Galnelia.Comum.PerguntasAdicionais.ResultadoExclusaoPergunta.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                End Select
            Next

            ' Runs even after a refusal so the grid shows what was actually removed.
            Atualiza_Grade()

            btnEXCLUIR.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Event run on a click on the button to add the standard questions.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub btnPADROES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPADROES.Click

        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        If MsgBox(DLLSessao.TraduzPalavra("Deseja incluir as perguntas padrão?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            btnPADROES.Enabled = False

            Dim Perguntas As New Galnelia.Comum.PerguntasAdicionais(DLLSessao)

            Perguntas.IncluirPadroes()

            Atualiza_Grade()

            btnPADROES.Enabled = True

        End If

    End Sub


#Region " Evento dos Botões CIMA/BAIXO "

    ''' <summary>
    ''' Event run on a click on the button to change position.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub btnCIMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCIMA.Click

        If dgvGRADE.SelectedRows.Count = 0 Then Exit Sub

        Dim Indice As Integer = dgvGRADE.SelectedRows(0).Index

        ' The first row has nothing above it, and Rows(Indice - 1) would be out of range.
        If Indice = 0 Then Exit Sub

        btnCIMA.Enabled = False

        Dim Perguntas As New Galnelia.Comum.PerguntasAdicionais(DLLSessao)
        ' The selected question takes ordem = Indice and the one above takes Indice + 1, so this
        ' assumes ordem equals grid position + 1. For example, moving the row at index 3 up writes
        ' ordem 3 to it and ordem 4 to the row at index 2.
        Perguntas.ConfigurarOrdem(CInt(dgvGRADE.SelectedRows(0).Cells("id").Value), Indice)
        Perguntas.ConfigurarOrdem(CInt(dgvGRADE.Rows(Indice - 1).Cells("id").Value), Indice + 1)

        ' Rebinding the grid drops the selection, so the moved row is reselected below at its new
        ' index.
        Atualiza_Grade()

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
    ''' Event run on a click on the button to change position.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub btnBAIXO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBAIXO.Click

        If dgvGRADE.SelectedRows.Count = 0 Then Exit Sub

        Dim Indice As Integer = dgvGRADE.SelectedRows(0).Index

        ' The last row has nothing below it to swap with, and Rows(Indice + 1) would be out of
        ' range.
        If Indice = dgvGRADE.Rows.Count - 1 Then Exit Sub

        btnBAIXO.Enabled = False

        Dim Perguntas As New Galnelia.Comum.PerguntasAdicionais(DLLSessao)
        ' Mirror of moving up: the selected row at index 2 gets ordem 4 and the row below it gets
        ' ordem 3, so they swap positions in the "order by ordem" query.
        Perguntas.ConfigurarOrdem(CInt(dgvGRADE.SelectedRows(0).Cells("id").Value), Indice + 2)
        Perguntas.ConfigurarOrdem(CInt(dgvGRADE.Rows(Indice + 1).Cells("id").Value), Indice + 1)

        Atualiza_Grade()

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
    ''' Event run on a click on the button to close the screen.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Event run on a key press in the grid.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' Checking the button's state means the delete restriction from AjustaTela also blocks the
        ' Delete key.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Event run on a search in the quick search field.
    ''' </summary>
    ''' <param name="sender">Object that raised the event.</param>
    ''' <param name="e">Additional arguments of the event.</param>
    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' Applies the filter to the grid with the quick search's information.
    ''' </summary>
    Private Sub AplicaFiltro()
        ' This assumes the grid is bound directly to a DataTable, as AtualizaGrade does.
        Dim dttRESULTADO As DataTable = dgvGRADE.DataSource

        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim strBUSCA As New System.Text.StringBuilder

            For Each dtcCOLUNA As DataColumn In dttRESULTADO.Columns
                ' Only string columns take part, since a like test applies to text.
                If dtcCOLUNA.DataType Is GetType(System.String) Then
                    If strBUSCA.Length > 0 Then strBUSCA.Append(" or ")

                    strBUSCA.Append(dtcCOLUNA.ColumnName & " like '%" & textoPesquisa & "%'")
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
