' Collects filters for an overdue accounts-receivable report, validates them, gets the rows from
' Academia.Relatorios and shows them in a Stimulsoft report. On load, Enche_combos fills each
' lookup combo and adds an ID 0 "all" entry where one is needed. The OK button runs ConsisteCampos
' and then MontaRelatorio, which copies the combos' SelectedValue into a filter structure and
' builds a subtitle from the choices that are not defaults. The chosen person's ID is kept in
' txtNOME.Tag; the search button sets it and the remove button clears it. The overdue checkbox
' turns the operator and days fields on and off and resets them when it is cleared.
Imports System.Text

Public Class frmREL_CONTAS_REC_ATRASO

#Region "Variáveis"

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Returns False at the first check that fails, after showing a translated message and focusing
    ''' that control. FindStringExact gives -1 when the typed text matches no list item exactly, so
    ''' typed text that is not in the list is rejected. Only the classification, service and service
    ''' type combos are checked this way.
    ''' </summary>
    Private Function ConsisteCampos() As Boolean

        If cboCLASSIF.FindStringExact(cboCLASSIF.Text) = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Informe a classificação corretamente", False, False), MsgBoxStyle.Exclamation)
            cboCLASSIF.Focus()
            Return (False)
        End If

        If cboSERVICO.FindStringExact(cboSERVICO.Text) = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Informe o serviço corretamente", False, False), MsgBoxStyle.Exclamation)
            cboSERVICO.Focus()
            Return (False)
        End If

        If cboTIPO_SERVICO.FindStringExact(cboTIPO_SERVICO.Text) = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Informe o tipo de serviço corretamente", False, False), MsgBoxStyle.Exclamation)
            cboTIPO_SERVICO.Focus()
            Return (False)
        End If

        If chkSOMENTE_ATRASO.Checked = True Then

            ' IsNumeric is tested first so that OrElse skips CInt on text that is not a number;
            ' for example "0" is rejected and "15" passes. This check runs only while the checkbox
            ' is ticked.
            If IsNumeric(txtDIAS_ATRASO.Text) = False OrElse CInt(txtDIAS_ATRASO.Text.Trim) <= 0 Then
                MsgBox(DLLSessao.TraduzPalavra("Informe corretamente os dias em atraso", False, False), MsgBoxStyle.Exclamation)
                txtDIAS_ATRASO.Focus()
                Return (False)
            End If
        End If

        Return True

    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If ConsisteCampos() = False Then
            Exit Sub
        End If

        MontaRelatorio()

    End Sub

    ''' <summary>
    ''' Disables OK and shows the wait cursor while the report is built; both are restored only
    ''' after the report is shown.
    ''' </summary>
    Private Sub MontaRelatorio()

        btnOK.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        Dim objRel As New Academia.Relatorios(DLLSessao)
        Dim treport As Stimulsoft.Report.StiReport
        Dim Rel As Stimulsoft.Report.StiReport
        Dim Filtro As Academia.Relatorios.stuFILTRO_CONTA_RECEBER_ATRASO
        Dim Dt As DataTable
        Dim SubTitulo As New StringBuilder

        Filtro = New Academia.Relatorios.stuFILTRO_CONTA_RECEBER_ATRASO

        ' A SelectedValue of 0 is the "all" row that Enche_combos adds, so 0 reaches the filter
        ' when no specific item is chosen.
        Filtro.Classificacao = CInt(cboCLASSIF.SelectedValue)
        Filtro.Decrescente = chkDECRESCENTE.Checked

        ' Tag holds the person ID set by btnPROCURAR and is Nothing when no person is chosen; in
        ' that case Pessoa keeps its default.
        If txtNOME.Tag Is Nothing = False Then
            Filtro.Pessoa = CInt(txtNOME.Tag)
        End If

        Filtro.Servico = CInt(cboSERVICO.SelectedValue)
        Filtro.ProdutoID = CInt(cboPRODUTO.SelectedValue)
        ' The order and operator values 0 to 2 come from the tables built in Enche_combos and are
        ' cast straight to the report enums.
        Filtro.Ordenar = CType(CInt(cboORDEM.SelectedValue), Academia.Relatorios.ContasReceberAtrasoOrdem)

        Filtro.TurmaID = CInt(cboTURMA.SelectedValue)
        Filtro.TipoOperador = CType(CInt(cboOPERADOR.SelectedValue), Academia.Relatorios.TOperadorContasReceber)
        Filtro.PessoasDesligadas = chkPessoasDesligadas.Checked
        Filtro.TipoServicoID = CInt(cboTIPO_SERVICO.SelectedValue)
        Filtro.TipoProdutoID = CInt(cboTIPO_PRODUTO.SelectedValue)

        ' The checkbox handler empties this text when the box is cleared, so DiasAtraso is set
        ' only while the overdue filter is on.
        If txtDIAS_ATRASO.Text.Trim <> "" Then
            Filtro.DiasAtraso = CInt(txtDIAS_ATRASO.Text.Trim)
        End If

        Dt = objRel.DtContasReceberEmAtraso(Filtro)

        ' Each part is appended only when its filter is not a default. The " - " separator is
        ' added when any earlier part was written, which is found by repeating the earlier
        ' conditions. For example, a classification X and a turma Y with no person give
        ' "Classificação: X - Turma: Y".
        With SubTitulo

            If txtNOME.Text <> "" Then
                .Append("Pessoa: ")
                .Append(txtNOME.Text)
            End If

            If CInt(cboCLASSIF.SelectedValue) <> 0 Then
                If txtNOME.Text <> "" Then
                    .Append(" - ")
                End If
                .Append("Classificação: ")
                .Append(cboCLASSIF.Text)
            End If

            If CInt(cboTURMA.SelectedValue) <> 0 Then

                If (txtNOME.Text <> "") Or (CInt(cboCLASSIF.SelectedValue) <> 0) Then
                    .Append(" - ")
                End If

                .Append(DLLSessao.TraduzPalavra("Turma", False, False))
                .Append(": ")
                .Append(cboTURMA.Text)
            End If

            If CInt(cboSERVICO.SelectedValue) <> 0 Then

                If (txtNOME.Text <> "") Or (CInt(cboCLASSIF.SelectedValue) <> 0) Or (CInt(cboTURMA.SelectedValue) <> 0) Then
                    .Append(" - ")
                End If

                .Append("Serviço: ")
                .Append(cboSERVICO.Text)
            End If

            If CInt(cboTIPO_SERVICO.SelectedValue) <> 0 Then

                If (txtNOME.Text <> "") Or (CInt(cboCLASSIF.SelectedValue) <> 0) Or (CInt(cboTURMA.SelectedValue) <> 0) _
                  Or (CInt(cboSERVICO.SelectedValue) <> 0) Then

                    .Append(" - ")

                End If

                .Append("Tipo de Serviço: ")
                .Append(cboTIPO_SERVICO.Text)
            End If

            If txtDIAS_ATRASO.Text.Trim <> "" Then

                If (txtNOME.Text <> "") Or (CInt(cboCLASSIF.SelectedValue) <> 0) Or (CInt(cboTURMA.SelectedValue) <> 0) _
                  Or (CInt(cboSERVICO.SelectedValue) <> 0) Or (CInt(cboTIPO_SERVICO.SelectedValue) <> 0) Then

                    .Append(" - ")

                End If

                .Append("Atraso")

                ' Values 0, 1 and 2 match the "Maior que", "Menor que" and "Igual a" rows in
                ' Enche_combos; operator 1 with 10 days gives "Atraso menor que 10 dias".
                Select Case CInt(cboOPERADOR.SelectedValue)
                    Case 0
                        .Append(" maior que ")
                    Case 1
                        .Append(" menor que ")
                    Case 2
                        .Append(" igual a ")
                End Select

                .Append(txtDIAS_ATRASO.Text)
                .Append(" dias")
            End If

        End With

        ' Rel and treport refer to the same report object, so ConfiguraRelatorio works on the
        ' loaded template.
        Rel = New Stimulsoft.Report.StiReport
        treport = Rel

        ' The template must be loaded and the DataTable registered before Synchronize, because
        ' DataSources(0) is read right after it and renamed "datatable".
        treport.Load(My.Resources.rel_contas_receber_atraso)
        treport.RegData("datatable", Dt)
        treport.Dictionary.Synchronize()
        treport.Dictionary.DataSources(0).Name = "datatable"
        treport.Dictionary.DataSources(0).Alias = "datatable"
        ' The header variable uses the configurable label that also names the second order option,
        ' upper-cased, with "Nº Provisório" as the default.
        treport.Dictionary.Variables("ntitulo").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório").ToUpper

        treport.Dictionary.Variables("subtitulo").Value = SubTitulo.ToString

        ' Passes the logo returned for 1, the application path, the program name and whether the
        ' system is unregistered.
        Galnelia.Comum.modPUBLICO.ConfiguraRelatorio(Rel, (New Galnelia.Academia.Empresas(DLLSessao, False, False)).RetornaLogo(1), _
                                             DLLSessao.CaminhoApp, NomePrograma, (DLLSessao.EhSistemaRegistrado() = False))
        treport.Show()
        treport = Nothing

        MsgTestaSistemaRegistrado()
        btnOK.Enabled = True
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub Ajusta_Tela()

        Me.Top = 30
        Me.Left = 30

    End Sub

    ''' <summary>
    ''' For each database lookup the steps are: remember the current text, query the rows with a
    ''' copy of the description as a sort column, add an "all" row with ID 0 and an empty sort key,
    ''' bind, then restore the earlier text or pick index 0.
    ''' </summary>
    Private Sub Enche_combos()
        Dim objConsultas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim Dt As New DataTable
        Dim objUsuarios As New Galnelia.Comum.Usuarios(DLLSessao)
        Dim RestricoesClassif As String
        Dim Texto As String

        ' When the restriction string is not empty it is appended after "where id in", which
        ' limits the classifications listed for the current user; when it is empty no WHERE clause
        ' is added.
        RestricoesClassif = objUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)

        If RestricoesClassif <> "" Then
            RestricoesClassif = " where id in " & RestricoesClassif
        End If

        Texto = cboCLASSIF.Text
        Dt = objConsultas.RetornaTabela("SELECT ID, DESCRICAO, descricao as c FROM classificacoes" & RestricoesClassif & " ORDER BY DESCRICAO", 0, False)
        ' Sorting the view on "c" puts the empty key first, so the "all" row lands at index 0,
        ' which the SelectedIndex = 0 branches rely on.
        Dt.Rows.Add(New Object() {0, "Todas", ""})
        Dt.DefaultView.Sort = "c"
        cboCLASSIF.DataSource = Dt
        cboCLASSIF.DisplayMember = "DESCRICAO"
        cboCLASSIF.ValueMember = "ID"

        If Texto.Trim <> "" Then
            ' If the earlier text is no longer in the list, FindStringExact returns -1 and no item
            ' is left selected.
            cboCLASSIF.SelectedIndex = cboCLASSIF.FindStringExact(Texto)
        Else
            cboCLASSIF.SelectedIndex = 0
        End If

        ' Unlike the other lookups, the turma combo is always reset to its "all" row and does not
        ' restore earlier text.
        Dt = objConsultas.RetornaTabela("SELECT id, nome, nome as ordem from turmas order by nome", 0, False)
        Dt.Rows.Add(New Object() {0, DLLSessao.TraduzPalavra("Todas", False, False), ""})
        Dt.DefaultView.Sort = "ordem"
        cboTURMA.DataSource = Dt
        cboTURMA.DisplayMember = "nome"
        cboTURMA.ValueMember = "id"
        cboTURMA.SelectedIndex = 0


        'SERVIÇO

        Texto = cboSERVICO.Text
        Dt = objConsultas.RetornaTabela("SELECT ID, DESCRICAO, descricao as c FROM servicos ORDER BY DESCRICAO", 0, False)
        Dt.Rows.Add(New Object() {0, "Todos", ""})
        Dt.DefaultView.Sort = "c"
        cboSERVICO.DataSource = Dt
        cboSERVICO.DisplayMember = "DESCRICAO"
        cboSERVICO.ValueMember = "ID"

        If Texto.Trim <> "" Then
            cboSERVICO.SelectedIndex = cboSERVICO.FindStringExact(Texto)
        Else
            cboSERVICO.SelectedIndex = 0
        End If

        'TIPO DE SERVIÇO

        Texto = cboTIPO_SERVICO.Text
        Dt = objConsultas.RetornaTabela("SELECT ID, DESCRICAO, descricao as c FROM tipos_servicos ORDER BY DESCRICAO", 0, False)
        Dt.Rows.Add(New Object() {0, "Todos", ""})
        Dt.DefaultView.Sort = "c"
        Me.cboTIPO_SERVICO.DataSource = Dt
        Me.cboTIPO_SERVICO.DisplayMember = "DESCRICAO"
        Me.cboTIPO_SERVICO.ValueMember = "ID"

        If Texto.Trim <> "" Then
            cboTIPO_SERVICO.SelectedIndex = cboTIPO_SERVICO.FindStringExact(Texto)
        Else
            cboTIPO_SERVICO.SelectedIndex = 0
        End If


        'PRODUTOS

        Texto = cboPRODUTO.Text
        Dt = objConsultas.RetornaTabela("SELECT ID, DESCRICAO, descricao as c FROM produtos ORDER BY DESCRICAO", 0, False)
        Dt.Rows.Add(New Object() {0, "Todos", ""})
        Dt.DefaultView.Sort = "c"

        cboPRODUTO.DataSource = Dt
        cboPRODUTO.DisplayMember = "DESCRICAO"
        cboPRODUTO.ValueMember = "ID"

        If Texto.Trim <> "" Then
            cboPRODUTO.SelectedIndex = cboPRODUTO.FindStringExact(Texto)
        Else
            cboPRODUTO.SelectedIndex = 0
        End If

        'TIPO DE PRODUTOS

        Texto = cboTIPO_PRODUTO.Text
        Dt = objConsultas.RetornaTabela("SELECT ID, DESCRICAO, descricao as c FROM produtos_tipos ORDER BY DESCRICAO", 0, False)
        Dt.Rows.Add(New Object() {0, "Todos", ""})
        Dt.DefaultView.Sort = "c"

        cboTIPO_PRODUTO.DataSource = Dt
        cboTIPO_PRODUTO.DisplayMember = "DESCRICAO"
        cboTIPO_PRODUTO.ValueMember = "ID"

        If Texto.Trim <> "" Then
            cboTIPO_PRODUTO.SelectedIndex = cboTIPO_PRODUTO.FindStringExact(Texto)
        Else
            cboTIPO_PRODUTO.SelectedIndex = 0
        End If

        'ORDEM

        Dt = New DataTable
        ' Built in memory; the IDs 0 to 2 are cast to ContasReceberAtrasoOrdem in MontaRelatorio,
        ' so they must keep matching that enum.
        Dt.Columns.Add("id", GetType(Integer))
        Dt.Columns.Add("descricao", GetType(String))

        Dt.Rows.Add(New Object() {0, DLLSessao.TraduzPalavra("Nome", False, False)})
        Dt.Rows.Add(New Object() {1, DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")})
        Dt.Rows.Add(New Object() {2, DLLSessao.TraduzPalavra("Valor em Atraso", False, False)})
        cboORDEM.DataSource = Dt
        cboORDEM.DisplayMember = "descricao"
        cboORDEM.ValueMember = "id"
        cboORDEM.SelectedIndex = 0

        'OPERADOR

        Dt = New DataTable
        Dt.Columns.Add("id", GetType(Integer))
        Dt.Columns.Add("descricao", GetType(String))

        ' These IDs are cast to TOperadorContasReceber and also mapped to subtitle words by the
        ' Select Case in MontaRelatorio, so both places must stay in line.
        Dt.Rows.Add(New Object() {0, DLLSessao.TraduzPalavra("Maior que", False, False)})
        Dt.Rows.Add(New Object() {1, DLLSessao.TraduzPalavra("Menor que", False, False)})
        Dt.Rows.Add(New Object() {2, DLLSessao.TraduzPalavra("Igual a", False, False)})
        cboOPERADOR.DataSource = Dt
        cboOPERADOR.DisplayMember = "descricao"
        cboOPERADOR.ValueMember = "id"
        cboOPERADOR.SelectedIndex = 0

    End Sub

#End Region

#Region "Eventos"

    Private Sub frmREL_CONTAS_REC_ATRASO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor

        ' The form is positioned first and the combos are then filled before it is shown.
        Ajusta_Tela()
        Enche_combos()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnPROCURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURAR.Click

        Dim objConsultas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim Dt As New DataTable
        Dim PessID As Integer

        ' A returned ID of 0 is treated as no selection, and the current person is kept.
        PessID = AbrePessoasProcura(False, False, 0)

        If PessID <> 0 Then

            ' The name is loaded by ID; Tag and Text change only if the row exists, so an ID that
            ' is not found leaves the earlier choice in place.
            Dt = objConsultas.RetornaTabela("SELECT nome FROM pessoas WHERE id = " & PessID, 0, False)

            If Dt.Rows.Count > 0 Then
                txtNOME.Tag = PessID
                txtNOME.Text = Dt.Rows(0).Item("nome").ToString
            End If

            Dt.Dispose()

        End If

    End Sub

    Private Sub btnREMOVER_PESSOA_Click(sender As System.Object, e As System.EventArgs) Handles btnREMOVER_PESSOA.Click

        ' Clearing both Text and Tag makes MontaRelatorio skip the person filter and its part of
        ' the subtitle.
        txtNOME.Text = ""
        txtNOME.Tag = Nothing

    End Sub

    Private Sub chkSOMENTE_ATRASO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSOMENTE_ATRASO.CheckedChanged

        cboOPERADOR.Enabled = chkSOMENTE_ATRASO.Checked
        txtDIAS_ATRASO.Enabled = chkSOMENTE_ATRASO.Checked

        ' Emptying the days and resetting the operator to "Maior que" stops MontaRelatorio from
        ' setting DiasAtraso or adding overdue text to the subtitle.
        If chkSOMENTE_ATRASO.Checked = False Then
            txtDIAS_ATRASO.Text = ""
            cboOPERADOR.SelectedIndex = 0
        End If

    End Sub

#End Region

End Class
