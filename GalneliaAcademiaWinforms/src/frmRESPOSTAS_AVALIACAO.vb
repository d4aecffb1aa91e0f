' Manages one person's assessment records: it lists them in a grid, deletes, opens or adds them,
' and prints a selected set as a report. InformaPessoa stores the person id, translates the screen
' and calls AtualizaGrade. AtualizaGrade loads the assessments into dtAVALIACOES, binds the grid
' and refills the combos. The print list starts with the three newest assessments. Entries can be
' added or removed through the list's data source before btnIMPRIMIR_OK builds the report from
' whatever the list holds.
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmRESPOSTAS_AVALIACAO

    ''' <summary>
    ''' Person whose assessments are shown; InformaPessoa sets it and the SQL in AtualizaGrade, the
    ''' include form and the edit form all read it.
    ''' </summary>
    Private pessoa_id As Integer
    ''' <summary>
    ''' Assessments of pessoa_id, newest first. The grid, the combo and PegaUltimosTres all read
    ''' this table, so AtualizaGrade must have filled it before EncheCombos runs.
    ''' </summary>
    Private dtAVALIACOES As DataTable

    ''' <summary>
    ''' Entry point for the form: it must be called before the form loads, because the Load handler
    ''' calls EncheCombos, which reads dtAVALIACOES.
    ''' </summary>
    Public Sub InformaPessoa(ByVal PessoaID As Integer)

        pessoa_id = PessoaID

        DLLSessao.TraduzTela(Me)

        Dim objPessoas As New Pessoas(DLLSessao)
        lblNOME.Text = objPessoas.RetornaNome(pessoa_id)

        AtualizaGrade()

    End Sub

    Private Sub frmRESPOSTAS_AVALIACAO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmRESPOSTAS_AVALIACAO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        AjustaTela()

        EncheCombos()

    End Sub

    Private Sub AjustaTela()

        ' Places the print panel in the middle of the form and the add panel in the middle of the
        ' print panel, so the add panel appears on top of it.
        Me.Location = New Point(50, 50)
        CentralizaObjeto(pnlIMPRIMIR, Me)
        CentralizaObjeto(pnlAVALIACAO_ADD, pnlIMPRIMIR)

        'Verifica as restrições de acesso do usuário
        Dim objUsuarios As New Usuarios(DLLSessao)
        Dim objRestricoesCadastros As New RestricoesCadastros(DLLSessao)

        ' If either menu is restricted, the configure button is hidden and the close button moves
        ' into its place so no gap is left.
        If (objUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1MANUTENCAO") Or _
            objUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2FICHA_AVALIACAO_QUESTOES")) Then
            Me.btnCONFIGURAR.Visible = False
            Me.btnFECHAR.Top = Me.btnCONFIGURAR.Top
        End If

        ' A restriction on including assessment sheets disables both include and delete. The
        ' KeyDown handler checks btnEXCLUIR.Enabled, so the Delete key is blocked as well.
        If (objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.FichaAvaliacao, RestricoesCadastros.TiposAcao.Incluir)) Then

            btnINCLUIR.Enabled = False
            btnEXCLUIR.Enabled = False

        End If

    End Sub

    Private Sub EncheCombos()

        'Tipos de impressão
        cboFICHA_TIPOIMPRESSAO.DataSource = New String() {DLLSessao.TraduzPalavra("Dados e Gráfico"), _
                                                          DLLSessao.TraduzPalavra("Somente Dados"), _
                                                          DLLSessao.TraduzPalavra("Somente Gráfico")}
        ' The selected index is later cast straight to Relatorios.TipoRelatorioFichaAvaliacao, so
        ' the order of these three texts must match that enum's values.
        cboFICHA_TIPOIMPRESSAO.SelectedIndex = 0

        'Avaliações
        With cboAVALIACAO
            ' Binding a copy gives the combo its own currency manager, so selecting in the combo
            ' does not move the grid's current row.
            .DataSource = dtAVALIACOES.Copy
            .DisplayMember = "data"
            .ValueMember = "id"
        End With

        'Lista de ficha
        Dim Ultimas3 As New DataView(PegaUltimosTres)
        Ultimas3.Sort = "data asc"

        With Me.lstFICHAS
            .DataSource = Ultimas3
            .DisplayMember = "Data"
            .ValueMember = "id"
        End With

    End Sub

    ''' <summary>
    ''' Relies on dtAVALIACOES being ordered newest first by AtualizaGrade, so rows 0 to 2 are the
    ''' three most recent. With fewer rows, Quant becomes Count - 1. For example, one row gives
    ''' Quant 0 and one import, and zero rows give -1, so the loop does not run and an empty table
    ''' is returned.
    ''' </summary>
    Private Function PegaUltimosTres() As DataTable

        'Apenas as três ultimas avaliações
        With dtAVALIACOES
            ' Clone copies only the schema, so the imported rows form an independent table that
            ' the print list can change without touching the grid.
            Dim _dtAVALIACAOES As DataTable = dtAVALIACOES.Clone

            Dim Quant As Integer = 2

            If dtAVALIACOES.Rows.Count < 3 Then Quant = dtAVALIACOES.Rows.Count - 1

            For i As Integer = 0 To Quant
                _dtAVALIACAOES.ImportRow(.Rows(i))
            Next

            Return _dtAVALIACAOES

        End With

    End Function

    Public Sub AtualizaGrade()

        Dim objConsultas As New Consultas(DLLSessao)
        Dim sql As New Text.StringBuilder

        'Avaliações do cliente
        sql.Append("select a.id, a.data, i.nome as instrutor ")
        sql.Append("from avaliacao a ")
        sql.Append("left join pessoas i on a.instrutor_id = i.id ")
        sql.Append("where a.pessoa_id = ")
        ' The id is an Integer, so its text is only digits.
        sql.Append(pessoa_id.ToString())
        ' Newest first; PegaUltimosTres depends on this order.
        sql.Append(" order by data desc")

        dtAVALIACOES = objConsultas.RetornaTabela(sql.ToString)

        With dgvGRADE

            .DataSource = dtAVALIACOES
            .Columns("id").Visible = False

            .Columns("data").HeaderText = "Data"
            .Columns("data").Width = 200

            .Columns("instrutor").HeaderText = "Instrutor"
            .Columns("instrutor").Width = 300

        End With

        EncheCombos()

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        'Testa a senha do usuário
        If (Not Testa_Senha(Usuarios.TipoSenha.Exclusao)) Then Exit Sub

        If (dgvGRADE.SelectedRows.Count = 0) Then
            Beep() : Exit Sub
        End If

        If (MsgBox("Deseja excluir os registros selecionados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then

            btnEXCLUIR.Enabled = False

            Dim objFichaAvaliacao As New FichaAvaliacao(DLLSessao)

            For Each item As DataGridViewRow In dgvGRADE.SelectedRows

                ' Deletes each selected row in turn. A "not found" result for the record or the
                ' user shows a message and stops the remaining deletions. Any other result moves
                ' on to the next row.
                Select Case objFichaAvaliacao.ExcluirFichaAvaliacao(item.Cells("id").Value)

                    Case FichaAvaliacao.ResultadoExclusaoFichaAvaliacao.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For

                    Case FichaAvaliacao.ResultadoExclusaoFichaAvaliacao.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For

                End Select

            Next

            ' Reloads the grid and combos so the deleted assessments disappear from the grid,
            ' combo and print list.
            AtualizaGrade()
            EncheCombos()

            btnEXCLUIR.Enabled = True

        End If

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click

        ' The person must be set on the detail form before it is opened. Without a CarregaDados
        ' call, the form starts a new assessment.
        frmRESPOSTAS_AVALIACAO_DADOS.InformaPessoa(pessoa_id)
        Abre_Form(frmRESPOSTAS_AVALIACAO_DADOS)

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        If (dgvGRADE.SelectedRows.Count = 0) Then
            Beep() : Exit Sub
        End If

        frmRESPOSTAS_AVALIACAO_DADOS.InformaPessoa(pessoa_id)
        Abre_Form(frmRESPOSTAS_AVALIACAO_DADOS)

        ' Loads the first selected row into the detail form after it has been opened. The event
        ' arguments are not used, which is why btnALTERAR can call this handler with Nothing.
        frmRESPOSTAS_AVALIACAO_DADOS.CarregaDados(dgvGRADE.SelectedRows(0).Cells("id").Value)

    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown

        ' The button is disabled both by the include restriction and while a deletion is running,
        ' so this check also stops the Delete key from starting a second deletion.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub btnCONFIGURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIGURAR.Click
        Abre_Form(frmFICHA_AVALIACAO_QUESTOES)
    End Sub

    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        Me.pnlIMPRIMIR.Visible = True
        Me.pnlIMPRIMIR.BringToFront()
    End Sub

    Private Sub btnIMPRIMIR_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR_CANCELAR.Click
        Me.pnlIMPRIMIR.Visible = False
    End Sub

    Private Sub btnADD_TURMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_TURMA.Click

        ' Caps the list at 12 entries. This matches the twelve chart series (indices 0 to 11) that
        ' btnIMPRIMIR_OK trims.
        If lstFICHAS.Items.Count > 11 Then
            MsgBox(DLLSessao.TraduzPalavra("Limite de avaliações atingido"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Me.pnlAVALIACAO_ADD.BringToFront()
        Me.pnlAVALIACAO_ADD.Visible = True
        Me.cboAVALIACAO.Focus()

    End Sub

    Private Sub btnADD_AVALIACAO_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_AVALIACAO_OK.Click

        If cboAVALIACAO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Seleciona uma") & " '" & DLLSessao.TraduzPalavra("Avaliação") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.cboAVALIACAO.Focus()
        Else
            ' The panel closes only when the assessment was actually added; a duplicate leaves it
            ' open with the combo focused.
            If AdicionarAvaliacaoImpressao(cboAVALIACAO.SelectedValue, cboAVALIACAO.Text) Then Me.pnlAVALIACAO_ADD.Visible = False
        End If

    End Sub

    Private Function AdicionarAvaliacaoImpressao(ByVal ID As Integer, ByVal Data As String) As Boolean

        Dim tbAVALIACOES As DataTable

        ' After EncheCombos or an add, the source is a DataView. After a removal, it is a
        ' DataTable. ToTable copies the view's rows in sorted order into a new table.
        If (TypeOf Me.lstFICHAS.DataSource Is DataTable) Then
            tbAVALIACOES = CType(Me.lstFICHAS.DataSource, DataTable)
        Else
            tbAVALIACOES = CType(Me.lstFICHAS.DataSource, DataView).ToTable
        End If

        'Verifica se já não está incluída na lista
        For Each dr As DataRow In tbAVALIACOES.Rows

            If (CInt(dr("id")) = ID) Then
                MsgBox(DLLSessao.TraduzPalavra("A avaliação selecionada já está incluída na lista"), MsgBoxStyle.Exclamation)
                cboAVALIACAO.Focus()
                Return False
            End If
        Next

        'Adiciona à lista
        Dim novaLinha As DataRow

        novaLinha = tbAVALIACOES.NewRow
        novaLinha.Item("id") = ID
        novaLinha.Item("data") = Data
        tbAVALIACOES.Rows.Add(novaLinha)

        ' Rebinding through a view sorted by date keeps the list in chronological order after each
        ' add.
        Dim dtv As New DataView(tbAVALIACOES)
        dtv.Sort = "data asc"
        Me.lstFICHAS.DataSource = dtv

        Return True

    End Function


    Private Sub btnADD_AVALIACAO_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_AVALIACAO_FECHAR.Click
        Me.pnlAVALIACAO_ADD.Visible = False
    End Sub

    Private Sub btnREM_TURMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREM_TURMA.Click

        If Me.lstFICHAS.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione uma") & " '" & DLLSessao.TraduzPalavra("Avaliação") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.lstFICHAS.Focus()
        Else
            ' SelectedValue is the "id" of the selected row because ValueMember is "id".
            Me.RemoverAvaliacaoImpressao(Me.lstFICHAS.SelectedValue)
        End If

    End Sub

    Private Function RemoverAvaliacaoImpressao(ByVal ID As Integer) As Boolean

        Dim tbAVALIACOES As DataTable

        If (TypeOf Me.lstFICHAS.DataSource Is DataTable) Then
            tbAVALIACOES = CType(Me.lstFICHAS.DataSource, DataTable)
        Else
            tbAVALIACOES = CType(Me.lstFICHAS.DataSource, DataView).ToTable
        End If

        ' Returns as soon as the row is removed, so the For Each does not continue over the
        ' changed Rows collection.
        For Each dr As DataRow In tbAVALIACOES.Rows

            If (CInt(dr("id")) = ID) Then
                tbAVALIACOES.Rows.Remove(dr)

                ' Binds the table itself rather than a view. The table came from a sorted view and
                ' only loses a row, so the list keeps its date order.
                Me.lstFICHAS.DataSource = tbAVALIACOES

                Return True
            End If
        Next

        Return False

    End Function

    Private Sub btnIMPRIMIR_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR_OK.Click

        If Me.lstFICHAS.Items.Count < 1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione uma") & " '" & DLLSessao.TraduzPalavra("Avaliação") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Me.lstFICHAS.Focus()
            Exit Sub
        End If

        Dim lista_avaliacoes As New List(Of Integer)

        For i As Integer = 0 To Me.lstFICHAS.Items.Count - 1
            ' Ids are collected in the list's display order, which is by ascending date.
            lista_avaliacoes.Add(CType(Me.lstFICHAS.Items(i), DataRowView)("id"))
        Next

        Dim datas_fichas(0) As Date

        Dim tipo_rel As Relatorios.TipoRelatorioFichaAvaliacao = cboFICHA_TIPOIMPRESSAO.SelectedIndex
        Dim rel As Relatorios.stuRELATORIO = New Relatorios(DLLSessao).DtRelFichaAvaliacao(Relatorios.TipoRelatorioFichaAvaliacao.DadosEGrafico, lista_avaliacoes, datas_fichas)

        Using objRelatorio As New Stimulsoft.Report.StiReport
            objRelatorio.Load(My.Resources.rel_ficha_avaliacao)

            objRelatorio.RegData("datatable", rel.DT)
            objRelatorio.Dictionary.Variables("NomeNFolha").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")

            ' Sets data_ficha1, data_ficha2 and so on, one per entry in datas_fichas, formatted as
            ' day and month.
            For i As Integer = 1 To datas_fichas.Length
                objRelatorio.Dictionary.Variables("data_ficha" & i).Value = datas_fichas(i - 1).ToString("dd/MM")
            Next

            objRelatorio.Dictionary.Variables("Titulo").Value = DLLSessao.TraduzPalavra("Ficha de Avaliação - Dados e Gráfico")

            ' Removes chart series from index 11 down to the number of dates. For example, with 3
            ' dates it removes indices 11 through 3, leaving series 0 to 2, one for each
            ' assessment.
            If tipo_rel <> Relatorios.TipoRelatorioFichaAvaliacao.SomenteDados Then
                ' remove as séries que não possuem resultados (máximo de fichas que podem ser exibidas)
                For i As Integer = 11 To datas_fichas.Length Step -1
                    CType(objRelatorio.GetComponentByName("Grafico"), Stimulsoft.Report.Chart.StiChart).Series.RemoveAt(i)
                Next
            End If

            ' Data only collapses and disables the "Graficos" band. Chart only disables the
            ' "Dados" and "Datas" bands. Each choice also replaces the default title set just
            ' above.
            Select Case tipo_rel
                Case Relatorios.TipoRelatorioFichaAvaliacao.SomenteDados
                    objRelatorio.GetComponentByName("Graficos").Height = 0
                    objRelatorio.GetComponentByName("Graficos").Enabled = False
                    objRelatorio.Dictionary.Variables("Titulo").Value = DLLSessao.TraduzPalavra("Ficha de Avaliação - Somente Dados")

                Case Relatorios.TipoRelatorioFichaAvaliacao.SomenteGrafico
                    objRelatorio.GetComponentByName("Dados").Enabled = False
                    objRelatorio.GetComponentByName("Datas").Enabled = False
                    objRelatorio.Dictionary.Variables("Titulo").Value = DLLSessao.TraduzPalavra("Ficha de Avaliação - Somente Gráfico")
            End Select

            ' Synchronizes the dictionary after the data source and variables have been set and
            ' before the report is configured and shown.
            objRelatorio.Dictionary.Synchronize()

            ConfiguraRelatorio(objRelatorio, rel.Logo, DLLSessao.CaminhoApp, NomePrograma, Not DLLSessao.EhSistemaRegistrado)

            MsgTestaSistemaRegistrado()

            objRelatorio.Show(True)
        End Using

    End Sub

End Class
