''' <summary>
''' Edits one class record (turma) with its name, schedule, checked equipment, maximum quantity,
''' optional instructor and optional required service. On load the form fills its combos and
''' equipment list from the database. Other code may then call CarregaDados to load an existing
''' record, which sets xID_TURMA. Equipment is marked by searching the list's rows for matching ids,
''' so the list must already be filled. Concluir builds a stuTURMA from the controls, then inserts
''' it when xID_TURMA is 0 or updates it otherwise, and reacts to the returned result.
''' </summary>
Public Class frmTURMA_DADOS

    ''' <summary>
    ''' Zero means a new record. It changes only when LocalizarTurma succeeds, and it decides
    ''' between IncluirTurma and AlterarTurma on save.
    ''' </summary>
    Dim xID_TURMA As Integer = 0

    Sub CarregaDados(ByVal xID As Integer)
        ' The wait cursor is restored at the end of the method, whether or not the record was
        ' found.
        Cursor.Current = Cursors.WaitCursor

        Dim b As New Galnelia.Comum.Turmas(DLLSessao)

        Dim dadosTurma = New Galnelia.Comum.Turmas.stuTURMA()

        'carrega dados da turma
        If b.LocalizarTurma(xID, dadosTurma) Then

            ' When the lookup fails nothing below runs, so the form and xID_TURMA keep whatever
            ' state they had before.
            xID_TURMA = xID

            ' atribui dados
            txtNOME.Text = dadosTurma.Nome
            ' The schedule is looked up by its id converted to text, matching the combo's id
            ' value.
            Procura_Item_Combo(cboHORARIO, dadosTurma.HorarioID.ToString())
            ' Reuses the button handler with Nothing arguments to uncheck everything first, so
            ' only this record's equipment ends up marked.
            btnDESMARCAR_Click(Nothing, Nothing)

            'Marcando os equipamentos
            If Not String.IsNullOrEmpty(dadosTurma.Equipamentos) Then
                ' Each id parsed from the stored string is checked against the list; ids with no
                ' matching row are silently ignored.
                For Each equipamentoPesquisado As Integer In b.EquipsStringToLista(dadosTurma.Equipamentos)
                    ' verifica qual equipamento está marcado na ListBox
                    For Index As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                        ' The list is bound to a DataTable, so each item is a DataRowView read
                        ' through its "id" column; the inner loop stops at the first match.
                        If CInt(CType(lstEQUIPAMENTOS.Items(Index), DataRowView)("id")) = equipamentoPesquisado Then
                            lstEQUIPAMENTOS.SetItemChecked(Index, True)
                            Exit For
                        End If
                    Next
                Next
            End If

            txtQUANTIDADE_MAX.Text = dadosTurma.QuantidadeMaxima.ToString()

            ' The instructor id is kept in Tag, and Concluir reads it back; zero or a negative id
            ' means no instructor.
            If dadosTurma.InstrutorID > 0 Then
                Dim pessoa = New Galnelia.Academia.Pessoas(DLLSessao)
                txtINSTRUTOR.Text = pessoa.RetornaNome(dadosTurma.InstrutorID)
                txtINSTRUTOR.Tag = dadosTurma.InstrutorID
            Else
                txtINSTRUTOR.Text = ""
                txtINSTRUTOR.Tag = Nothing
            End If

            If dadosTurma.ServicoID > 0 Then
                ' Checking the box fires CheckedChanged, which enables cboSERVICO before the
                ' service is selected.
                chkEXIGIR_SERVICO.Checked = True
                Procura_Item_Combo(cboSERVICO, dadosTurma.ServicoID.ToString())
            Else
                chkEXIGIR_SERVICO.Checked = False
            End If

            'status
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            'foca o campo NOME
            txtNOME.Focus()

            Dim res = New Galnelia.Comum.RestricoesCadastros(DLLSessao)

            ' Saving is blocked when the user has the "alter" restriction for class records; this
            ' check happens only on the edit path.
            btnCONCLUIR.Enabled = Not res.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, _
                                                                     Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.Turmas, _
                                                                     Galnelia.Comum.RestricoesCadastros.TiposAcao.Alterar)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmTURMA_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmTURMA_DADOS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub AjustaTela()
        Me.Top = 30
        Me.Left = 110
        DLLSessao.TraduzTela(Me)

        Me.Text &= " " & DLLSessao.TraduzPalavra("Turmas")
        ' Runs after translation, because translating may change Label1's width; the status label
        ' sits 8 pixels to its right.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
    End Sub

    Private Sub EncheCombos()
        Dim b As New Galnelia.Comum.Consultas(DLLSessao)
        Dim T As DataTable
        Dim DR As DataRow

        ' busca os horários cadastrados NÃO incluindo os horários "livre acesso" e  "sem restrição"
        T = b.RetornaTabela("select id, nome from horarios where id > 2 order by nome")

        ' A placeholder row with id 0 is inserted first and selected, so saving with it gives
        ' HorarioID = 0, meaning no schedule.
        DR = T.NewRow
        DR.Item("id") = 0
        DR.Item("nome") = "<" & DLLSessao.TraduzPalavra("Nenhum") & ">"
        T.Rows.InsertAt(DR, 0)

        cboHORARIO.DataSource = T
        cboHORARIO.DisplayMember = "nome"
        cboHORARIO.ValueMember = "Id"
        cboHORARIO.SelectedIndex = 0

        T = b.RetornaTabela("select id, descricao from servicos order by descricao")
        cboSERVICO.DataSource = T
        cboSERVICO.DisplayMember = "descricao"
        cboSERVICO.ValueMember = "id"

        ' With no services the combo stays at index -1, and Concluir then stores ServicoID 0.
        If (cboSERVICO.Items.Count > 0) Then
            cboSERVICO.SelectedIndex = 0
        End If


        'equipamentos
        T = b.RetornaTabela("select id, descricao from equipamentos order by descricao")
        lstEQUIPAMENTOS.DataSource = T
        lstEQUIPAMENTOS.DisplayMember = "descricao"
        lstEQUIPAMENTOS.ValueMember = "id"
    End Sub


    Private Sub btnCANCELAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnMARCAR_Click(sender As System.Object, e As System.EventArgs) Handles btnMARCAR.Click
        For index As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
            lstEQUIPAMENTOS.SetItemChecked(index, True)
        Next
    End Sub

    Private Sub btnDESMARCAR_Click(sender As System.Object, e As System.EventArgs) Handles btnDESMARCAR.Click
        For index As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
            lstEQUIPAMENTOS.SetItemChecked(index, False)
        Next
    End Sub

    Private Sub btnPROCURAR_Click(sender As System.Object, e As System.EventArgs) Handles btnPROCURAR.Click
        Dim xID As Integer = AbrePessoasProcura(False, False, 0)
        ' Only a positive id replaces the instructor; any other return keeps the current one.
        If xID > 0 Then
            Dim pessoa As New Galnelia.Academia.Pessoas(DLLSessao)
            txtINSTRUTOR.Text = pessoa.RetornaNome(xID)
            txtINSTRUTOR.Tag = xID
        End If
    End Sub

    Private Sub btnREMOVER_PESSOA_Click(sender As System.Object, e As System.EventArgs) Handles btnREMOVER_PESSOA.Click
        txtINSTRUTOR.Text = ""
        txtINSTRUTOR.Tag = Nothing
    End Sub

    Private Sub chkEXIGIR_SERVICO_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkEXIGIR_SERVICO.CheckedChanged
        cboSERVICO.Enabled = chkEXIGIR_SERVICO.Checked
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' The registration-type password must be confirmed before anything is read or saved.
        If (Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Cadastro)) Then
            Return
        End If

        Dim b As New Galnelia.Comum.Turmas(DLLSessao)

        ' Dados da turma
        Dim dadosTurma = New Galnelia.Comum.Turmas.stuTURMA()

        dadosTurma.Nome = txtNOME.Text
        dadosTurma.HorarioID = CInt(cboHORARIO.SelectedValue)

        'equipamentos
        Dim contaLista As New List(Of Integer)
        For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
            If lstEQUIPAMENTOS.GetItemChecked(i) Then
                ' Collects the ids of the checked rows in list order for ListaEquipsToString.
                contaLista.Add(CInt(CType(lstEQUIPAMENTOS.Items(i), DataRowView)("id")))
            End If
        Next i

        dadosTurma.Equipamentos = b.ListaEquipsToString(contaLista)

        ' When the text is not a whole number, TryParse leaves 0, e.g. "12a" gives
        ' QuantidadeMaxima = 0.
        Integer.TryParse(txtQUANTIDADE_MAX.Text, dadosTurma.QuantidadeMaxima)

        If txtINSTRUTOR.Tag IsNot Nothing Then
            dadosTurma.InstrutorID = CInt(txtINSTRUTOR.Tag)
        Else
            dadosTurma.InstrutorID = 0
        End If

        ' A service is stored only when the box is checked and an item is selected; otherwise 0
        ' means no required service.
        If chkEXIGIR_SERVICO.Checked And cboSERVICO.SelectedIndex > -1 Then
            dadosTurma.ServicoID = CInt(cboSERVICO.SelectedValue)
        Else
            dadosTurma.ServicoID = 0
        End If

        Dim resultadoTurma As Galnelia.Comum.Turmas.ResultadoGravacaoTurma
        ' Zero means the form was never loaded with an existing record, so a new one is inserted.
        If (xID_TURMA = 0) Then
            resultadoTurma = b.IncluirTurma(dadosTurma)
        Else
            resultadoTurma = b.AlterarTurma(xID_TURMA, dadosTurma)
        End If

        ' Each validation result shows a translated message and focuses the offending field,
        ' leaving the form open for correction; a result with no matching case does nothing.
        Select Case resultadoTurma
            Case Galnelia.Comum.Turmas.ResultadoGravacaoTurma.NomeCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & _
                    DLLSessao.TraduzPalavra("Nome") & "' " & _
                    DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCr & _
                        MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)

                txtNOME.Focus()

            Case Galnelia.Comum.Turmas.ResultadoGravacaoTurma.NomeJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe uma") & " " & _
                    DLLSessao.TraduzPalavra("Turma").ToLower & " " & _
                    DLLSessao.TraduzPalavra("cadastrada com este nome"), MsgBoxStyle.Exclamation)

                txtNOME.Focus()

            Case Galnelia.Comum.Turmas.ResultadoGravacaoTurma.NomeVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & _
                       DLLSessao.TraduzPalavra("Nome") & "'", _
                       MsgBoxStyle.Exclamation)

                txtNOME.Focus()

            Case Galnelia.Comum.Turmas.ResultadoGravacaoTurma.QuantidadeMaximaMenorIgualZero

                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & _
                       DLLSessao.TraduzPalavra("Quantidade Máxima") & "' " & _
                       DLLSessao.TraduzPalavra("deve ser maior do que zero"), MsgBoxStyle.Exclamation)

                txtQUANTIDADE_MAX.Focus()

            Case Galnelia.Comum.Turmas.ResultadoGravacaoTurma.HorarioVazioComEquipamentos
                MsgBox(DLLSessao.TraduzPalavra("Para selecionar uma lista de equipamentos, é necessário informar um horário"), MsgBoxStyle.Exclamation)

                cboHORARIO.Focus()

            Case Galnelia.Comum.Turmas.ResultadoGravacaoTurma.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)

            Case Galnelia.Comum.Turmas.ResultadoGravacaoTurma.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)

            Case Galnelia.Comum.Turmas.ResultadoGravacaoTurma.Ok
                ' Refreshes the list form's grid so it shows the saved record before this form
                ' closes.
                frmTURMA.AtualizaGrade()
                Me.Close()
        End Select
    End Sub

End Class
