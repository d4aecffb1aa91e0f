' Collects filters for three product reports (price list, stock, stock flow) and shows the chosen
' one with Stimulsoft. On load the combos are filled from database queries and fixed lists, and
' the report-type combo decides whether the date range and user filters are active. One calendar
' control is shared by both date fields, and its Tag records which field it will fill. The OK
' button validates the dates, copies every selection into a filter structure, and fetches the
' report data. It then loads the matching report template from resources, binds the data and sets
' the subtitle before showing the report.
Imports Galnelia.Comum.modPUBLICO
Imports Stimulsoft.Report

Public Class frmREL_PRODUTOS

#Region "DECLARAÇÕES"

    ''' <summary>
    ''' Forces a full garbage collection once the form has closed.
    ''' </summary>
    Private Sub frmREL_PRODUTOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Translation runs before the combos are filled. The combos receive their texts through
    ''' separate TraduzPalavra calls.
    ''' </summary>
    Private Sub frmREL_PRODUTOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()
        EncheCombos()
    End Sub

#End Region

#Region "ROTINAS"

    Private Sub AjustaTela()
        Me.Location = New Point(10, 10)

        DLLSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

    ''' <summary>
    ''' Each database list gets an extra row with id 0 at the top. Choosing it passes 0 as the
    ''' selected value, for example ProdutoID = 0.
    ''' </summary>
    Private Sub EncheCombos()
        Dim Consultas As New Comum.Consultas(DLLSessao)
        Dim row As DataRow
        Dim dta As DataTable

        ' Tipo do relatório
        cboTIPO_RELATORIO.DataSource = New String() _
            {
                DLLSessao.TraduzPalavra("Lista de Preços", False, False), _
                DLLSessao.TraduzPalavra("Estoque", False, False), _
                DLLSessao.TraduzPalavra("Fluxo de Estoque", False, False)
            }
        ' The order of these three entries matters. Index 2 enables the date fields, and
        ' btnOK_Click picks the data method and template by the same index.
        cboTIPO_RELATORIO.SelectedIndex = 0

        ' Tipo Produto
        dta = Consultas.RetornaTabela("select id, descricao from produtos_tipos order by descricao", 0, False)

        ' Inclui o registro todos
        row = dta.NewRow
        row("id") = 0
        row("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
        dta.Rows.InsertAt(row, 0)

        cboTIPO_PRODUTO.DataSource = dta
        cboTIPO_PRODUTO.DisplayMember = "descricao"
        cboTIPO_PRODUTO.ValueMember = "id"
        cboTIPO_PRODUTO.SelectedIndex = 0

        ' Produtos
        dta = Consultas.RetornaTabela("select id, descricao from produtos order by descricao", 0, False)

        ' Inclui o registro todos
        row = dta.NewRow
        row("id") = 0
        row("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
        dta.Rows.InsertAt(row, 0)

        cboPRODUTO.DataSource = dta
        cboPRODUTO.DisplayMember = "descricao"
        cboPRODUTO.ValueMember = "id"
        cboPRODUTO.SelectedIndex = 0

        ' Operador do preço e estoque
        dta = New DataTable
        ' Ids 0, 1 and 2 are later cast to ConsumoTipoOperador, so they must match that
        ' enumeration's values.
        dta.Columns.Add("id", GetType(Byte))
        dta.Columns.Add("descricao", GetType(String))

        dta.Rows.Add(CType(0, Byte), DLLSessao.TraduzPalavra("Igual", False, False))
        dta.Rows.Add(CType(1, Byte), DLLSessao.TraduzPalavra("Menor ou Igual", False, False))
        dta.Rows.Add(CType(2, Byte), DLLSessao.TraduzPalavra("Maior ou Igual", False, False))

        ' Each operator combo is bound to its own copy. Two combos bound to one DataTable on the
        ' same form share a binding position, so changing one would change the other.
        cboPRECO_OPERADOR.DataSource = dta.Copy
        cboPRECO_OPERADOR.DisplayMember = "descricao"
        cboPRECO_OPERADOR.ValueMember = "id"
        cboPRECO_OPERADOR.SelectedIndex = 0

        cboESTOQUE_OPERADOR.DataSource = dta.Copy
        cboESTOQUE_OPERADOR.DisplayMember = "descricao"
        cboESTOQUE_OPERADOR.ValueMember = "id"
        cboESTOQUE_OPERADOR.SelectedIndex = 0

        ' Usuário
        dta = Consultas.RetornaTabela("select id, nome from usuarios where id > 1 order by nome", 0, False)

        ' Inclui o registro todos
        row = dta.NewRow
        row("id") = 0
        row("nome") = DLLSessao.TraduzPalavra("Todos", False, False)
        dta.Rows.InsertAt(row, 0)

        cboUSUARIO.DataSource = dta
        cboUSUARIO.DisplayMember = "nome"
        cboUSUARIO.ValueMember = "id"
        cboUSUARIO.SelectedIndex = 0

        ' Ordenação
        dta = New DataTable
        ' Ids 0 and 1 are cast to ConsumoTipoOrdem in btnOK_Click.
        dta.Columns.Add("id", GetType(Byte))
        dta.Columns.Add("descricao", GetType(String))

        dta.Rows.Add(CType(0, Byte), DLLSessao.TraduzPalavra("Código", False, False))
        dta.Rows.Add(CType(1, Byte), DLLSessao.TraduzPalavra("Descrição", False, False))

        cboORDEM.DataSource = dta
        cboORDEM.DisplayMember = "descricao"
        cboORDEM.ValueMember = "id"
        cboORDEM.SelectedIndex = 0

    End Sub

    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        ' The shared calendar is moved next to the clicked button. The Tag then tells
        ' mc_DateSelected to write into the start-date field.
        mc.Location = New Point(226, 214)

        ' Invalid or empty text leaves the calendar on its current date instead of throwing on
        ' CDate.
        If IsDate(mskDATA_INI.Text) Then
            mc.SetDate(CDate(mskDATA_INI.Text))
        End If
        mc.BringToFront()
        mc.Tag = "ini"
        mc.Visible = True
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        mc.Location = New Point(209, 214)

        If IsDate(mskDATA_FIM.Text) Then
            mc.SetDate(CDate(mskDATA_FIM.Text))
        End If
        mc.BringToFront()
        mc.Tag = "fim"
        mc.Visible = True
    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' The Tag set by the last date button decides which field receives the chosen date,
        ' formatted as dd/MM/yyyy.
        Select Case mc.Tag.ToString
            Case "ini"
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select

        mc.Visible = False
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub cboTIPO_RELATORIO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_RELATORIO.SelectedIndexChanged
        ' Only the stock-flow report uses the date range and the user filter. For the other types
        ' those fields are disabled and cleared, so ConsisteDados skips them and btnOK_Click sends
        ' no dates.
        If cboTIPO_RELATORIO.SelectedIndex = 2 Then
            mskDATA_INI.Enabled = True
            btnDATA_INI.Enabled = True
            mskDATA_FIM.Enabled = True
            btnDATA_FIM.Enabled = True
            cboUSUARIO.Enabled = True
        Else
            mskDATA_INI.Enabled = False
            mskDATA_INI.Text = ""
            btnDATA_INI.Enabled = False
            mskDATA_FIM.Enabled = False
            mskDATA_FIM.Text = ""
            btnDATA_FIM.Enabled = False
            cboUSUARIO.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Lets other code open this form straight on the stock-flow report for one product. Setting
    ''' index 2 enables the date fields through the change handler, and the product is then selected
    ''' by its id.
    ''' </summary>
    Public Sub InformaProdutoFluxoEstoque(ByVal ProdutoID As Integer)
        cboTIPO_RELATORIO.SelectedIndex = 2
        modPRINCIPAL.Procura_Item_Combo(Me.cboPRODUTO, ProdutoID.ToString)
    End Sub

    Private Sub txtPRECO_VALOR_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRECO_VALOR.LostFocus
        If Not String.IsNullOrEmpty(txtPRECO_VALOR.Text) Then
            ' Normalizes the decimal separator when the field loses focus, so Double.TryParse in
            ' btnOK_Click reads the converted text.
            txtPRECO_VALOR.Text = Comum.modPUBLICO.AcertaSeparador(txtPRECO_VALOR.Text)
        End If
    End Sub

    Private Sub txtESTOQUE_VALOR_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtESTOQUE_VALOR.LostFocus
        If Not String.IsNullOrEmpty(txtESTOQUE_VALOR.Text) Then
            txtESTOQUE_VALOR.Text = Comum.modPUBLICO.AcertaSeparador(txtESTOQUE_VALOR.Text)
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: start date, end date, then range, and the first failure focuses its
    ''' field. Equal dates pass, because only an end before the start is rejected; 05/03/2024 to
    ''' 05/03/2024 is accepted.
    ''' </summary>
    Private Function ConsisteDados() As Boolean
        If mskDATA_INI.Enabled Then
            If Not IsDate(mskDATA_INI.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha a data inicial corretamente", False, False), MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
                Return False
            End If

            If Not IsDate(mskDATA_FIM.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha a data final corretamente", False, False), MsgBoxStyle.Exclamation)
                mskDATA_FIM.Focus()
                Return False
            End If

            If CDate(mskDATA_FIM.Text) < CDate(mskDATA_INI.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("A data inicial deve ser menor que a data final", False, False), MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not ConsisteDados() Then
            Exit Sub
        End If

        Dim Relatorio As New Academia.Relatorios(DLLSessao)
        Dim Dados As New Academia.Relatorios.stuRELATORIO
        Dim Filtros As New Academia.Relatorios.stuFILTROS_CONSUMO

        Filtros.TipoProdutoNome = cboTIPO_PRODUTO.Text
        Filtros.TipoProdutoID = CInt(cboTIPO_PRODUTO.SelectedValue)
        Filtros.ProdutoNome = cboPRODUTO.Text
        Filtros.ProdutoID = CInt(cboPRODUTO.SelectedValue)

        ' An empty price field sends Double.MinValue and leaves the operator at its default. Text
        ' that fails to parse makes TryParse store 0, so "abc" becomes a price of 0 with the
        ' chosen operator.
        If Not String.IsNullOrEmpty(txtPRECO_VALOR.Text) Then
            Double.TryParse(txtPRECO_VALOR.Text, Filtros.Preco)
            Filtros.PrecoOperador = CType(CByte(cboPRECO_OPERADOR.SelectedValue), Academia.Relatorios.ConsumoTipoOperador)
        Else
            Filtros.Preco = Double.MinValue
        End If

        If Not String.IsNullOrEmpty(txtESTOQUE_VALOR.Text) Then
            Double.TryParse(txtESTOQUE_VALOR.Text, Filtros.Estoque)
            Filtros.EstoqueOperador = CType(CByte(cboESTOQUE_OPERADOR.SelectedValue), Academia.Relatorios.ConsumoTipoOperador)
        Else
            Filtros.Estoque = Double.MinValue
        End If

        ' The dates are only copied when the fields are enabled. ConsisteDados has already
        ' confirmed that both texts parse, so CDate does not throw here.
        If mskDATA_INI.Enabled Then
            Filtros.FluxoEstoqueDataIni = CDate(mskDATA_INI.Text)
            Filtros.FluxoEstoqueDataFim = CDate(mskDATA_FIM.Text)
        End If

        ' The user filter is filled for every report type, even while its combo is disabled.
        Filtros.FluxoEstoqueUsuarioCriacaoNome = cboUSUARIO.Text
        Filtros.FluxoEstoqueUsuarioCriacaoID = CInt(cboUSUARIO.SelectedValue)

        Filtros.SomenteProdutosParaReposicao = chkSOMENTE_REPOSICAO.Checked
        Filtros.Ordenacao = CType(CByte(cboORDEM.SelectedValue), Academia.Relatorios.ConsumoTipoOrdem)

        ' Disabling OK prevents a second report from starting while this one is being built and
        ' shown.
        btnOK.Enabled = False

        Using rel As New StiReport
            ' Each report type pairs its own data method with its own template resource. Adding a
            ' type means extending the combo list and this Select Case together.
            Select Case cboTIPO_RELATORIO.SelectedIndex
                Case 0 ' Lista de Preço
                    Dados = Relatorio.DtRelConsumoListaPrecos(Filtros)
                    rel.Load(My.Resources.rel_consumo_lista_precos)
                Case 1 ' Estoque
                    Dados = Relatorio.DtRelConsumoEstoque(Filtros)
                    rel.Load(My.Resources.rel_consumo_estoque)
                Case 2 'Fluxo de Estoque
                    Dados = Relatorio.DtRelConsumoFluxoEstoque(Filtros)
                    rel.Load(My.Resources.rel_consumo_fluxo_de_estoque)
            End Select

            ' The data is registered under the name "datatable". Synchronize then rebuilds the
            ' report dictionary before the SubTitulo variable is looked up and set.
            rel.RegData("datatable", Dados.DT)
            rel.Dictionary.Synchronize()
            rel.Dictionary.Variables("SubTitulo").Value = Dados.Subtitulo

            ' Logo, application path and program name are applied first. Translation then runs on
            ' the configured report before it is shown.
            ConfiguraRelatorio(rel, Dados.Logo, DLLSessao.CaminhoApp, NomePrograma, False)
            TraduzRelatorio(rel, DLLSessao)
            rel.Show(True)
        End Using
        btnOK.Enabled = True
    End Sub

#End Region


End Class
