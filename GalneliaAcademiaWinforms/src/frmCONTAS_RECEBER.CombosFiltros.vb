Partial Public Class frmCONTAS_RECEBER
    Inherits System.Windows.Forms.Form

#Region "Variaveis locais"

#End Region

#Region "Procedimentos"
    ''' <summary>
    ''' Fills every lookup control on the form from the database or from fixed lists. It reads
    ''' lblFILTRO1 to lblFILTRO5, so those labels must already hold their final text when this runs.
    ''' A custom filter whose label is empty at that moment stays unbound.
    ''' </summary>
    Private Sub EncheCombos()

        ' One Consultas object runs every query in this method.
        Dim outConsultas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim ConsultaCombos As DataTable
        Dim NovaLinha As DataRow
        Dim TextoParametro As String
        Dim SQL As String
        Dim objUsuarios As New Galnelia.Comum.Usuarios(DLLSessao)

        Dim objSQL As New System.Text.StringBuilder

        ' A non-empty result is placed straight after "in", so it must be a parenthesized id list.
        ' Empty means the user sees every company.
        TextoParametro = objUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)

        SQL = "select id, nome from empresas"
        If TextoParametro <> "" Then
            SQL += " where id in " + TextoParametro
        End If
        SQL += " order by nome"

        ConsultaCombos = outConsultas.RetornaTabela(SQL, 0, False)

        ' The added row has id 0 and sits at index 0. ListaPessoas reads index 0 as no filter on
        ' this column, and btnLIMPAR_Click and btnOK_Click fall back to this row.
        NovaLinha = ConsultaCombos.NewRow
        NovaLinha("id") = 0
        NovaLinha("nome") = DLLSessao.TraduzPalavra("Todos", False, False)
        ConsultaCombos.Rows.InsertAt(NovaLinha, 0)

        cboEMPRESA.DataSource = ConsultaCombos
        cboEMPRESA.DisplayMember = "nome"
        cboEMPRESA.ValueMember = "id"
        If cboEMPRESA.Items.Count > 0 Then cboEMPRESA.SelectedIndex = 0

        TextoParametro = objUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)

        SQL = "select id, descricao from classificacoes"
        If TextoParametro <> "" Then
            SQL += " where id in " + TextoParametro
        End If
        SQL += " order by descricao"

        ConsultaCombos = outConsultas.RetornaTabela(SQL, 0, False)
        NovaLinha = ConsultaCombos.NewRow
        NovaLinha("id") = 0
        NovaLinha("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
        ConsultaCombos.Rows.InsertAt(NovaLinha, 0)

        cboCLASSIF.DataSource = ConsultaCombos
        cboCLASSIF.DisplayMember = "descricao"
        cboCLASSIF.ValueMember = "id"
        If cboCLASSIF.Items.Count > 0 Then cboCLASSIF.SelectedIndex = 0

        ConsultaCombos = outConsultas.RetornaTabela("select id, descricao from tipos_servicos order by descricao", 0, False)
        lstSERVICOS.DataSource = ConsultaCombos
        lstSERVICOS.DisplayMember = "descricao"
        lstSERVICOS.ValueMember = "id"

        ConsultaCombos = outConsultas.RetornaTabela("select id, descricao from produtos_tipos order by descricao", 0, False)
        lstPRODUTOS.DataSource = ConsultaCombos
        lstPRODUTOS.DisplayMember = "descricao"
        lstPRODUTOS.ValueMember = "id"

        cboSTATUS_CONTA.DataSource = New String() {DLLSessao.TraduzPalavra("Todos", False, False), DLLSessao.TraduzPalavra("A Vencer", False, False), DLLSessao.TraduzPalavra("Em Atraso", False, False), DLLSessao.TraduzPalavra("Quitado", False, False)}
        cboSTATUS_CONTA.SelectedIndex = 0

        ' A custom filter is loaded only when its label has text. Otherwise its combo stays
        ' unbound and reports index -1.
        If Not String.IsNullOrEmpty(lblFILTRO1.Text) Then
            ConsultaCombos = outConsultas.RetornaTabela("select id, descricao from filtro1 order by descricao", 0, False)
            NovaLinha = ConsultaCombos.NewRow
            NovaLinha("id") = 0
            NovaLinha("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            ConsultaCombos.Rows.InsertAt(NovaLinha, 0)

            cboFILTRO1.DataSource = ConsultaCombos
            cboFILTRO1.DisplayMember = "descricao"
            cboFILTRO1.ValueMember = "id"
            If cboFILTRO1.Items.Count > 0 Then cboFILTRO1.SelectedIndex = 0
        End If

        If Not String.IsNullOrEmpty(lblFILTRO2.Text) Then
            ConsultaCombos = outConsultas.RetornaTabela("select id, descricao from filtro2 order by descricao", 0, False)
            NovaLinha = ConsultaCombos.NewRow
            NovaLinha("id") = 0
            NovaLinha("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            ConsultaCombos.Rows.InsertAt(NovaLinha, 0)

            cboFILTRO2.DataSource = ConsultaCombos
            cboFILTRO2.DisplayMember = "descricao"
            cboFILTRO2.ValueMember = "id"
            If cboFILTRO2.Items.Count > 0 Then cboFILTRO2.SelectedIndex = 0
        End If

        If Not String.IsNullOrEmpty(lblFILTRO3.Text) Then
            ConsultaCombos = outConsultas.RetornaTabela("select id, descricao from filtro3 order by descricao", 0, False)
            NovaLinha = ConsultaCombos.NewRow
            NovaLinha("id") = 0
            NovaLinha("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            ConsultaCombos.Rows.InsertAt(NovaLinha, 0)

            cboFILTRO3.DataSource = ConsultaCombos
            cboFILTRO3.DisplayMember = "descricao"
            cboFILTRO3.ValueMember = "id"
            If cboFILTRO3.Items.Count > 0 Then cboFILTRO3.SelectedIndex = 0
        End If

        If Not String.IsNullOrEmpty(lblFILTRO4.Text) Then
            ConsultaCombos = outConsultas.RetornaTabela("select id, descricao from filtro4 order by descricao", 0, False)
            NovaLinha = ConsultaCombos.NewRow
            NovaLinha("id") = 0
            NovaLinha("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            ConsultaCombos.Rows.InsertAt(NovaLinha, 0)

            cboFILTRO4.DataSource = ConsultaCombos
            cboFILTRO4.DisplayMember = "descricao"
            cboFILTRO4.ValueMember = "id"
            If cboFILTRO4.Items.Count > 0 Then cboFILTRO4.SelectedIndex = 0
        End If

        If Not String.IsNullOrEmpty(lblFILTRO5.Text) Then
            ConsultaCombos = outConsultas.RetornaTabela("select id, descricao from filtro5 order by descricao", 0, False)
            NovaLinha = ConsultaCombos.NewRow
            NovaLinha("id") = 0
            NovaLinha("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            ConsultaCombos.Rows.InsertAt(NovaLinha, 0)

            cboFILTRO5.DataSource = ConsultaCombos
            cboFILTRO5.DisplayMember = "descricao"
            cboFILTRO5.ValueMember = "id"
            If cboFILTRO5.Items.Count > 0 Then cboFILTRO5.SelectedIndex = 0
        End If

        'combos servicos da parte de abaixo e tbm usado em cima 
        ConsultaCombos = outConsultas.RetornaTabela("select id, descricao, valor from servicos order by descricao", 0, False)
        ' The query also returns valor, which the combo does not display but which stays reachable
        ' through the bound row.
        cboSERVICO.DataSource = ConsultaCombos
        cboSERVICO.DisplayMember = "descricao"
        cboSERVICO.ValueMember = "id"

        ' Copy gives this combo its own table. Two controls bound to the same DataTable on one
        ' form share a CurrencyManager, and selecting in one would move the other.
        cboPARCELA_SERVICO.DataSource = ConsultaCombos.Copy
        cboPARCELA_SERVICO.DisplayMember = "descricao"
        cboPARCELA_SERVICO.ValueMember = "id"

        ' Products carry valor_venda in the bound rows, next to id and descricao.
        ConsultaCombos = outConsultas.RetornaTabela("select id, descricao, valor_venda from produtos order by descricao", 0, False)
        cboPRODUTO.DataSource = ConsultaCombos
        cboPRODUTO.DisplayMember = "descricao"
        cboPRODUTO.ValueMember = "id"

        ' Every current account is listed, sorted by description. The user's own account does not
        ' narrow the list; it only disables the combo further down.
        objSQL.Append("select cc.id, cc.descricao from contas_correntes cc ")
        objSQL.Append(" order by cc.descricao")

        ConsultaCombos = outConsultas.RetornaTabela(objSQL.ToString, 0, False)

        ' This table is bound directly to cboCONTA_CORRENTE, and cboCONTA_GERACAO gets a Copy of
        ' it.
        cboCONTA_CORRENTE.DataSource = ConsultaCombos
        cboCONTA_CORRENTE.DisplayMember = "descricao"
        cboCONTA_CORRENTE.ValueMember = "id"

        'Só pode ver a conta corrente do usuario
        If DLLSessao.DadosUsuario.ContaCorrente <> 0 Then
            cboCONTA_CORRENTE.Enabled = False
        End If
        cboCONTA_GERACAO.DataSource = ConsultaCombos.Copy
        cboCONTA_GERACAO.DisplayMember = "descricao"
        cboCONTA_GERACAO.ValueMember = "id"


        'Tipo pagamento
        ConsultaCombos = New DataTable
        ' Payment ids are Byte, so SelectedValue of this combo is a Byte. Codes 0 to 5 follow the
        ' order of the rows below.
        ConsultaCombos.Columns.Add("id", GetType(Byte))
        ConsultaCombos.Columns.Add("descricao", GetType(String))
        ConsultaCombos.Rows.Add(CByte(0), DLLSessao.TraduzPalavra("Dinheiro", False, False))
        ConsultaCombos.Rows.Add(CByte(1), DLLSessao.TraduzPalavra("Cheque", False, False))
        ConsultaCombos.Rows.Add(CByte(2), DLLSessao.TraduzPalavra("Cartão de Crédito", False, False))
        ConsultaCombos.Rows.Add(CByte(3), DLLSessao.TraduzPalavra("Cartão de Débito", False, False))
        ConsultaCombos.Rows.Add(CByte(4), DLLSessao.TraduzPalavra("Tranferência Bancária", False, False))
        ConsultaCombos.Rows.Add(CByte(5), DLLSessao.TraduzPalavra("Outro", False, False))
        cboTIPO_PAGTO.DataSource = ConsultaCombos
        cboTIPO_PAGTO.DisplayMember = "descricao"
        cboTIPO_PAGTO.ValueMember = "id"

        ' cboNOME is bound to whatever dtPESSOAS holds at this point. ListaPessoas later replaces
        ' that table and binds it again.
        PreparaComboPessoas()

        ' These three combos carry no value beyond position. Reordering the items changes what
        ' each SelectedIndex means.
        cboTIPO_IMPRESSAO.Items.Clear()
        cboTIPO_IMPRESSAO.Items.Add(DLLSessao.TraduzPalavra("Matricial", False, False))
        cboTIPO_IMPRESSAO.Items.Add(DLLSessao.TraduzPalavra("Convencional", False, False))
        cboTIPO_IMPRESSAO.SelectedIndex = 0

        cboJUROS_TIPO.Items.Clear()
        cboJUROS_TIPO.Items.Add(DLLSessao.TraduzPalavra("Composto", False, False))
        cboJUROS_TIPO.Items.Add(DLLSessao.TraduzPalavra("Simples", False, False))
        cboJUROS_TIPO.SelectedIndex = 0

        With cboTIPO_CONTA
            .Items.Clear()
            .Items.Add(DLLSessao.TraduzPalavra("Serviço", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Produto", False, False))
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Binds cboNOME to the current dtPESSOAS. It is called again after ListaPessoas replaces the
    ''' table.
    ''' </summary>
    Private Sub PreparaComboPessoas()

        ' Setting DataSource before DisplayMember and ValueMember matches the order used for every
        ' other combo in this file.
        With cboNOME
            .DataSource = dtPESSOAS
            .DisplayMember = "nome"
            .ValueMember = "id"
        End With

    End Sub

    ''' <summary>
    ''' Only shows the filter panel. The filters are applied when btnOK_Click runs.
    ''' </summary>
    Private Sub btnFILTRAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFILTRAR.Click
        ' BringToFront keeps the panel above the grid and other controls it overlaps.
        pnlFILTROS.BringToFront()
        pnlFILTROS.Visible = True
        cboEMPRESA.Focus()
    End Sub

    ''' <summary>
    ''' The panel is hidden and nothing is reloaded. Any changes made in the combos stay in place
    ''' and are applied on the next OK.
    ''' </summary>
    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        pnlFILTROS.Visible = False
    End Sub
    Private Sub btnMARCAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMARCAR.Click
        Dim I As Integer

        ' Only lstSERVICOS is affected. lstPRODUTOS keeps its checks.
        For I = 0 To lstSERVICOS.Items.Count - 1
            lstSERVICOS.SetItemChecked(I, True)
        Next

    End Sub

    ''' <summary>
    ''' Also called directly by btnLIMPAR_Click with that button's sender and event args.
    ''' </summary>
    Private Sub btnDESMARCAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDESMARCAR.Click
        Dim I As Integer

        For I = 0 To lstSERVICOS.Items.Count - 1
            lstSERVICOS.SetItemChecked(I, False)
        Next

    End Sub

    Private Sub btnLIMPAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLIMPAR.Click
        cboEMPRESA.SelectedIndex = 0
        cboCLASSIF.SelectedIndex = 0

        ' Only the services list is unchecked. The products list keeps its checks.
        btnDESMARCAR_Click(sender, e)

        cboSTATUS_CONTA.SelectedIndex = 0

        ' Visibility is the same gate btnOK_Click uses to tell a loaded filter combo from one that
        ' was never bound.
        If cboFILTRO1.Visible Then cboFILTRO1.SelectedIndex = 0
        If cboFILTRO2.Visible Then cboFILTRO2.SelectedIndex = 0
        If cboFILTRO3.Visible Then cboFILTRO3.SelectedIndex = 0
        If cboFILTRO4.Visible Then cboFILTRO4.SelectedIndex = 0
        If cboFILTRO5.Visible Then cboFILTRO5.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim IndiceCombo As Integer

        With cboEMPRESA
            ' FindStringExact ignores case, so typing "centro" still finds the item "Centro".
            IndiceCombo = .FindStringExact(.Text)
            If IndiceCombo = -1 Then
                .SelectedIndex = 0
            Else
                .SelectedIndex = IndiceCombo
            End If
        End With

        With cboCLASSIF
            IndiceCombo = .FindStringExact(.Text)
            If IndiceCombo = -1 Then
                .SelectedIndex = 0
            Else
                .SelectedIndex = IndiceCombo
            End If
        End With


        ' Filter combos are only handled when visible. A combo whose label was empty never got a
        ' DataSource, so index 0 would not exist.
        If cboFILTRO1.Visible Then
            With cboFILTRO1
                IndiceCombo = .FindStringExact(.Text)
                If IndiceCombo = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = IndiceCombo
                End If
            End With
        End If
        If cboFILTRO2.Visible Then
            With cboFILTRO2
                IndiceCombo = .FindStringExact(.Text)
                If IndiceCombo = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = IndiceCombo
                End If
            End With
        End If
        If cboFILTRO3.Visible Then
            With cboFILTRO3
                IndiceCombo = .FindStringExact(.Text)
                If IndiceCombo = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = IndiceCombo
                End If
            End With
        End If
        If cboFILTRO4.Visible Then
            With cboFILTRO4
                IndiceCombo = .FindStringExact(.Text)
                If IndiceCombo = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = IndiceCombo
                End If
            End With
        End If
        If cboFILTRO5.Visible Then
            With cboFILTRO5
                IndiceCombo = .FindStringExact(.Text)
                If IndiceCombo = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = IndiceCombo
                End If
            End With
        End If

        ' The person list is rebuilt before CarregaDados, so data loads against the filtered
        ' names.
        ListaPessoas()

        CarregaDados(True)

        pnlFILTROS.Visible = False

    End Sub

    ''' <summary>
    ''' Rebuilds dtPESSOAS and rebinds cboNOME when a filter is chosen or the active list is small.
    ''' It then tries to reselect the person who was selected before. If neither condition holds,
    ''' the current table and binding are left unchanged.
    ''' </summary>
    Private Sub ListaPessoas()
        Dim ListaPreenchida As Boolean
        Dim dt As DataTable
        Dim SQL As String

        Dim TextoParametro As String

        Dim NomeSelecionado As Integer
        Dim CodigoEstado As Integer
        Dim outConsultas As New Galnelia.Comum.Consultas(DLLSessao)

        ' Or evaluates every operand. An unbound filter combo reports -1, which does not count as
        ' a chosen filter.
        If cboEMPRESA.SelectedIndex > 0 Or
            (cboCLASSIF.SelectedIndex > 0) Or
            (cboFILTRO1.SelectedIndex > 0) Or
            (cboFILTRO2.SelectedIndex > 0) Or
            (cboFILTRO3.SelectedIndex > 0) Or
            (cboFILTRO4.SelectedIndex > 0) Or
            (cboFILTRO5.SelectedIndex > 0) Then

            ListaPreenchida = True

        End If

        CodigoEstado = Galnelia.Comum.TipoEstadoPessoa.Desligado
        ' Counts people whose estado differs from Desligado. This is the same exclusion the person
        ' query below uses.
        dt = outConsultas.RetornaTabela("select count(id) c from pessoas where estado <> " & CodigoEstado.ToString, 0, False)
        If Not (dt.Rows.Count = 0 OrElse CInt(dt.Rows(0)(0)) > 600) Then
            ListaPreenchida = True
        End If
        dt.Dispose()

        If ListaPreenchida Then
            ' The WHERE clause is built by appending " and …" conditions after the fixed estado
            ' test, so each condition can be added independently.
            Dim objSQL As New System.Text.StringBuilder

            Dim objUsuarios As New Galnelia.Comum.Usuarios(DLLSessao)
            TextoParametro = ""

            ' CInt of a missing SelectedValue gives 0, so with nobody chosen the search below
            ' looks for "0".
            NomeSelecionado = CInt(cboNOME.SelectedValue)

            objSQL.Append("select id, nome from pessoas where estado <> ")
            CodigoEstado = Galnelia.Comum.TipoEstadoPessoa.Desligado
            objSQL.Append(CodigoEstado.ToString)

            If cboCLASSIF.SelectedIndex <> 0 Then
                objSQL.Append(" and classificacao_id = ")
                objSQL.Append(cboCLASSIF.SelectedValue)
            Else
                TextoParametro = objUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
                If TextoParametro <> "" Then
                    ' TextoParametro is appended right after "in", so it must already be a
                    ' complete parenthesized list. An empty string means no restriction.
                    objSQL.Append(" and classificacao_id in ")
                    objSQL.Append(TextoParametro)
                End If
            End If

            If cboEMPRESA.SelectedIndex <> 0 Then
                objSQL.Append(" and empresa_id = ")
                objSQL.Append(cboEMPRESA.SelectedValue)
            Else
                TextoParametro = objUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
                If TextoParametro <> "" Then
                    objSQL.Append(" and empresa_id in ")
                    objSQL.Append(TextoParametro)
                End If
            End If

            ' Each custom filter adds an equality test only above index 0. Several chosen filters
            ' combine with AND, so a person must match all of them.
            If cboFILTRO1.SelectedIndex > 0 Then
                objSQL.Append(" and filtro1_id = ")
                objSQL.Append(cboFILTRO1.SelectedValue)
            End If
            If cboFILTRO2.SelectedIndex > 0 Then
                objSQL.Append(" and filtro2_id = ")
                objSQL.Append(cboFILTRO2.SelectedValue)
            End If
            If cboFILTRO3.SelectedIndex > 0 Then
                objSQL.Append(" and filtro3_id = ")
                objSQL.Append(cboFILTRO3.SelectedValue)
            End If
            If cboFILTRO4.SelectedIndex > 0 Then
                objSQL.Append(" and filtro4_id = ")
                objSQL.Append(cboFILTRO4.SelectedValue)
            End If
            If cboFILTRO5.SelectedIndex > 0 Then
                objSQL.Append(" and filtro5_id = ")
                objSQL.Append(cboFILTRO5.SelectedValue)
            End If

            ' Names are sorted the same way as in EncheCombos' company combo, by nome.
            objSQL.Append(" order by nome")

            SQL = objSQL.ToString()
            ' The table is replaced, not filled in place, which is why cboNOME must be bound again
            ' through PreparaComboPessoas.
            dtPESSOAS = outConsultas.RetornaTabela(SQL, 0, False)

            ' Tag holds 0 only while the combo is rebound and is cleared right after. Keep this
            ' pair around PreparaComboPessoas.
            cboNOME.Tag = 0
            ' While Tag is 0, cboNOME_SelectedIndexChanged only clears the identifier box.
            ' Carrega_foto and CarregaDados are skipped for any index change raised by the rebind.
            PreparaComboPessoas()
            cboNOME.Tag = Nothing

            ' If the previous person is not in the new list, the selection is cleared rather than
            ' left on the first row.
            If Procura_Item_Combo(cboNOME, NomeSelecionado.ToString) = False Then cboNOME.SelectedIndex = -1
            cboNOME.Enabled = True

        End If
    End Sub

#End Region

#Region "Eventos"
    ''' <summary>
    ''' Resets the grid, photo and totals for an empty selection. Access status starts as
    ''' "Bloqueado" in red. The totals use a comma decimal separator.
    ''' </summary>
    Private Sub LimpaCampos()
        ' Clearing the grid's DataSource removes both its rows and its column binding.
        dgvGRADE.DataSource = Nothing
        imgFOTO.Image = Nothing
        lblTOTAL_NUM.Text = "0"
        lblTOTAL_VALOR.Text = "0,00"
        lblATRASO_NUM.Text = "0"
        lblATRASO_VALOR.Text = "0,00"
        lblSTATUS_ACESSO.Text = DLLSessao.TraduzPalavra("Bloqueado", False, False)
        lblSTATUS_ACESSO.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Runs from cboNOME_SelectedIndexChanged just before CarregaDados, and only when a person is
    ''' actually selected.
    ''' </summary>
    Private Sub Carrega_foto()
        Dim objPessoasDll As New Galnelia.Academia.Pessoas(DLLSessao)
        Dim outConsultas As New Galnelia.Comum.Consultas(DLLSessao)

        Dim dt As DataTable
        Dim id As Integer
        Dim ex As Exception

        ' SelectedValue must convert to Integer. A missing value gives 0, and the queries below
        ' then look up id 0.
        id = CInt(cboNOME.SelectedValue)

        ' Any failure loading the photo or the identifier is swallowed. The photo and the
        ' identifier are then cleared.
        Try
            ' AbreFoto receives the same id that is converted above, together with a fixed second
            ' argument of 1.
            imgFOTO.Image = objPessoasDll.AbreFoto(CInt(cboNOME.SelectedValue), 1)

            ' The identifier is read by id from the pessoas table.
            dt = outConsultas.RetornaTabela("select n_identificador from pessoas where id = " & id.ToString, 0, False)
            Try
                ' With no row or a null identifier the text box is cleared.
                If dt.Rows.Count > 0 AndAlso dt.Rows(0)("n_identificador") IsNot DBNull.Value Then
                    txtN_IDENTIFICADOR.Text = dt.Rows(0)("n_identificador").ToString
                Else
                    txtN_IDENTIFICADOR.Text = ""
                End If
            Finally
                ' Disposal runs even when filling the text box fails. The outer Catch then clears
                ' both the photo and the identifier.
                If dt IsNot Nothing Then dt.Dispose()
            End Try

        Catch ex
            imgFOTO.Image = Nothing
            txtN_IDENTIFICADOR.Text = ""
        End Try

        ' Runs after the Try, so the picture is redrawn even when loading failed.
        imgFOTO.Refresh()
    End Sub

    ''' <summary>
    ''' True enables all six links and False disables them, despite the name.
    ''' </summary>
    Private Sub BloqueiaLinks(ByVal acao As Boolean)
        lnkINCLUIR.Enabled = acao
        lnkALTERAR.Enabled = acao
        lnkEXCLUIR.Enabled = acao
        lnkINC_PARCELA.Enabled = acao
        lnkGERAR_BOLETOS.Enabled = acao
        lnkPARCELAR_CONTA.Enabled = acao
    End Sub

#End Region

End Class
