' A product lookup dialog lets the user pick a product either by typing its exact description or
' by browsing the products of a chosen type. On load it fills the description autocomplete list
' and the type combo, and the two option buttons switch which controls are enabled. Every search
' goes through ProcuraProdutos, which validates input, builds the SQL and stores the result in
' dtITENS. AjustaGrade binds that table to the grid for type browsing, while
' RetornaProdutosPorDescricao takes the first row directly. Callers read ProdutoID after the form
' closes, and this form only assigns it when a product is chosen.
Imports System.Text
Imports Galnelia.Comum

Public Class frmCONSUMO_BUSCA_PRODUTO

    ''' <summary>
    ''' Assigned only just before the form closes on a successful choice; otherwise it keeps
    ''' whatever value it already had.
    ''' </summary>
    Public ProdutoID As Integer = 0
    ''' <summary>
    ''' Nothing until the first query runs; a type search stopped by validation leaves the previous
    ''' result in place.
    ''' </summary>
    Private dtITENS As DataTable

#Region "Form"

    Private Sub frmCONSUMO_BUSCA_PRODUTO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONSUMO_BUSCA_PRODUTO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        EncheCombos()
    End Sub

    Private Sub EncheCombos()
        Dim obj As New Consultas(DLLSessao)
        Dim itens As New AutoCompleteStringCollection
        ' The autocomplete list holds every product description, which fits the exact-match query
        ' that the description search runs.
        Dim objTabela As DataTable = obj.RetornaTabela("select descricao from produtos order by descricao", 0, False)

        For Each item As DataRow In objTabela.Rows
            itens.Add(item("descricao").ToString)
        Next item
        Me.txtDESCRICAO.AutoCompleteCustomSource = itens

        objTabela = obj.RetornaTabela("select id, descricao from produtos_tipos order by descricao", 0, False)
        Me.cboTIPO_PRODUTO.DataSource = objTabela
        Me.cboTIPO_PRODUTO.DisplayMember = "descricao"
        Me.cboTIPO_PRODUTO.ValueMember = "id"

        ' Preselecting the first type gives SelectedValue a value whenever types exist; with no
        ' types, the type search is stopped by the validation in ProcuraProdutos.
        If Me.cboTIPO_PRODUTO.Items.Count > 0 Then
            Me.cboTIPO_PRODUTO.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' True enables the text box and the return button for description mode; False enables the
    ''' combo, grid and search button for type mode.
    ''' </summary>
    Private Sub HabilitaCampos(ByVal PorDescricao As Boolean)
        Me.txtDESCRICAO.Enabled = PorDescricao
        Me.cboTIPO_PRODUTO.Enabled = Not PorDescricao
        Me.dgvGRADE.Enabled = Not PorDescricao
        Me.btnPROCURAR.Enabled = Not PorDescricao
        Me.btnRETORNAR.Enabled = PorDescricao
    End Sub

    Private Sub optPOR_DESCRICAO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPOR_DESCRICAO.CheckedChanged
        HabilitaCampos(optPOR_DESCRICAO.Checked)
    End Sub

    Private Sub optPOR_TIPO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPOR_TIPO.CheckedChanged
        ' The check is negated so that both option handlers produce the same control state when
        ' one option turns on and the other turns off.
        HabilitaCampos(Not optPOR_TIPO.Checked)
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        btnRETORNAR_Click(Nothing, Nothing)
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnRETORNAR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnRETORNAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRETORNAR.Click
        ' In description mode the return button runs the exact-description lookup; in type mode it
        ' returns the id of the grid's current row, or beeps when there is none.
        If optPOR_DESCRICAO.Checked Then
            RetornaProdutosPorDescricao()
        ElseIf dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            ProdutoID = CInt(dgvGRADE.CurrentRow.Cells("id").Value)
            Me.Close()
        End If
    End Sub

    Private Sub btnPROCURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURAR.Click
        ProcuraProdutos()
        AjustaGrade()
    End Sub

    Private Sub ProcuraProdutos()
        Dim obj As New Consultas(DLLSessao)
        Dim sql As New StringBuilder

        ' The description text is checked in both modes, so invalid characters left in the
        ' disabled text box also block a type search.
        If obj.TestaAntiSQLInjection(Me.txtDESCRICAO.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Descrição", False, False) & "' " & _
            DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False) & vbCr & _
            MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
            Me.txtDESCRICAO.Focus()
        ElseIf optPOR_TIPO.Checked AndAlso Me.cboTIPO_PRODUTO.SelectedValue Is Nothing Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Tipo de Produto", False, False) & "' " & _
            DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            Me.cboTIPO_PRODUTO.Focus()
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The button is re-enabled after the query only in type mode, which matches
            ' HabilitaCampos keeping it disabled in description mode.
            btnPROCURAR.Enabled = False

            sql.Append("select p.id, p.codigo, p.descricao, t.descricao as tipo ")
            sql.Append("from produtos p, produtos_tipos t ")
            sql.Append("where p.tipo_produto_id = t.id")

            If optPOR_DESCRICAO.Checked Then
                ' Both sides are upper-cased for a case-insensitive exact match, and quotes are
                ' doubled, so "Barra d'água" becomes 'BARRA D''ÁGUA'.
                sql.Append(" and ucase(p.descricao) = '")
                sql.Append(Me.txtDESCRICAO.Text.ToUpper.Replace("'", "''"))
                sql.Append("'")
            Else
                sql.Append(" and p.tipo_produto_id = ")
                sql.Append(Me.cboTIPO_PRODUTO.SelectedValue.ToString)
            End If

            sql.Append(" order by p.descricao")

            dtITENS = obj.RetornaTabela(sql.ToString, 0, False)

            Me.btnPROCURAR.Enabled = Not optPOR_DESCRICAO.Checked
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub AjustaGrade()
        If dtITENS Is Nothing Then Exit Sub

        ' Return is enabled only when at least one row exists to pick.
        If dtITENS.Rows.Count = 0 Then
            Me.btnRETORNAR.Enabled = False
        Else
            Me.btnRETORNAR.Enabled = True
        End If

        dgvGRADE.DataSource = dtITENS
        dgvGRADE.Columns("id").Visible = False

        dgvGRADE.Columns("codigo").HeaderText = DLLSessao.TraduzPalavra("Código", False, False)
        dgvGRADE.Columns("codigo").Width = 100

        dgvGRADE.Columns("descricao").HeaderText = DLLSessao.TraduzPalavra("Descrição", False, False)
        ' The description column takes the grid width minus 280, so a 780-pixel grid gives it 500
        ' pixels.
        dgvGRADE.Columns("descricao").Width = dgvGRADE.Width - 280

        dgvGRADE.Columns("tipo").HeaderText = DLLSessao.TraduzPalavra("Tipo", False, False)
        dgvGRADE.Columns("tipo").Width = 150
    End Sub

    Private Sub txtDESCRICAO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDESCRICAO.KeyDown
        If e.KeyCode = Keys.Enter Then
            RetornaProdutosPorDescricao()
        End If
    End Sub

    Private Sub RetornaProdutosPorDescricao()
        ' dtITENS is cleared first because a validation stop inside ProcuraProdutos leaves it
        ' untouched. Nothing then means the search did not run, and the method exits without using
        ' a stale result.
        dtITENS = Nothing
        ProcuraProdutos()
        If dtITENS Is Nothing Then Exit Sub
        If dtITENS.Rows.Count > 0 Then
            ' When several products share the description, the first row returned is taken.
            ProdutoID = CInt(dtITENS.Rows(0).Item("id"))
            Me.Close()
        Else
            MsgBox(DLLSessao.TraduzPalavra("Produto não encontrado", False, False), MsgBoxStyle.Exclamation)
            Me.txtDESCRICAO.Focus()
        End If
    End Sub

#End Region

End Class
