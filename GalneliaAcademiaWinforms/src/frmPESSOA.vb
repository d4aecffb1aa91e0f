Imports Galnelia.Academia
Imports Galnelia.Comum

''' <summary>
''' Lists people either across every classification the user may see or within one classification
''' set through AtivarFiltroClassificacao, and opens the data form to add, edit or delete them. Load
''' runs Ajusta_Tela, Atualiza_Grade and AplicaPropaganda in that order. Atualiza_Grade rebinds the
''' grid from the database and then reapplies the quick search through AplicaFiltro, so a search
''' survives every reload.
''' </summary>
Public Class frmPESSOA

    ''' <summary>
    ''' Zero lists every person the user may see. A Telas de Pessoas screen sets it through
    ''' AtivarFiltroClassificacao, and the data form then opens fixed to that classification.
    ''' </summary>
    Dim xClassifID As Integer = 0

    Private Sub frmPESSOA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmPESSOA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Ajusta_Tela()
        Atualiza_Grade()
        AplicaPropaganda()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Must be called before the form is shown. The form name carries the classification, so the
    ''' data form can find this grid again ("frmPES_CLAS" + id) to refresh it.
    ''' </summary>
    Public Sub AtivarFiltroClassificacao(ByVal ClassificacaoID As Integer)
        xClassifID = ClassificacaoID
        Me.Name = "frmPES_CLAS" & ClassificacaoID.ToString
    End Sub

    Public Sub Ajusta_Tela()
        Me.Top = 10
        Me.Left = 10

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' A classification screen replaces the designer title instead of appending to it, and puts
        ' the classification name before Label2's text.
        If xClassifID <> 0 Then
            Dim cla As New Classificacoes(DLLSessao)
            Dim classificacao As String = cla.RetornaDescricao(xClassifID)
            Me.Text = DLLSessao.TraduzPalavra("Cadastro de", False, False) & " " & classificacao
            Label1.Text = classificacao & " |"
        Else
            Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Pessoas", False, False)
        End If

        ' This runs after Label1's text may have changed, so Label2 is placed from Label1's
        ' current width. With Left 10 and Width 120, Label2 goes to 138.
        Label2.Left = Label1.Left + Label1.Width + 8

        txtPESQUISA_RAPIDA.TextoPadrao = DLLSessao.TraduzPalavra("Pesquisa Rápida", False, False)

        Dim cadRestricao As New RestricoesCadastros(DLLSessao)
        If xClassifID <> 0 Then
            ' A classification screen follows the restriction saved for that classification.
            btnINCLUIR.Enabled = Not cadRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, xClassifID, RestricoesCadastros.TiposAcao.Incluir)
            btnEXCLUIR.Enabled = Not cadRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, xClassifID, RestricoesCadastros.TiposAcao.Excluir)
        Else
            ' The general screen follows the restriction saved for the Pessoas screen.
            btnINCLUIR.Enabled = Not cadRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Incluir)
            btnEXCLUIR.Enabled = Not cadRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Excluir)
        End If
    End Sub

    Public Sub Atualiza_Grade()
        ' frmPESSOA_DADOS refreshes the default grid after a save even when it was opened from
        ' another screen; a grid that was never shown has nothing to refresh.
        If Not Me.IsHandleCreated Then Exit Sub

        ' Named parameters collected here are passed with the SQL text to RetornaTabelaParametros,
        ' and each value is an Integer.
        Dim Parametros As New Dictionary(Of String, Integer)
        Dim sql As New Text.StringBuilder

        sql.Append("SELECT pessoas.id, pessoas.n_identificador, pessoas.nome, classificacoes.descricao AS classificacao, empresas.nome AS empresa ")
        sql.Append("FROM pessoas ")
        sql.Append("LEFT JOIN classificacoes ON classificacoes.id = pessoas.classificacao_id ")
        sql.Append("LEFT JOIN empresas ON empresas.id = pessoas.empresa_id ")

        Dim objUsuarios As New Usuarios(DLLSessao)
        Dim Restricoes As String = objUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)

        ' A fixed classification replaces the user's restriction list in the WHERE clause instead
        ' of being combined with it.
        If xClassifID <> 0 Then
            sql.Append("WHERE pessoas.classificacao_id = @classificacao_id ")
            Parametros.Add("@classificacao_id", xClassifID)
        ElseIf Restricoes <> "" Then
            ' Same rule as the classification list: the user sees only the listed classifications.
            sql.Append(RestricaoIDs(Restricoes, "pessoas.classificacao_id", "WHERE", Parametros) & " ")
        End If

        ' ORDER BY is appended last because the optional WHERE clause must come before it.
        sql.Append("ORDER BY pessoas.nome")

        dgvGRADE.DataSource = RetornaTabelaParametros(sql.ToString, Parametros)

        ' Column 0 holds the ID. It is hidden but read through Cells(0) when editing and deleting.
        dgvGRADE.Columns(0).Visible = False
        ' The identifier column header comes from a configured field name, with "Nº Identificador"
        ' as the default.
        dgvGRADE.Columns(1).HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Identificador")
        dgvGRADE.Columns(1).Width = 120
        dgvGRADE.Columns(2).HeaderText = "Nome"
        dgvGRADE.Columns(2).Width = 330
        dgvGRADE.Columns(3).HeaderText = "Classificação"
        dgvGRADE.Columns(3).Width = 150
        dgvGRADE.Columns(4).HeaderText = "Empresa"
        dgvGRADE.Columns(4).Width = 170

        ' The search is reapplied because the new DataTable has no row filter.
        AplicaFiltro()

        ' Translation runs after every header is set, so the headers written above are translated
        ' too.
        DLLSessao.TraduzGrid(dgvGRADE, False)
    End Sub

    ''' <summary>
    ''' Shows the advert for this screen as a link under the grid, as on Contas a Receber. The main
    ''' window calls it again when the adverts are refreshed.
    ''' </summary>
    Public Sub AplicaPropaganda()
        ' When no advert table is loaded, the label is left exactly as it was.
        If DLLSessao.dtPropagandas Is Nothing Then Exit Sub

        ' A result of -1 means this screen has no advert row.
        Dim indice As Integer = Procura_Item_Datatable(DLLSessao.dtPropagandas, "tela", Propagandas.Tela.Pessoas)
        If indice <> -1 Then
            Dim dr As DataRow = DLLSessao.dtPropagandas.Rows(indice)
            ' The Tag holds "id;link", which the click handler passes on to
            ' ProcessaClickPropaganda. For example, id 7 with link X becomes "7;X".
            lblLINK_PROPAGANDA.Tag = CStr(dr("id")) & ";" & dr("link").ToString
            lblLINK_PROPAGANDA.Text = dr("texto").ToString
            lblLINK_PROPAGANDA.ForeColor = ServicosOnline.RetornaCorPropaganda(CInt(dr("cor_rgb")))
            lblLINK_PROPAGANDA.Visible = True
        Else
            lblLINK_PROPAGANDA.Visible = False
            lblLINK_PROPAGANDA.Tag = Nothing
        End If
    End Sub

    Private Sub lblLINK_PROPAGANDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLINK_PROPAGANDA.Click
        ProcessaClickPropaganda(lblLINK_PROPAGANDA.Tag.ToString)
    End Sub

    ''' <summary>
    ''' A classification screen opens its own data form, named after the classification, so two
    ''' screens do not share one instance.
    ''' </summary>
    Private Function FormDados() As frmPESSOA_DADOS
        ' The general screen always uses the shared default instance of the data form.
        If xClassifID = 0 Then Return frmPESSOA_DADOS

        Dim nome As String = "frmPES_CLAS_DADOS" & xClassifID.ToString
        ' A data form already open for this classification is reused. Otherwise a new one is
        ' created and fixed to the classification.
        Dim aberto As Form = Application.OpenForms(nome)
        If aberto IsNot Nothing Then Return CType(aberto, frmPESSOA_DADOS)

        Dim frm As New frmPESSOA_DADOS
        frm.AtivarFiltroClassif(xClassifID)
        Return frm
    End Function

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' CurrentRow is used instead of the event arguments, so btnALTERAR can call this with
        ' Nothing for both.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        Dim frm As frmPESSOA_DADOS = FormDados()
        ' The form is opened first and then filled. Opened alone, as from btnINCLUIR, it starts
        ' empty.
        Abre_Form(frm)
        ' Cells(0) is the hidden id column from the select.
        frm.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim msg As String = ""

        ' Unlike the password check, the selection is checked first, so an empty selection never
        ' asks for a password.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            ' Cells(2) is the nome column.
            msg = DLLSessao.TraduzPalavra("Deseja excluir", False, False) & " '" & dgvGRADE.SelectedRows(0).Cells(2).Value.ToString & "' ? "
        Else
            msg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
        End If

        ' The password is asked after the question is built but before it is shown.
        If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            btnEXCLUIR.Enabled = False
            Dim objPessoas As New Pessoas(DLLSessao)

            ' The first person that cannot be deleted stops the loop; people already deleted stay
            ' deleted.
            For Each linha As DataGridViewRow In dgvGRADE.SelectedRows
                Dim tabela As String = ""

                ' Each dependent-record result stores the text key of the blocking table.
                ' RegistrosEmPessoasServicos and RegistrosEmServicos both report "Serviços".
                ' Results not listed leave tabela empty, and the loop goes on to the next row.
                Select Case objPessoas.ExcluirPessoa(CInt(linha.Cells(0).Value))
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmAcessos : tabela = "Acessos"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmAvisosProcessos : tabela = "Avisos de Processos"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmEventosImagens : tabela = "Imagens salvas"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmMensagens : tabela = "Mensagens"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmPessoasServicos : tabela = "Serviços"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmServicos : tabela = "Serviços"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmContasReceber : tabela = "Contas a Receber"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmContasPagar : tabela = "Contas a Pagar"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmTurmas : tabela = "Turmas"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmContasExcluidas : tabela = "Contas Excluídas"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmDigitais : tabela = "Digitais"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Pessoas.ResultadoExclusaoPessoa.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
                        Exit For
                End Select

                ' The first blocked person stops the loop. People deleted before it stay deleted.
                If tabela <> "" Then
                    MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir esta", False, False) & " " & DLLSessao.TraduzPalavra("pessoa", False, False) & ", " &
                           DLLSessao.TraduzPalavra("pois há registros em", False, False) & " " & DLLSessao.TraduzPalavra(tabela, False, False) & " " &
                           DLLSessao.TraduzPalavra("ligados à ela", False, False), MsgBoxStyle.Critical)
                    Exit For
                End If
            Next

            ' The grid is refreshed even after a stop, so it shows what was actually removed.
            Atualiza_Grade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Abre_Form(FormDados())
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' The button is disabled by the delete restriction and during a delete, so this check also
        ' blocks the Delete key in both cases.
        If btnEXCLUIR.Enabled = False Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    Private Sub AplicaFiltro()
        ' The DataTable bound in Atualiza_Grade is filtered through its DefaultView, which hides
        ' rows without a new query.
        Dim dtLista As DataTable = CType(dgvGRADE.DataSource, DataTable)
        Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim sb As New System.Text.StringBuilder

            For Each dc As DataColumn In dtLista.Columns
                ' Only text columns take part. If nome and empresa are text and the search is ana,
                ' the filter reads "nome like '%ana%' or empresa like '%ana%'" plus any other text
                ' columns.
                If dc.DataType Is GetType(String) Then
                    If sb.Length > 0 Then sb.Append(" or ")
                    sb.Append(dc.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next

            dtLista.DefaultView.RowFilter = sb.ToString
        Else
            ' An empty filter shows every row again.
            dtLista.DefaultView.RowFilter = ""
        End If

        ' Rebinding the same table lets the grid show the filtered view.
        dgvGRADE.DataSource = dtLista
    End Sub

End Class
