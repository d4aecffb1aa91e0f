Imports Galnelia.Academia.Relatorios
Imports System.Text
Imports Galnelia.Comum
Imports Stimulsoft.Report

Public Class frmREL_PESSOAS

    ''' <summary>
    ''' Fills every combo. It reads each combo's current text first and reselects that text after
    ''' rebinding, so a selection survives a new call. It depends on Ajusta_tela having already set
    ''' the filter labels, because a filter combo is loaded only when its label has text.
    ''' </summary>
    Private Sub Enche_Combos()
        Dim auxiliar As String
        Dim enchedor As New Galnelia.Comum.Consultas(DLLSessao)
        Dim tab As New DataTable
        Dim tabRestricoes As New Usuarios(DLLSessao)

        Dim strIdEmpresas As String
        auxiliar = cboEMPRESA.Text
        ' The returned text goes straight after "in", so it must form a SQL list; an empty result
        ' adds no WHERE and lists every company.
        strIdEmpresas = tabRestricoes.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
        If strIdEmpresas <> "" Then strIdEmpresas = " where id in " & strIdEmpresas

        tab = enchedor.RetornaTabela("SELECT id, nome, nome AS ordem FROM empresas" & strIdEmpresas & " ORDER BY nome")
        ' The extra row has id 0 and an empty "ordem". An empty string sorts before any name, so
        ' after the DefaultView sort this row sits at index 0, and btnOK_Click reads id 0 as no
        ' company filter.
        tab.Rows.Add(0, "Todas", "")
        ' The view is sorted here rather than in SQL because the added row is at the end of the
        ' table; the bound combo shows the DefaultView order.
        tab.DefaultView.Sort = "ordem"
        cboEMPRESA.DataSource = tab
        cboEMPRESA.DisplayMember = "nome"
        cboEMPRESA.ValueMember = "id"

        ' FindStringExact gives -1 when the old text is no longer listed, which leaves nothing
        ' selected in this combo.
        If auxiliar.Trim <> "" Then
            cboEMPRESA.SelectedIndex = cboEMPRESA.FindStringExact(auxiliar)
        Else
            cboEMPRESA.SelectedIndex = 0
        End If

        auxiliar = cboCLASSIF.Text
        ' The same variable is reused for the classification restriction and follows the same
        ' rule: an empty string means no WHERE.
        strIdEmpresas = tabRestricoes.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        If strIdEmpresas <> "" Then strIdEmpresas = " where id in " & strIdEmpresas
        tab = enchedor.RetornaTabela("SELECT id, descricao, descricao AS ordem FROM classificacoes" & strIdEmpresas & " ORDER BY descricao")
        tab.Rows.Add(0, "Todas", "")
        tab.DefaultView.Sort = "ordem"
        cboCLASSIF.DataSource = tab
        cboCLASSIF.DisplayMember = "descricao"
        cboCLASSIF.ValueMember = "id"
        If auxiliar.Trim <> "" Then
            cboCLASSIF.SelectedIndex = cboCLASSIF.FindStringExact(auxiliar)
        Else
            cboCLASSIF.SelectedIndex = 0
        End If

        auxiliar = cboSITUACAO.Text
        ' Here the no-filter entry is an empty string at index 0, not "Todas". btnOK_Click turns
        ' the position into a status number, so the order of these four states must not change.
        cboSITUACAO.DataSource = New String() {"", "Ativo", "Bloqueado", "Livre", "Desligado"}
        cboSITUACAO.SelectedIndex = 0
        If auxiliar.Trim <> "" Then
            cboSITUACAO.SelectedIndex = cboSITUACAO.FindStringExact(auxiliar)
        Else
            cboSITUACAO.SelectedIndex = 0
        End If

        auxiliar = cboTURMA.Text
        ' Turmas, horários and níveis get no per-user restriction, unlike companies and
        ' classifications.
        tab = enchedor.RetornaTabela("SELECT id, nome, nome as ordem from turmas order by nome")
        tab.Rows.Add(0, "Todas", "")
        tab.DefaultView.Sort = "ordem"
        cboTURMA.DataSource = tab
        cboTURMA.DisplayMember = "nome"
        cboTURMA.ValueMember = "id"
        If auxiliar.Trim <> "" Then
            cboTURMA.SelectedIndex = cboTURMA.FindStringExact(auxiliar)
        Else
            cboTURMA.SelectedIndex = 0
        End If

        auxiliar = cboHORARIO.Text
        ' The row named "<Por Nivel de Acesso>" is left out in the query, so it can never be
        ' picked as a filter.
        tab = enchedor.RetornaTabela("SELECT id, nome, nome AS ordem FROM horarios WHERE nome <> '<Por Nivel de Acesso>' ORDER BY nome")
        tab.Rows.Add(0, "Todos", "")
        tab.DefaultView.Sort = "ordem"
        cboHORARIO.DataSource = tab
        cboHORARIO.DisplayMember = "nome"
        cboHORARIO.ValueMember = "id"
        If auxiliar.Trim <> "" Then
            cboHORARIO.SelectedIndex = cboHORARIO.FindStringExact(auxiliar)
        Else
            cboHORARIO.SelectedIndex = 0
        End If

        auxiliar = cboNIVEIS.Text
        ' Likewise "<Nenhum>" is left out of the access levels list.
        tab = enchedor.RetornaTabela("SELECT id, descricao, descricao AS ordem FROM niveis WHERE descricao <> '<Nenhum>' ORDER BY descricao")
        tab.Rows.Add(0, "Todos", "")
        tab.DefaultView.Sort = "ordem"
        cboNIVEIS.DataSource = tab
        cboNIVEIS.DisplayMember = "descricao"
        cboNIVEIS.ValueMember = "id"
        If auxiliar.Trim <> "" Then
            cboNIVEIS.SelectedIndex = cboNIVEIS.FindStringExact(auxiliar)
        Else
            cboNIVEIS.SelectedIndex = 0
        End If

        ' Only the position is used later: btnOK_Click stores SelectedIndex as strPessoa.ordem, so
        ' 0 is Nome, 1 is the configured identifier name, and so on up to 8 for Data de
        ' Aniversário. Inserting or moving an entry changes which ordering Relatorios receives.
        cboORDEM.DataSource = New String() {"Nome",
                                            DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório"),
                                            "Horário",
                                            "Classificação",
                                            "Nível",
                                            "Estado",
                                            "Validade",
                                            "Empresa",
                                            "Data de Aniversário"}
        cboORDEM.SelectedIndex = 0

        ' The texts are translated, so later code picks the report by index only: 0 Listagem
        ' Simples, 1 its landscape mode, 2 Relatório de Turmas, 3 Ficha de Inscrição, 4 Relatório
        ' de Aniversariantes. A change to this order needs the same change in btnOK_Click.
        cboTIPO.DataSource = New String() {DLLSessao.TraduzPalavra("Listagem Simples"),
                                           DLLSessao.TraduzPalavra("Listagem Simples - Modo Paisagem"),
                                           DLLSessao.TraduzPalavra("Relatório de Turmas"),
                                           DLLSessao.TraduzPalavra("Ficha de Inscrição"),
                                           DLLSessao.TraduzPalavra("Relatório de Aniversariantes")}
        cboTIPO.SelectedIndex = 0

        Dim valor As DataRow
        ' A filter whose label stayed empty in Ajusta_tela is hidden and not loaded. Its combo
        ' keeps SelectedIndex -1, so btnOK_Click sends 0 for it.
        If lblFILTRO1.Text <> "" Then
            With cboFILTRO1
                auxiliar = .Text
                tab = enchedor.RetornaTabela("select id, descricao from filtro1 order by descricao")
                valor = tab.NewRow
                valor("id") = 0
                valor("descricao") = "Todos"
                tab.Rows.InsertAt(valor, 0)
                .DataSource = tab
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(auxiliar)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO2.Text <> "" Then
            With cboFILTRO2
                auxiliar = .Text
                tab = enchedor.RetornaTabela("select id, descricao from filtro2 order by descricao")
                valor = tab.NewRow
                valor("id") = 0
                valor("descricao") = "Todos"
                tab.Rows.InsertAt(valor, 0)
                .DataSource = tab
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(auxiliar)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO3.Text <> "" Then
            With cboFILTRO3
                auxiliar = .Text
                tab = enchedor.RetornaTabela("select id, descricao from filtro3 order by descricao")
                valor = tab.NewRow
                valor("id") = 0
                valor("descricao") = "Todos"
                tab.Rows.InsertAt(valor, 0)
                .DataSource = tab
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(auxiliar)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO4.Text <> "" Then
            With cboFILTRO4
                auxiliar = .Text
                tab = enchedor.RetornaTabela("select id, descricao from filtro4 order by descricao")
                valor = tab.NewRow
                valor("id") = 0
                valor("descricao") = "Todos"
                tab.Rows.InsertAt(valor, 0)
                .DataSource = tab
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(auxiliar)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO5.Text <> "" Then
            With cboFILTRO5
                auxiliar = .Text
                tab = enchedor.RetornaTabela("select id, descricao from filtro5 order by descricao")
                valor = tab.NewRow
                valor("id") = 0
                valor("descricao") = "Todos"
                tab.Rows.InsertAt(valor, 0)
                .DataSource = tab
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(auxiliar)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If
    End Sub

    ''' <summary>
    ''' Does no validation itself: it copies the controls into strPessoa, using 0, "" or -1 for no
    ''' filter, and leaves date checks to Relatorios, which reports problems through ds.resultado.
    ''' txtIN collects the active filters as "Campo = valor" parts joined by " . ". For example, a
    ''' name of Ana and a company A give "Nome = Ana . Empresa = A", which becomes the report
    ''' subtitle.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strPessoa As New stuREL_PESSOAS
        Dim CampoOrdena As Integer
        Dim obj As New Galnelia.Academia.Relatorios(DLLSessao)
        Dim intCodResult As Integer
        Dim ds As Galnelia.Academia.Relatorios.stuLISTAPESSOAS
        Dim str, NomeEmpresa As New StringBuilder
        Dim consultor As New Consultas(DLLSessao)

        ' The button stays disabled while the request runs, and each early exit below turns it
        ' back on.
        Cursor.Current = Cursors.WaitCursor
        btnOK.Enabled = False

        str.Length = 0
        Dim txtIN As New StringBuilder()

        ' The Integer length is used as a Boolean here, and any non-zero length counts as True.
        ' Text that is blank or only spaces sends "".
        If txtN_IDENTIFICADOR.Text.Trim.Length Then
            strPessoa.n_identificador = txtN_IDENTIFICADOR.Text
            txtIN.Append(DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório"))
            txtIN.Append(" = ")
            txtIN.Append(txtN_IDENTIFICADOR.Text)
        Else
            strPessoa.n_identificador = ""
        End If

        If txtNOME.Text.Trim.Length Then
            strPessoa.nome = txtNOME.Text
            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Nome = ")
            txtIN.Append(txtNOME.Text)
        Else
            strPessoa.nome = ""
        End If

        ' Converts the selected id with CInt, and the "Todas" row's id 0 means no company filter.
        ' With nothing selected, CInt(Nothing) also gives 0.
        If CInt(cboEMPRESA.SelectedValue) <> 0 Then
            strPessoa.empresa_id = Integer.Parse(cboEMPRESA.SelectedValue.ToString)

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Empresa = ")
            txtIN.Append(cboEMPRESA.Text)
        Else
            strPessoa.empresa_id = 0
        End If

        If CInt(cboCLASSIF.SelectedValue) <> 0 Then
            strPessoa.classificacao_id = Integer.Parse(cboCLASSIF.SelectedValue.ToString)

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Classificação = ")
            txtIN.Append(cboCLASSIF.Text)
        Else
            strPessoa.classificacao_id = 0
        End If

        If cboSITUACAO.SelectedValue IsNot "" Then
            ' The status is sent as its position minus one: Ativo at index 1 sends 0, Bloqueado 1,
            ' Livre 2 and Desligado 3. With no status, -1 is sent.
            strPessoa.situacao = cboSITUACAO.SelectedIndex - 1

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Estado = ")
            txtIN.Append(cboSITUACAO.Text)
        Else
            strPessoa.situacao = -1
        End If

        If CInt(cboTURMA.SelectedValue) <> 0 Then
            strPessoa.TurmaID = CInt(cboTURMA.SelectedValue)

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Turma = ")
            txtIN.Append(cboTURMA.Text)
        Else
            strPessoa.TurmaID = 0
        End If

        If Integer.Parse(cboHORARIO.SelectedValue.ToString) <> 0 Then
            strPessoa.horarios_id = Integer.Parse(cboHORARIO.SelectedValue.ToString)

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Horário = ")
            txtIN.Append(cboHORARIO.Text)
        Else
            strPessoa.horarios_id = 0
        End If

        If Integer.Parse(cboNIVEIS.SelectedValue.ToString) <> 0 Then
            strPessoa.nivel_id = Integer.Parse(cboNIVEIS.SelectedValue.ToString)

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Nível de acesso = ")
            txtIN.Append(cboNIVEIS.Text)
        Else
            strPessoa.nivel_id = 0
        End If

        ' Both ends are always sent, even when unfilled. The subtitle shows the range only when
        ' both masks are filled, and the checks of each date and of their order come back from
        ' Relatorios as the result codes handled below.
        strPessoa.validade_ini = mskVALIDOS_INI.Text
        strPessoa.validade_fim = mskVALIDOS_FIM.Text
        If mskVALIDOS_INI.Text <> "__/__/____" And mskVALIDOS_FIM.Text <> "__/__/____" Then
            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Validade entre ")
            txtIN.Append(mskVALIDOS_INI.Text)
            txtIN.Append(" e ")
            txtIN.Append(mskVALIDOS_FIM.Text)
        End If

        ' The birthday masks hold day and month only, so their unfilled form is "__/__".
        strPessoa.aniversario_ini = mskANIVERSARIO_INI.Text
        strPessoa.aniversario_fim = mskANIVERSARIO_FIM.Text
        If mskANIVERSARIO_INI.Text <> "__/__" And mskANIVERSARIO_FIM.Text <> "__/__" Then
            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Aniversário entre ")
            txtIN.Append(mskANIVERSARIO_INI.Text)
            txtIN.Append(" e ")
            txtIN.Append(mskANIVERSARIO_FIM.Text)
        End If

        strPessoa.inclusao_inicio = mskINCLUSAO_INI.Text
        strPessoa.inclusao_fim = mskINCLUSAO_FIM.Text
        If mskINCLUSAO_INI.Text <> "__/__/____" And mskINCLUSAO_FIM.Text <> "__/__/____" Then
            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Inclusão entre ")
            txtIN.Append(mskINCLUSAO_INI.Text)
            txtIN.Append(" e ")
            txtIN.Append(mskINCLUSAO_FIM.Text)
        End If

        ' Observations and plate are sent as typed, without trimming, once they hold any non-space
        ' character. The plate box may be hidden by Ajusta_tela, and then it stays empty.
        If txtOBSERVACOES.Text.Trim.Length > 0 Then
            strPessoa.obs = txtOBSERVACOES.Text

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Observações = ")
            txtIN.Append(txtOBSERVACOES.Text)
        Else
            strPessoa.obs = ""
        End If

        If txtPLACA.Text.Trim.Length > 0 Then
            strPessoa.placa = txtPLACA.Text

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append("Placa veículo = ")
            txtIN.Append(txtPLACA.Text)
        Else
            strPessoa.placa = ""
        End If

        If cboFILTRO1.SelectedIndex > 0 Then
            strPessoa.filtro1_id = Integer.Parse(cboFILTRO1.SelectedValue.ToString)

            If txtIN.Length Then txtIN.Append(" . ")
            ' The configured filter name becomes the subtitle label for this value.
            txtIN.Append(lblFILTRO1.Text)
            txtIN.Append(" = ")
            txtIN.Append(cboFILTRO1.Text)
        Else
            strPessoa.filtro1_id = 0
        End If

        If cboFILTRO2.SelectedIndex > 0 Then
            strPessoa.filtro2_id = Integer.Parse(cboFILTRO2.SelectedValue.ToString)

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append(lblFILTRO2.Text)
            txtIN.Append(" = ")
            txtIN.Append(cboFILTRO2.Text)
        Else
            strPessoa.filtro2_id = 0
        End If

        If cboFILTRO3.SelectedIndex > 0 Then
            strPessoa.filtro3_id = Integer.Parse(cboFILTRO3.SelectedValue.ToString)

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append(lblFILTRO3.Text)
            txtIN.Append(" = ")
            txtIN.Append(cboFILTRO3.Text)
        Else
            strPessoa.filtro3_id = 0
        End If

        If cboFILTRO4.SelectedIndex > 0 Then
            strPessoa.filtro4_id = Integer.Parse(cboFILTRO4.SelectedValue.ToString)

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append(lblFILTRO4.Text)
            txtIN.Append(" = ")
            txtIN.Append(cboFILTRO4.Text)
        Else
            strPessoa.filtro4_id = 0
        End If

        If cboFILTRO5.SelectedIndex > 0 Then
            strPessoa.filtro5_id = Integer.Parse(cboFILTRO5.SelectedValue.ToString)

            If txtIN.Length Then txtIN.Append(" . ")
            txtIN.Append(lblFILTRO5.Text)
            txtIN.Append(" = ")
            txtIN.Append(cboFILTRO5.Text)
        Else
            strPessoa.filtro5_id = 0
        End If

        CampoOrdena = cboORDEM.SelectedIndex

        ' The index passes through ToString and Byte.Parse, and it lies between 0 and 8 given the
        ' nine ordering entries.
        strPessoa.ordem = Byte.Parse(CampoOrdena.ToString)

        ' Picks the Relatorios method by report type, and each method returns the same
        ' stuLISTAPESSOAS, so the code after this is shared. Indexes 0 and 1 both use the simple
        ' listing, and the comparison passes True only for 1, the landscape mode.
        If cboTIPO.SelectedIndex = 2 Then

            ds = obj.DtRelTurmas(strPessoa)

        ElseIf cboTIPO.SelectedIndex = 3 Then

            ds = obj.DtRelFichaInscricao(strPessoa, -1)

        ElseIf cboTIPO.SelectedIndex = 4 Then

            ds = obj.DtRelAniversariantes(strPessoa)
        Else
            ds = obj.PessoasListagemSimples(strPessoa, cboTIPO.SelectedIndex = 1)
        End If

        ' Only the enrolment form checks here for an empty result, before the result code is read.
        If cboTIPO.SelectedIndex = 3 Then
            If ds.dt.Rows.Count = 0 Then
                MsgBox(DLLSessao.TraduzPalavra("Não há registros para imprimir"), MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                Exit Sub
            End If
        End If


        ' Each error case below follows one pattern: restore the cursor, re-enable the button,
        ' focus the field the code names and leave. Only OK goes on to build the report.
        intCodResult = CInt(ds.resultado)

        Select Case intCodResult

            Case ResultadoListagemPessoas.AniversarioFimInvalido
                Cursor.Current = Cursors.Default
                MsgBox("A data final é inválida", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskANIVERSARIO_FIM.Focus()
                Exit Sub

            Case ResultadoListagemPessoas.AniversarioIniInvalido
                Cursor.Current = Cursors.Default
                MsgBox("A data inicial é inválida", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskANIVERSARIO_INI.Focus()
                Exit Sub

            Case ResultadoListagemPessoas.AniversarioIniMaiorFim
                Cursor.Current = Cursors.Default
                MsgBox("A data final deve ser maior que a data inicial", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskANIVERSARIO_FIM.Focus()
                Exit Sub

            Case ResultadoListagemPessoas.InclusaoFimInvalido
                Cursor.Current = Cursors.Default
                MsgBox("A data final é inválida", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskINCLUSAO_FIM.Focus()
                Exit Sub

            Case ResultadoListagemPessoas.InclusaoIniInvalido
                Cursor.Current = Cursors.Default
                MsgBox("A data inicial é inválida", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskINCLUSAO_INI.Focus()
                Exit Sub

            Case ResultadoListagemPessoas.InclusaoIniMaiorFim
                Cursor.Current = Cursors.Default
                MsgBox("A data final deve ser maior que a data inicial", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskINCLUSAO_FIM.Focus()
                Exit Sub

            Case ResultadoListagemPessoas.ValidosFimInvalido
                Cursor.Current = Cursors.Default
                MsgBox("A data final é inválida", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskVALIDOS_FIM.Focus()
                Exit Sub

            Case ResultadoListagemPessoas.ValidosIniInvalido
                Cursor.Current = Cursors.Default
                MsgBox("A data inicial é inválida", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskVALIDOS_INI.Focus()
                Exit Sub

            Case ResultadoListagemPessoas.ValidosIniMaiorFim
                Cursor.Current = Cursors.Default
                MsgBox("A data final deve ser maior que a data inicial", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskVALIDOS_FIM.Focus()
                Exit Sub

            Case ResultadoListagemPessoas.OK

                ' Each report type loads its own template from the project resources, and some
                ' types also fill template variables that are looked up by name.
                Dim bas As New Stimulsoft.Report.StiReport

                With bas
                    Select Case cboTIPO.SelectedIndex

                        Case 0 ' LISTAGEM SIMPLES
                            .Load(My.Resources.rel_pessoas_listagem_simples)

                        Case 1 ' LISTAGEM SIMPLES - Modo paisagem

                            .Load(My.Resources.rel_pessoas_listagem_simples_paisagem)
                            ' The five configured filter names are passed in upper case, and a
                            ' filter with no name passes an empty value.
                            .Dictionary.Variables.Item("filtro1").Value = lblFILTRO1.Text.ToUpper()
                            .Dictionary.Variables.Item("filtro2").Value = lblFILTRO2.Text.ToUpper()
                            .Dictionary.Variables.Item("filtro3").Value = lblFILTRO3.Text.ToUpper()
                            .Dictionary.Variables.Item("filtro4").Value = lblFILTRO4.Text.ToUpper()
                            .Dictionary.Variables.Item("filtro5").Value = lblFILTRO5.Text.ToUpper()

                        Case 2 ' TURMAS

                            .Load(My.Resources.rel_turmas)
                            ' Uses the "CONFIG_Nome_Pessoas_NFolha" name, with the same default
                            ' text as the identifier.
                            .Dictionary.Variables.Item("NomeNFolha").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório").ToUpper()

                        Case 3 ' FICHA DE INSCRISAO

                            .Load(My.Resources.rel_ficha_inscricao)

                        Case 4 ' RELATORIO DE ANIVERSARIANTES

                            .Load(My.Resources.rel_aniversariantes)

                    End Select

                    ' The data is registered as "datatable". After Synchronize builds the
                    ' dictionary from it, the first data source's name and alias are set to that
                    ' same name.
                    .RegData("datatable", ds.dt)
                    .Dictionary.Synchronize()
                    .Dictionary.DataSources(0).Name = "datatable"
                    .Dictionary.DataSources(0).Alias = "datatable"

                    If cboTIPO.SelectedIndex = 4 Then
                        ' The checkbox is shown only for this type (see
                        ' cboTIPO_SelectedIndexChanged), and SemIdade gets its inverse, so ticking
                        ' the box sets SemIdade to False.
                        .Dictionary.Variables.Item("SemIdade").ValueObject = Not chkIDADE.Checked
                    End If

                    ' The enrolment form gets no subtitle and skips ConfiguraRelatorio, and the
                    ' birthday report also skips the identifier label.
                    If cboTIPO.SelectedIndex <> 3 Then
                        .Dictionary.Variables.Item("subtitulo").Value = txtIN.ToString
                        ' ConfiguraRelatorio receives the logo that came back with the data.
                        ConfiguraRelatorio(bas, ds.logo, DLLSessao.CaminhoApp, NomePrograma, False)

                        If cboTIPO.SelectedIndex <> 4 Then
                            ' lblN_IDENTIFICADOR already holds the configured name set in
                            ' Ajusta_tela.
                            .Dictionary.Variables.Item("NomeNIdentificador").Value = lblN_IDENTIFICADOR.Text.ToUpper()
                        End If

                    End If

                    .Show(True)

                End With

            Case ResultadoListagemPessoas.FalhaAoAcessarRTF

                Cursor.Current = Cursors.Default
                MsgBox("Houve um erro ao abrir o arquivo. Certifique-se de que o mesmo seja um arquivo válido no formato RTF e não esteja sendo usado", MsgBoxStyle.Exclamation)
                btnOK.Enabled = True
                mskVALIDOS_INI.Focus()
                Exit Sub

        End Select

        ' Reached after the report is shown, and for any result code not listed above, which ends
        ' with no message.
        Cursor.Current = Cursors.Default
        btnOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Shapes the form from configuration before the combos are filled. It names the identifier
    ''' field, names or hides the five filters and closes the gaps, sizes and centres the filter
    ''' panel, and sets up the masking and plate options.
    ''' </summary>
    Private Sub Ajusta_tela()
        Dim filtrosOcultos As Integer

        Location = New System.Drawing.Point(10, 10)

        'Verifica quais filtros estao ativos
        filtrosOcultos = 0
        'Daqui pra baixo praticamente o mesmo codigo somente trocando 
        'os numeros dos filtros
        lblN_IDENTIFICADOR.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")

        ' When a filter has no configured name, its combo is hidden and filtrosOcultos counts it. Every
        ' later visible filter then moves up 27 pixels per hidden one before it, which matches the
        ' 27-pixel row spacing in the designer. For example, with filters 1 and 3 empty, filter 4
        ' moves up 54, from 133 to 79. Filter 1 never moves. The label of a hidden filter stays
        ' visible, but with empty text.
        lblFILTRO1.Text = DLLSessao.LerConfig("Nome_Filtro1")
        If lblFILTRO1.Text = "" Then
            cboFILTRO1.Visible = False
            filtrosOcultos = filtrosOcultos + 1
        End If

        lblFILTRO2.Text = DLLSessao.LerConfig("Nome_Filtro2")
        If lblFILTRO2.Text = "" Then
            cboFILTRO2.Visible = False
            filtrosOcultos = filtrosOcultos + 1
        Else
            lblFILTRO2.Top = lblFILTRO2.Top - (filtrosOcultos * 27)
            cboFILTRO2.Top = cboFILTRO2.Top - (filtrosOcultos * 27)
        End If

        lblFILTRO3.Text = DLLSessao.LerConfig("Nome_Filtro3")
        If lblFILTRO3.Text = "" Then
            cboFILTRO3.Visible = False
            filtrosOcultos = filtrosOcultos + 1
        Else
            lblFILTRO3.Top = lblFILTRO3.Top - (filtrosOcultos * 27)
            cboFILTRO3.Top = cboFILTRO3.Top - (filtrosOcultos * 27)
        End If

        lblFILTRO4.Text = DLLSessao.LerConfig("Nome_Filtro4")
        If lblFILTRO4.Text = "" Then
            cboFILTRO4.Visible = False
            filtrosOcultos = filtrosOcultos + 1
        Else
            lblFILTRO4.Top = lblFILTRO4.Top - (filtrosOcultos * 27)
            cboFILTRO4.Top = cboFILTRO4.Top - (filtrosOcultos * 27)
        End If

        lblFILTRO5.Text = DLLSessao.LerConfig("Nome_Filtro5")
        If lblFILTRO5.Text = "" Then
            cboFILTRO5.Visible = False
            filtrosOcultos = filtrosOcultos + 1
        Else
            lblFILTRO5.Top = lblFILTRO5.Top - (filtrosOcultos * 27)
            cboFILTRO5.Top = cboFILTRO5.Top - (filtrosOcultos * 27)
        End If

        ' The panel shrinks by the same 27 pixels for each hidden filter, so two hidden filters
        ' take 54 off its height.
        pnlFILTROS.Height = pnlFILTROS.Height - (filtrosOcultos * 27)

        ' The link that opens the filter panel appears only when at least one filter has a name.
        If lblFILTRO1.Text <> "" Or lblFILTRO2.Text <> "" Or lblFILTRO3.Text <> "" Or lblFILTRO4.Text <> "" Or lblFILTRO5.Text <> "" Then
            lnkOUTROS.Visible = True
        End If

        ' Centring comes after the height change, so the panel is centred at its reduced size.
        CentralizaObjeto(pnlFILTROS, Me)

        ' The setting must be exactly "True", and any other text leaves the identifier shown as
        ' typed.
        If DLLSessao.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
            txtN_IDENTIFICADOR.UseSystemPasswordChar = True
        End If

        ' The plate fields appear only when vehicle control is exactly "True". Otherwise they are
        ' hidden, txtPLACA stays empty and no plate filter is sent.
        If DLLSessao.LerConfig("UsarControleVeiculos").Equals("True") Then
            lblPLACA.Visible = True
            txtPLACA.Visible = True
        Else
            lblPLACA.Visible = False
            txtPLACA.Visible = False
        End If

    End Sub

    Private Sub frmREL_PESSOAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: Ajusta_tela sets the filter labels that Enche_Combos reads to decide
        ' which filter combos to load.
        Ajusta_tela()
        Enche_Combos()
    End Sub


    ''' <summary>
    ''' The Tag set by the button that opened the calendar decides which field gets the date. The
    ''' date is written as dd/MM/yyyy to fit the masks, and the calendar hides afterwards. An
    ''' unknown Tag leaves every field unchanged.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Dim qual As String = mc.Tag.ToString

        If qual = "val_ini" Then
            mskVALIDOS_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")

        ElseIf qual = "val_fim" Then
            mskVALIDOS_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")

        ElseIf qual = "inc_ini" Then
            mskINCLUSAO_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")

        ElseIf qual = "inc_fim" Then
            mskINCLUSAO_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End If

        mc.Visible = False
    End Sub

    Private Sub btnDATA_INI_Click(sender As Object, e As EventArgs) Handles btnDATA_INI.Click
        ' Places the calendar at the validity row. It opens on the field's current date when that
        ' text parses as a date, and otherwise keeps its last date.
        mc.Left = 206
        mc.Top = 226
        If IsDate(mskVALIDOS_INI.Text) Then mc.SetDate(CDate(mskVALIDOS_INI.Text))
        mc.Visible = True
        mc.Tag = "val_ini"
    End Sub

    Private Sub btnDATA_FIM_Click(sender As Object, e As EventArgs) Handles btnDATA_FIM.Click
        mc.Left = 206
        mc.Top = 226
        If IsDate(mskVALIDOS_FIM.Text) Then mc.SetDate(CDate(mskVALIDOS_FIM.Text))
        mc.Visible = True
        mc.Tag = "val_fim"
    End Sub

    Private Sub btnINCLUSAO_INI_Click(sender As Object, e As EventArgs) Handles btnINCLUSAO_INI.Click
        mc.Left = 206
        ' The inclusion buttons place the calendar 54 pixels lower than the validity buttons do.
        mc.Top = 280
        If IsDate(mskINCLUSAO_INI.Text) Then mc.SetDate(CDate(mskINCLUSAO_INI.Text))
        mc.Visible = True
        mc.Tag = "inc_ini"
    End Sub

    Private Sub btnINCLUSAO_FIM_Click(sender As Object, e As EventArgs) Handles btnINCLUSAO_FIM.Click
        mc.Left = 206
        mc.Top = 280
        If IsDate(mskINCLUSAO_FIM.Text) Then mc.SetDate(CDate(mskINCLUSAO_FIM.Text))
        mc.Visible = True
        mc.Tag = "inc_fim"
    End Sub

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Close()
    End Sub

    Private Sub lnkOUTROS_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkOUTROS.LinkClicked
        ' BringToFront keeps the panel above the other controls it overlaps.
        pnlFILTROS.BringToFront()
        pnlFILTROS.Visible = True
    End Sub

    Private Sub btnFILTROS_FECHAR_Click(sender As Object, e As EventArgs) Handles btnFILTROS_FECHAR.Click
        pnlFILTROS.Visible = False
    End Sub

    Private Sub cboTIPO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTIPO.SelectedIndexChanged
        ' The age checkbox matters only for the birthday report, whose SemIdade variable
        ' btnOK_Click sets from it.
        If cboTIPO.SelectedIndex = 4 Then
            chkIDADE.Visible = True
        Else
            chkIDADE.Visible = False
        End If
    End Sub
End Class
