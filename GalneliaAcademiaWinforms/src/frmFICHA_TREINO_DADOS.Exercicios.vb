' Edits and saves a training sheet made of three exercise lists: pre-workout, main workout and
' post-workout. Each list is an in-memory DataTable keyed by a contiguous "ordem" column and bound
' to its own grid. A shared exercise panel adds or edits rows: its Tag value 0, 1 or 2 picks the
' target table, and OrdemGrid chooses between appending a row and editing an existing one. The
' remove handlers renumber the rows that follow, so that "ordem" stays 1..n. EnviaDados writes the
' sheet header through FichaTreino, deletes every stored item and re-inserts all grid rows, so
' CriaDatatablesTreinos must have built the tables before any of these handlers run.
#Region "Imports"
Imports Galnelia.Academia
#End Region

Partial Public Class frmFICHA_TREINO_DADOS
    Inherits System.Windows.Forms.Form

#Region "Variáveis Globais"

#End Region

#Region "Metódos Privados"

    ''' <summary>
    ''' Returns True only when the header is saved and its items are rewritten; any validation
    ''' result other than OK shows a translated message, focuses the offending field where there is
    ''' one, and falls through to False.
    ''' </summary>
    Private Function EnviaDados() As Boolean
        Dim oFichaTreino As New FichaTreino(DLLSessao)
        Dim oPessoas As New Pessoas(DLLSessao)
        Dim Result As FichaTreino.ResultadoGravacaoFichaTreino
        Dim Ficha As New FichaTreino.stFichaTreino
        ' A single item structure is reused for every row of all three lists, with its fields
        ' overwritten on each iteration.
        Dim FichaTreinoItem As New FichaTreino.stFichaTreinoItens

        ' Fills the header from the form; pessoa_id and ficha_treino_id are form-level values set
        ' outside this method.
        Ficha.PessoaID = pessoa_id
        Ficha.Ciclo = txtCICLO.Text
        Ficha.Observacoes = txtOBSERVACAO.Text
        Ficha.Vencida = chkVENCIDO.Checked
        ' If the text does not parse, TryParse leaves Date.MinValue in the field, and the date
        ' checks are left to IncluirFichaTreino/AlterarFichaTreino through the DataVazia and
        ' DataInvalida results.
        Date.TryParse(mskDATA.Text, Ficha.Data)
        Date.TryParse(mskREAVALIACAO.Text, Ficha.Reavaliacao)

        ' The instructor's id travels in the text box Tag; an empty Tag is sent as 0.
        If txtINSTRUTOR.Tag Is Nothing Then
            Ficha.InstrutorID = 0
        Else
            Ficha.InstrutorID = CType(txtINSTRUTOR.Tag, Integer)
        End If

        ' A sheet needs at least one exercise in any of the three lists; this check runs before
        ' anything is written to the database.
        If DtTreinoPre.Rows.Count = 0 And DtTreino.Rows.Count = 0 And DtTreinoPos.Rows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Inclua ao menos um exercício"), MsgBoxStyle.Exclamation)
            ' Nothing converts to False for a Boolean return, so the caller sees the same result
            ' as a failed validation.
            Return Nothing
        End If

        ' An id of 0 marks a sheet not yet stored, so it is inserted; otherwise the existing
        ' record is updated in place.
        If ficha_treino_id = 0 Then
            Result = oFichaTreino.IncluirFichaTreino(Ficha)
        Else
            Result = oFichaTreino.AlterarFichaTreino(ficha_treino_id, Ficha)
        End If

        ' Each non-OK case only informs the user and returns focus; no items are touched unless
        ' the header save reports OK.
        Select Case Result
            Case FichaTreino.ResultadoGravacaoFichaTreino.DataVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Data") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                mskDATA.Focus()

            ' Date, cycle and person together identify a sheet, which is why this case focuses the
            ' date field.
            Case FichaTreino.ResultadoGravacaoFichaTreino.DataJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe uma") & " '" & DLLSessao.TraduzPalavra("Ficha de Treino") & "' " & DLLSessao.TraduzPalavra("cadastrada nesta data e com esse ciclo para essa pessoa").ToLower, MsgBoxStyle.Exclamation)
                mskDATA.Focus()

            Case FichaTreino.ResultadoGravacaoFichaTreino.DataInvalida
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Data") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                mskDATA.Focus()

            Case FichaTreino.ResultadoGravacaoFichaTreino.PessoaVazia
                MsgBox(DLLSessao.TraduzPalavra("Seleciona uma") & " '" & DLLSessao.TraduzPalavra("Pessoa") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)

            Case FichaTreino.ResultadoGravacaoFichaTreino.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)

            Case FichaTreino.ResultadoGravacaoFichaTreino.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)

            Case FichaTreino.ResultadoGravacaoFichaTreino.CicloVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Ciclo") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                txtCICLO.Focus()

            Case FichaTreino.ResultadoGravacaoFichaTreino.CicloCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Ciclo") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & "" & vbCrLf & vbCrLf & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtCICLO.Focus()

            Case FichaTreino.ResultadoGravacaoFichaTreino.ObservacaoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Observação") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & "" & vbCrLf & vbCrLf & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtOBSERVACAO.Focus()

            Case FichaTreino.ResultadoGravacaoFichaTreino.DataReavaliacaoMenor
                MsgBox(DLLSessao.TraduzPalavra("A data de reavaliação deve ser superior a data da ficha"), MsgBoxStyle.Exclamation)
                mskREAVALIACAO.Focus()

            Case FichaTreino.ResultadoGravacaoFichaTreino.DataReavaliacaoInvalida
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Reavaliação") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                mskREAVALIACAO.Focus()

            ' Saving items happens only after the header exists, because every item carries the
            ' sheet id.
            Case FichaTreino.ResultadoGravacaoFichaTreino.OK

                ' The new id is looked up by the same date, person and cycle triple that
                ' DataJaExiste treats as unique, so the lookup should find exactly the row just
                ' inserted.
                If ficha_treino_id = 0 Then
                    'Obtém o ID da ficha_treino_id recém cadastrado
                    ficha_treino_id = oFichaTreino.RetornaFichaTreinoID(Ficha.Data, Ficha.PessoaID, Ficha.Ciclo)
                End If

                'EXCLUINDO TODOS OS ITENS PARA INCLUÍ-LOS NOVAMENTE COM AS NOVAS ALTERAÇÕES
                oFichaTreino.ExcluirFichaTreinoItem(ficha_treino_id)

                ' Every re-inserted item points at this id; the list type and position are set per
                ' row inside the loops below.
                FichaTreinoItem.FichaTreinoId = ficha_treino_id

                ' Counts come from the table, but values are read from the grid, whose rows follow
                ' the DefaultView sort on "ordem"; grid row i is therefore the item at position
                ' i+1.
                For i As Integer = 0 To DtTreinoPre.Rows.Count - 1
                    FichaTreinoItem.Tipo_Treino = FichaTreino.TipoTreino.PreTreino
                    ' "ordem" is written as stored, so the saved order matches the contiguous 1..n
                    ' numbering that the add and remove handlers keep.
                    FichaTreinoItem.Ordem = CType(dgvGRADEPRE.Rows(i).Cells("ordem").Value, Integer)

                    ' exercicio_id can be DBNull when a row was added without a selected exercise;
                    ' in that case the field is not assigned for this row.
                    If Not IsDBNull(dgvGRADEPRE.Rows(i).Cells("exercicio_id").Value) Then
                        FichaTreinoItem.Exercicio = dgvGRADEPRE.Rows(i).Cells("exercicio_id").Value
                    End If

                    ' Series, repetitions and load are stored as free text, so any cell content is
                    ' passed through ToString.
                    FichaTreinoItem.Serie = dgvGRADEPRE.Rows(i).Cells("serie").Value.ToString
                    FichaTreinoItem.Repeticoes = dgvGRADEPRE.Rows(i).Cells("Repeticoes").Value.ToString
                    FichaTreinoItem.Carga = dgvGRADEPRE.Rows(i).Cells("carga").Value.ToString
                    oFichaTreino.IncluirFichasTreinoItem(FichaTreinoItem)

                Next

                ' Same rewrite as the pre-workout loop, tagged as main workout and read from its
                ' own grid.
                For i As Integer = 0 To DtTreino.Rows.Count - 1
                    FichaTreinoItem.Tipo_Treino = FichaTreino.TipoTreino.Treino
                    FichaTreinoItem.Ordem = CType(dgvGRADETREINO.Rows(i).Cells("ordem").Value, Integer)

                    If Not IsDBNull(dgvGRADETREINO.Rows(i).Cells("exercicio_id").Value) Then
                        FichaTreinoItem.Exercicio = dgvGRADETREINO.Rows(i).Cells("exercicio_id").Value
                    End If

                    FichaTreinoItem.Serie = dgvGRADETREINO.Rows(i).Cells("serie").Value.ToString
                    FichaTreinoItem.Repeticoes = dgvGRADETREINO.Rows(i).Cells("Repeticoes").Value.ToString
                    FichaTreinoItem.Carga = dgvGRADETREINO.Rows(i).Cells("carga").Value.ToString
                    oFichaTreino.IncluirFichasTreinoItem(FichaTreinoItem)

                Next

                ' Same rewrite for the post-workout list.
                For i As Integer = 0 To DtTreinoPos.Rows.Count - 1
                    FichaTreinoItem.Tipo_Treino = FichaTreino.TipoTreino.PosTreino
                    FichaTreinoItem.Ordem = CType(dgvGRADEPOS.Rows(i).Cells("ordem").Value, Integer)

                    If Not IsDBNull(dgvGRADEPOS.Rows(i).Cells("exercicio_id").Value) Then
                        FichaTreinoItem.Exercicio = dgvGRADEPOS.Rows(i).Cells("exercicio_id").Value
                    End If

                    FichaTreinoItem.Serie = dgvGRADEPOS.Rows(i).Cells("serie").Value.ToString
                    FichaTreinoItem.Repeticoes = dgvGRADEPOS.Rows(i).Cells("Repeticoes").Value.ToString
                    FichaTreinoItem.Carga = dgvGRADEPOS.Rows(i).Cells("carga").Value.ToString
                    oFichaTreino.IncluirFichasTreinoItem(FichaTreinoItem)

                Next

                ' When the sheet is marked as expired, the person's printable-sheet reference is
                ' set to 0.
                If chkVENCIDO.Checked Then
                    oPessoas.AlteraIdFichaTreinoImpressao(pessoa_id, 0)
                End If

                ' Reached only on OK; all other results leave the Select and return False below.
                Return True
        End Select

        ' Any validation failure ends here.
        Return False
    End Function

#End Region

#Region "Controles"

    ''' <summary>
    ''' The calendar is shared by the two date fields; its Tag, set before it is shown, says which
    ''' masked box receives the chosen date.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Select Case mc.Tag.ToString
            ' The date is written as dd/MM/yyyy to fit the mask; for example, 5 March 2024 becomes
            ' "05/03/2024".
            Case "data" : mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "reavaliacao" : mskREAVALIACAO.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        ' The calendar is hidden even when the Tag matches neither field, so nothing is written in
        ' that case.
        mc.Visible = False
    End Sub

    ''' <summary>
    ''' Updates the label above the repetitions box to match how the selected exercise is measured.
    ''' </summary>
    Private Sub cboExercicio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExercicio.SelectedIndexChanged
        Dim oExe As New Exercicios(DLLSessao)
        Dim exer As New Exercicios.stExercicio

        ' LocalizarExercicio fills exer by reference from the selected id.
        oExe.LocalizarExercicio(cboExercicio.SelectedValue, exer)

        ' Any execution type other than PorRepeticoes is shown as time.
        If exer.TipoExecucao = Exercicios.TipoExecucao.PorRepeticoes Then
            lblTipoExercicio.Text = "Repetições"
        Else
            lblTipoExercicio.Text = "Tempo"
        End If
    End Sub

    ''' <summary>
    ''' Hides the panel without touching the tables, so the typed values are discarded.
    ''' </summary>
    Private Sub btnExercicioCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExercicioCancelar.Click
        pnlExercicio.Visible = False
    End Sub

    ''' <summary>
    ''' Validates the panel's values and then appends a new row or edits the row at OrdemGrid in the
    ''' list chosen by the panel Tag.
    ''' </summary>
    Private Sub btnExercicioOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExercicioOk.Click
        Dim oRow As DataRow
        Dim DtDados As DataTable

        Dim oTreino As New FichaTreino(DLLSessao)
        Dim Result As FichaTreino.ResultadoGravacaoFichaTreinoItens
        Dim FichaTreinoItem As New FichaTreino.stFichaTreinoItens

        ' The Tag is set by the add buttons: 0 selects pre-workout, 1 main workout, and any other
        ' value falls to post-workout.
        If CInt(pnlExercicio.Tag) = 0 Then
            DtDados = DtTreinoPre
        ElseIf CInt(pnlExercicio.Tag) = 1 Then
            DtDados = DtTreino
        Else
            DtDados = DtTreinoPos
        End If

        ' OrdemGrid 0 means a new item, which takes the next position; with 3 rows it gets 4.
        If OrdemGrid = 0 Then
            FichaTreinoItem.Ordem = DtDados.Rows.Count + 1
        Else
            FichaTreinoItem.Ordem = OrdemGrid
        End If

        ' With no exercise selected the item is sent without one, so ChecaDadosFichaTreinoItem can
        ' report ExercicioObrigatorio.
        If cboExercicio.SelectedIndex >= 0 Then
            FichaTreinoItem.Exercicio = cboExercicio.SelectedValue
        End If

        FichaTreinoItem.Serie = txtSERIE.Text
        FichaTreinoItem.Repeticoes = txtREPETICOES.Text
        FichaTreinoItem.Carga = txtCARGA.Text

        ' Only validates the item; nothing is stored in the database here, because items are
        ' written when EnviaDados saves the sheet.
        Result = oTreino.ChecaDadosFichaTreinoItem(FichaTreinoItem)

        ' On any failure the panel stays open so the user can correct the values.
        Select Case Result

            Case FichaTreino.ResultadoGravacaoFichaTreinoItens.ExercicioObrigatorio
                MsgBox(DLLSessao.TraduzPalavra("Selecione um") & " '" & DLLSessao.TraduzPalavra("Exercício") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                cboExercicio.Focus()

            Case FichaTreino.ResultadoGravacaoFichaTreinoItens.ItemObrigatorio
                MsgBox(DLLSessao.TraduzPalavra("Preencha algum destes itens") & ":" & vbNewLine & DLLSessao.TraduzPalavra("Série, Repetições/Tempo, Carga"), MsgBoxStyle.Exclamation)
                txtSERIE.Focus()

            Case FichaTreino.ResultadoGravacaoFichaTreinoItens.ItemCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("Os campos") & " '" & DLLSessao.TraduzPalavra("Série, Repetições/Tempo, Carga") & "' " & DLLSessao.TraduzPalavra("possuem caracteres inválidos") & "" & vbCrLf & vbCrLf & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtSERIE.Focus()

            Case FichaTreino.ResultadoGravacaoFichaTreinoItens.OK

                ' This repeats the OrdemGrid test made before validation, so the new row gets the
                ' same position that was validated.
                If OrdemGrid = 0 Then
                    oRow = DtDados.NewRow()
                    ' Count+1 keeps "ordem" contiguous only as long as the remove handlers
                    ' renumber after each deletion, and the primary key would reject a duplicate
                    ' value.
                    oRow("ordem") = DtDados.Rows.Count + 1

                    ' The id and the description are filled only with a selection, which leaves
                    ' both DBNull otherwise; EnviaDados checks for that.
                    If cboExercicio.SelectedIndex >= 0 Then
                        oRow("exercicio_id") = cboExercicio.SelectedValue
                    End If

                    If cboExercicio.SelectedIndex >= 0 Then
                        oRow("exercicio_descricao") = cboExercicio.Text
                    End If

                    oRow("serie") = txtSERIE.Text
                    oRow("repeticoes") = txtREPETICOES.Text
                    oRow("carga") = txtCARGA.Text
                    DtDados.Rows.Add(oRow)

                    pnlExercicio.Visible = False
                Else
                    ' Rows.Find works on the "ordem" primary key, and column-name lookup falls
                    ' back to a case-insensitive match, so "Serie" reaches the "serie" column.
                    DtDados.Rows.Find(OrdemGrid)("exercicio_id") = cboExercicio.SelectedValue
                    DtDados.Rows.Find(OrdemGrid)("Serie") = txtSERIE.Text
                    DtDados.Rows.Find(OrdemGrid)("Repeticoes") = txtREPETICOES.Text
                    DtDados.Rows.Find(OrdemGrid)("Carga") = txtCARGA.Text
                    pnlExercicio.Visible = False
                End If


        End Select

    End Sub

    ''' <summary>
    ''' Builds the three list tables and binds their grids; it must run once before the add, remove
    ''' and save code, because adding the same columns again raises a duplicate-name error.
    ''' </summary>
    Private Sub CriaDatatablesTreinos()
        'CRIAÇÃO DE COLUNAS NO DATATABLE
        DtTreinoPre.Columns.Add("ordem", GetType(Integer))
        ' Every table has the same six columns, because EnviaDados and the panel read them by
        ' these names regardless of list type.
        DtTreinoPre.Columns.Add("exercicio_id", GetType(Integer))
        DtTreinoPre.Columns.Add("exercicio_descricao", GetType(String))
        DtTreinoPre.Columns.Add("serie", GetType(String))
        DtTreinoPre.Columns.Add("repeticoes", GetType(String))
        DtTreinoPre.Columns.Add("carga", GetType(String))

        DtTreino.Columns.Add("ordem", GetType(Integer))
        DtTreino.Columns.Add("exercicio_id", GetType(Integer))
        DtTreino.Columns.Add("exercicio_descricao", GetType(String))
        DtTreino.Columns.Add("serie", GetType(String))
        DtTreino.Columns.Add("repeticoes", GetType(String))
        DtTreino.Columns.Add("carga", GetType(String))

        DtTreinoPos.Columns.Add("ordem", GetType(Integer))
        DtTreinoPos.Columns.Add("exercicio_id", GetType(Integer))
        DtTreinoPos.Columns.Add("exercicio_descricao", GetType(String))
        DtTreinoPos.Columns.Add("serie", GetType(String))
        DtTreinoPos.Columns.Add("repeticoes", GetType(String))
        DtTreinoPos.Columns.Add("carga", GetType(String))

        'ordena de maneira crescente as datatables

        DtTreinoPre.DefaultView.Sort = "ordem"
        ' The grids bind through DefaultView, so this sort makes grid row order follow "ordem",
        ' which the save loops rely on.
        DtTreino.DefaultView.Sort = "ordem"
        DtTreinoPos.DefaultView.Sort = "ordem"

        ' Keying on "ordem" lets Rows.Find locate an item by position and rejects two rows with
        ' the same position.
        DtTreinoPre.PrimaryKey = {DtTreinoPre.Columns("ordem")}
        DtTreino.PrimaryKey = {DtTreino.Columns("ordem")}
        DtTreinoPos.PrimaryKey = {DtTreinoPos.Columns("ordem")}

        ' The grid generates its columns from the table here, so the column tweaks below must come
        ' after this binding.
        dgvGRADEPRE.DataSource = DtTreinoPre
        ' The id is kept for saving but hidden; the user sees the description instead.
        dgvGRADEPRE.Columns("exercicio_id").Visible = False
        dgvGRADEPRE.Columns("exercicio_descricao").HeaderText = DLLSessao.TraduzPalavra("Exercício")
        dgvGRADEPRE.Columns("serie").HeaderText = DLLSessao.TraduzPalavra("Série")
        dgvGRADEPRE.Columns("repeticoes").HeaderText = DLLSessao.TraduzPalavra("Repetições") & "/" & DLLSessao.TraduzPalavra("Tempo")
        dgvGRADEPRE.Columns("carga").HeaderText = DLLSessao.TraduzPalavra("Carga")
        dgvGRADEPRE.Columns("exercicio_descricao").Width = 300
        dgvGRADEPRE.Columns("serie").Width = 150
        dgvGRADEPRE.Columns("repeticoes").Width = 150
        dgvGRADEPRE.Columns("carga").Width = 150

        dgvGRADETREINO.DataSource = DtTreino
        dgvGRADETREINO.Columns("exercicio_id").Visible = False
        dgvGRADETREINO.Columns("exercicio_descricao").HeaderText = DLLSessao.TraduzPalavra("Exercício")
        dgvGRADETREINO.Columns("serie").HeaderText = DLLSessao.TraduzPalavra("Série")
        dgvGRADETREINO.Columns("repeticoes").HeaderText = DLLSessao.TraduzPalavra("Repetições") & "/" & DLLSessao.TraduzPalavra("Tempo")
        dgvGRADETREINO.Columns("carga").HeaderText = DLLSessao.TraduzPalavra("Carga")
        dgvGRADETREINO.Columns("exercicio_descricao").Width = 300
        dgvGRADETREINO.Columns("serie").Width = 150
        dgvGRADETREINO.Columns("repeticoes").Width = 150
        dgvGRADETREINO.Columns("carga").Width = 150

        dgvGRADEPOS.DataSource = DtTreinoPos
        dgvGRADEPOS.Columns("exercicio_id").Visible = False
        dgvGRADEPOS.Columns("exercicio_descricao").HeaderText = DLLSessao.TraduzPalavra("Exercício")
        dgvGRADEPOS.Columns("serie").HeaderText = DLLSessao.TraduzPalavra("Série")
        dgvGRADEPOS.Columns("repeticoes").HeaderText = DLLSessao.TraduzPalavra("Repetições") & "/" & DLLSessao.TraduzPalavra("Tempo")
        dgvGRADEPOS.Columns("carga").HeaderText = DLLSessao.TraduzPalavra("Carga")
        dgvGRADEPOS.Columns("exercicio_descricao").Width = 300
        dgvGRADEPOS.Columns("serie").Width = 150
        dgvGRADEPOS.Columns("repeticoes").Width = 150
        dgvGRADEPOS.Columns("carga").Width = 150

        ' "ordem" stays hidden because row position is shown by the sort itself.
        dgvGRADEPRE.Columns("ordem").Visible = False
        dgvGRADETREINO.Columns("ordem").Visible = False
        dgvGRADEPOS.Columns("ordem").Visible = False
    End Sub

    ''' <summary>
    ''' Resets the panel before an add, so the OK button treats the next confirmation as a new row.
    ''' </summary>
    Private Sub LimparCampos()
        ' Resets to the first item only when something is selected; an empty combo keeps index -1.
        If cboExercicio.SelectedIndex > -1 Then
            cboExercicio.SelectedIndex = 0
        End If


        txtSERIE.Text = ""
        txtREPETICOES.Text = ""
        txtCARGA.Text = ""

        ' Setting OrdemGrid to 0 switches btnExercicioOk_Click to add mode; a non-zero value set
        ' elsewhere means editing that position.
        OrdemGrid = 0

    End Sub

    ''' <summary>
    ''' Each add button clears the panel, shows it and records its list in the panel Tag (0 here)
    ''' for btnExercicioOk_Click.
    ''' </summary>
    Private Sub btnADICIONARPRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADICIONARPRE.Click
        LimparCampos()
        pnlExercicio.Visible = True
        ' The Tag is an Integer that btnExercicioOk_Click reads back with CInt.
        pnlExercicio.Tag = 0
    End Sub

    Private Sub btnADICIONARTREINO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADICIONARTREINO.Click
        LimparCampos()
        pnlExercicio.Visible = True
        pnlExercicio.Tag = 1
    End Sub

    Private Sub btnADICIONARPOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADICIONARPOS.Click
        LimparCampos()
        pnlExercicio.Visible = True
        pnlExercicio.Tag = 2
    End Sub

    ''' <summary>
    ''' Removes the selected pre-workout item and closes the gap in "ordem" so that positions stay
    ''' 1..n.
    ''' </summary>
    Private Sub btnREMOVERPRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREMOVERPRE.Click
        ' Leaves at once when the grid has no rows to remove.
        If dgvGRADEPRE.RowCount = 0 Then Exit Sub

        ' The position is read from the first selected grid row and mapped back to the table
        ' through the primary key.
        Dim OrdemASerRemovido As Integer = CInt(dgvGRADEPRE.SelectedRows(0).Cells("ordem").Value)

        ' Find returns the row with that "ordem", and IndexOf converts it to the index that
        ' RemoveAt needs.
        DtTreinoPre.Rows.RemoveAt(DtTreinoPre.Rows.IndexOf(DtTreinoPre.Rows.Find(OrdemASerRemovido)))

        ' Select returns a snapshot sorted ascending, so rows can be renumbered while looping;
        ' going upward avoids key clashes, since removing 2 from 1,2,3,4 turns 3 into 2 only after
        ' the old 2 is gone, and then 4 into 3.
        For Each Linha As DataRow In DtTreinoPre.Select("", "ordem")
            ' Only rows after the removed position move down by one; earlier rows keep their
            ' numbers.
            If CInt(Linha.Item("ordem")) > OrdemASerRemovido Then
                Linha.Item("ordem") = CInt(Linha.Item("ordem")) - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same removal and renumbering as the pre-workout list, applied to the main workout table and
    ''' grid.
    ''' </summary>
    Private Sub btnREMOVERTREINO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREMOVERTREINO.Click

        If dgvGRADETREINO.RowCount = 0 Then Exit Sub

        Dim OrdemASerRemovido As Integer = CInt(dgvGRADETREINO.SelectedRows(0).Cells("ordem").Value)

        DtTreino.Rows.RemoveAt(DtTreino.Rows.IndexOf(DtTreino.Rows.Find(OrdemASerRemovido)))

        For Each Linha As DataRow In DtTreino.Select("", "ordem")
            If CInt(Linha.Item("ordem")) > OrdemASerRemovido Then
                Linha.Item("ordem") = CInt(Linha.Item("ordem")) - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same removal and renumbering, applied to the post-workout table and grid.
    ''' </summary>
    Private Sub btnREMOVERPOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREMOVERPOS.Click

        If dgvGRADEPOS.RowCount = 0 Then Exit Sub

        Dim OrdemASerRemovido As Integer = CInt(dgvGRADEPOS.SelectedRows(0).Cells("ordem").Value)

        DtTreinoPos.Rows.RemoveAt(DtTreinoPos.Rows.IndexOf(DtTreinoPos.Rows.Find(OrdemASerRemovido)))

        For Each Linha As DataRow In DtTreinoPos.Select("", "ordem")
            If CInt(Linha.Item("ordem")) > OrdemASerRemovido Then
                Linha.Item("ordem") = CInt(Linha.Item("ordem")) - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' The argument 2 matches the Tag value that the add button uses for the post-workout list.
    ''' </summary>
    Private Sub btnSUBIRORDEMPOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSUBIRORDEMPOS.Click
        ' The button is disabled while TrocarOrdem runs and re-enabled when the call returns, so
        ' repeated clicks cannot start it again mid-call.
        Me.btnSUBIRORDEMPOS.Enabled = False
        TrocarOrdem(2, True)
        Me.btnSUBIRORDEMPOS.Enabled = True
    End Sub

#End Region

End Class
