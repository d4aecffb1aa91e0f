' Sets up the agenda form before its first list is shown. On load, Ajusta_Tela lays out the
' panels, fills in a default date range, builds the in-memory people tables, reads the user's
' include and alter permissions and names up to five optional filters from configuration.
' Enche_Combos then fills the company, classification, status and filter combos, each headed by an
' id-0 "all" row. The ListarAtrasados flag, if set before loading, shows the overdue list instead
' of a normal refresh. A single calendar control serves several date fields, and its Tag records
' which field receives the picked date.
Imports Galnelia.Comum

Partial Public Class frmAGENDA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only in frmAGENDA_Load, so it must be set before the form loads to have any effect.
    ''' </summary>
    WriteOnly Property ListarAtrasados() As Boolean
        Set(ByVal value As Boolean)
            lista_atrasados = value
        End Set
    End Property

    Private Sub frmAGENDA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Must run before Enche_Combos, because the filter label texts set here decide which filter
    ''' combos Enche_Combos loads.
    ''' </summary>
    Private Sub Ajusta_Tela()
        CentralizaObjeto(pnlVAZIO, Me)
        CentralizaObjeto(pnlRELACIONADOS, Me)
        CentralizaObjeto(pnlAGENDA, Me)
        CentralizaObjeto(pnlFILTROS, Me)

        Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, ToolTip, False, False)

        'PREENCHE DATA
        If Not IsDate(mskDATA_INI.Text) Then
            Dim Agora As Date = Now
            Agora = Agora.AddMonths(-1)
            mskDATA_INI.Text = Agora.ToString("dd/MM/yyyy")
            Agora = Agora.AddMonths(2)
            mskDATA_FIM.Text = Agora.ToString("dd/MM/yyyy")
        End If

        'DADOS PARA A TABELA DE PESSOAS - COMBO E GRID
        dtPESSOAS.Columns.Add("id", GetType(Integer))
        dtPESSOAS.Columns.Add("nome", GetType(String))
        dtRELAC.Columns.Add("id", GetType(Integer))
        dtRELAC.Columns.Add("folha", GetType(String))
        dtRELAC.Columns.Add("nome", GetType(String))
        dtRELAC.Columns.Add("telefone", GetType(String))

        PreparaComboPessoas()
        ' The table must have its columns before binding, because the width and header lines index
        ' grid columns 1 to 3, which are folha, nome and telefone in the order added above.
        dgvENVOLVIDOS.DataSource = dtRELAC
        dgvENVOLVIDOS.Columns(1).Width = 121
        dgvENVOLVIDOS.Columns(2).Width = 258
        dgvENVOLVIDOS.Columns(3).Width = 196
        ' The header uses the configured field name, with "Nº Provisório" as the fallback label,
        ' then translated.
        dgvENVOLVIDOS.Columns(1).HeaderText = DLLSessao.TraduzPalavra(DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório"), False, False)
        dgvENVOLVIDOS.Columns(2).HeaderText = DLLSessao.TraduzPalavra("Nome", False, False)
        dgvENVOLVIDOS.Columns(3).HeaderText = DLLSessao.TraduzPalavra("Telefone", False, False)
        ' The id column stays in the bound data but is hidden and shrunk to its minimum width.
        dgvENVOLVIDOS.Columns("id").Visible = False
        dgvENVOLVIDOS.Columns("id").Width = dgvENVOLVIDOS.Columns("id").MinimumWidth

        ListaPessoas()

        'combobox
        Dim drNOVA As DataRow = dtPESSOAS.NewRow
        drNOVA.Item("id") = 0
        drNOVA.Item("nome") = DLLSessao.TraduzPalavra("Todas", False, False)
        dtPESSOAS.Rows.InsertAt(drNOVA, 0)
        cboNOME.SelectedIndex = 0

        Dim Restricao As New RestricoesCadastros(DLLSessao)
        ' VerificaRestricaoCadastro reports a restriction, so its result is negated. pode_incluir
        ' is later read by HabilitaLinks.
        pode_incluir = Not Restricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Agenda, Comum.RestricoesCadastros.TiposAcao.Incluir)
        pode_alterar = Not Restricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Agenda, Comum.RestricoesCadastros.TiposAcao.Alterar)

        txtDataConcluido.Text = "(" & DLLSessao.TraduzPalavra("Pendente", False, False) & ")"

        ' An empty configured name hides that filter's combo, and Enche_Combos then skips its
        ' query.
        lblFILTRO1.Text = DLLSessao.LerConfig("Nome_Filtro1")
        If String.IsNullOrEmpty(lblFILTRO1.Text) Then cboFILTRO1.Visible = False
        lblFILTRO2.Text = DLLSessao.LerConfig("Nome_Filtro2")
        If String.IsNullOrEmpty(lblFILTRO2.Text) Then cboFILTRO2.Visible = False
        lblFILTRO3.Text = DLLSessao.LerConfig("Nome_Filtro3")
        If String.IsNullOrEmpty(lblFILTRO3.Text) Then cboFILTRO3.Visible = False
        lblFILTRO4.Text = DLLSessao.LerConfig("Nome_Filtro4")
        If String.IsNullOrEmpty(lblFILTRO4.Text) Then cboFILTRO4.Visible = False
        lblFILTRO5.Text = DLLSessao.LerConfig("Nome_Filtro5")
        If String.IsNullOrEmpty(lblFILTRO5.Text) Then cboFILTRO5.Visible = False
        ' Height follows the highest named filter: filter 5 gives 341, filter 3 or 4 gives 291,
        ' filter 1 or 2 gives 242, none gives 190. For example, naming only filters 1 and 4 gives
        ' 291.
        If lblFILTRO5.Text <> "" Then
            pnlFILTROS.Height = 341
        ElseIf lblFILTRO4.Text <> "" Or lblFILTRO3.Text <> "" Then
            pnlFILTROS.Height = 291
        ElseIf lblFILTRO2.Text <> "" Or lblFILTRO1.Text <> "" Then
            pnlFILTROS.Height = 242
        Else
            pnlFILTROS.Height = 190
        End If
    End Sub

    Private Sub frmAGENDA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
        Enche_Combos()

        ' The refresh handler is called directly with Nothing for sender and e, so it must not
        ' depend on either.
        If lista_atrasados Then
            ListaDT_A_Atrasar()
        Else
            btnATUALIZAR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub Enche_Combos()
        Dim dr As DataRow
        Dim SQL, Restric As String
        Dim Usuario As New Usuarios(DLLSessao)
        Dim Tabelas As New Consultas(DLLSessao)
        Dim DT As DataTable

        ' Restric is appended verbatim after "where id in", so it must already be a parenthesised
        ' id list. An empty string leaves the query unfiltered.
        Restric = Usuario.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
        SQL = ""
        If Restric <> "" Then SQL = " where id in " & Restric
        DT = Tabelas.RetornaTabela("select id, nome from empresas" & SQL & " order by nome", 0, False)
        dr = DT.NewRow
        dr.Item("id") = 0
        dr.Item("nome") = DLLSessao.TraduzPalavra("Todos", False, False)
        DT.Rows.InsertAt(dr, 0)
        cboEMPRESA.DataSource = DT
        ' DisplayMember and ValueMember are set after DataSource, and selection follows only once
        ' all three are in place.
        cboEMPRESA.DisplayMember = "nome"
        cboEMPRESA.ValueMember = "id"
        If cboEMPRESA.Items.Count > 0 Then cboEMPRESA.SelectedIndex = 0

        Restric = Usuario.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        SQL = ""
        If Restric <> "" Then SQL = " where id in " & Restric
        DT = Tabelas.RetornaTabela("select id, descricao from classificacoes" & SQL & " order by descricao", 0, False)
        dr = DT.NewRow
        dr.Item("id") = 0
        dr.Item("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
        DT.Rows.InsertAt(dr, 0)
        cboCLASSIF.DataSource = DT
        cboCLASSIF.DisplayMember = "descricao"
        cboCLASSIF.ValueMember = "id"
        If cboCLASSIF.Items.Count > 0 Then cboCLASSIF.SelectedIndex = 0

        ' Items are cleared before binding, because a combo cannot have both a DataSource and
        ' manually added items.
        cboSTATUS_AGENDA.Items.Clear()
        DT = New DataTable
        DT.Columns.Add("id", GetType(Integer))
        DT.Columns.Add("nome", GetType(String))
        ' Status ids are the integer values of StatusAgenda, so SelectedValue must be set with the
        ' same CInt conversion to match.
        DT.Rows.Add(CInt(StatusAgenda.Todas), DLLSessao.TraduzPalavra("Todas", False, False))
        DT.Rows.Add(CInt(StatusAgenda.AVencer), DLLSessao.TraduzPalavra("A vencer", False, False))
        DT.Rows.Add(CInt(StatusAgenda.EmAtraso), DLLSessao.TraduzPalavra("Atrasadas", False, False))
        DT.Rows.Add(CInt(StatusAgenda.Concluido), DLLSessao.TraduzPalavra("Concluídas", False, False))
        cboSTATUS_AGENDA.DataSource = DT
        cboSTATUS_AGENDA.DisplayMember = "nome"
        cboSTATUS_AGENDA.ValueMember = "id"
        cboSTATUS_AGENDA.SelectedValue = CInt(StatusAgenda.Todas)

        ' Filter tables load only for filters that have a configured name, keeping these combos in
        ' step with the visibility set in Ajusta_Tela.
        If Not String.IsNullOrEmpty(lblFILTRO1.Text) Then
            DT = Tabelas.RetornaTabela("select id, descricao from filtro1 order by descricao", 0, False)
            dr = DT.NewRow
            dr.Item("id") = 0
            dr.Item("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            DT.Rows.InsertAt(dr, 0)
            cboFILTRO1.DataSource = DT
            cboFILTRO1.DisplayMember = "descricao"
            cboFILTRO1.ValueMember = "id"
            If cboFILTRO1.Items.Count > 0 Then cboFILTRO1.SelectedIndex = 0
        End If

        If Not String.IsNullOrEmpty(lblFILTRO2.Text) Then
            DT = Tabelas.RetornaTabela("select id, descricao from filtro2 order by descricao", 0, False)
            dr = DT.NewRow
            dr.Item("id") = 0
            dr.Item("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            DT.Rows.InsertAt(dr, 0)
            cboFILTRO2.DataSource = DT
            cboFILTRO2.DisplayMember = "descricao"
            cboFILTRO2.ValueMember = "id"
            If cboFILTRO2.Items.Count > 0 Then cboFILTRO2.SelectedIndex = 0
        End If

        If Not String.IsNullOrEmpty(lblFILTRO3.Text) Then
            DT = Tabelas.RetornaTabela("select id, descricao from filtro3 order by descricao", 0, False)
            dr = DT.NewRow
            dr.Item("id") = 0
            dr.Item("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            DT.Rows.InsertAt(dr, 0)
            cboFILTRO3.DataSource = DT
            cboFILTRO3.DisplayMember = "descricao"
            cboFILTRO3.ValueMember = "id"
            If cboFILTRO3.Items.Count > 0 Then cboFILTRO3.SelectedIndex = 0
        End If

        If Not String.IsNullOrEmpty(lblFILTRO4.Text) Then
            DT = Tabelas.RetornaTabela("select id, descricao from filtro4 order by descricao", 0, False)
            dr = DT.NewRow
            dr.Item("id") = 0
            dr.Item("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            DT.Rows.InsertAt(dr, 0)
            cboFILTRO4.DataSource = DT
            cboFILTRO4.DisplayMember = "descricao"
            cboFILTRO4.ValueMember = "id"
            If cboFILTRO4.Items.Count > 0 Then cboFILTRO4.SelectedIndex = 0
        End If

        If Not String.IsNullOrEmpty(lblFILTRO5.Text) Then
            DT = Tabelas.RetornaTabela("select id, descricao from filtro5 order by descricao", 0, False)
            dr = DT.NewRow
            dr.Item("id") = 0
            dr.Item("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
            DT.Rows.InsertAt(dr, 0)
            cboFILTRO5.DataSource = DT
            cboFILTRO5.DisplayMember = "descricao"
            cboFILTRO5.ValueMember = "id"
            If cboFILTRO5.Items.Count > 0 Then cboFILTRO5.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnDATA_INI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        ' The shared calendar is placed under the start field and tagged "ini", so mc_DateSelected
        ' knows which box to fill.
        mc.Top = 76
        mc.Left = 108
        mc.Tag = "ini"
        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        ' Same as the start button, but placed under the end field and tagged "fim".
        mc.Top = 76
        mc.Left = 255
        mc.Tag = "fim"
        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub mc_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' The Tag chooses the target box, and only SelectionStart is used. An unmatched tag writes
        ' nothing but still hides the calendar. A Tag never assigned would make ToString throw.
        Select Case mc.Tag.ToString
            Case "ini"
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "data_ag"
                mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        mc.Visible = False
    End Sub

    ''' <summary>
    ''' The include link is also gated by pode_incluir even when Habilita is True. The alter and
    ''' delete links follow Habilita alone.
    ''' </summary>
    Private Sub HabilitaLinks(ByVal Habilita As Boolean)
        lnkALTERAR.Enabled = Habilita
        lnkINCLUIR.Enabled = Habilita
        lnkEXCLUIR.Enabled = Habilita
        If Not pode_incluir Then lnkINCLUIR.Enabled = False
    End Sub
End Class
