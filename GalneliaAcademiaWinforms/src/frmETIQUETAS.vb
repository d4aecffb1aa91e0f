' Collects a list of people and prints labels for them through a Stimulsoft report. On load the
' form builds an in-memory DataTable bound to the grid and fills the classification, class and
' layout combos. A pop-up panel adds people one at a time, by classification or by class, and each
' query result is merged into the table while skipping ids already present. Printing checks the
' start position, the layout and that the list is not empty, then hands the collected ids to
' ConfigEtiquetas to build the print table and configure the report. The layout combo is reloaded
' after the configuration dialog closes and keeps its previous choice when that layout still
' exists.
Imports System.Text
Imports Stimulsoft.Report
Imports Galnelia.Academia

Partial Public Class frmETIQUETAS
    ''' <summary>
    ''' Holds the people chosen for printing. It is the grid's data source, so adding or removing
    ''' rows here updates the grid directly. It is created in AjustaTela, so every handler that uses
    ''' it depends on the form having loaded.
    ''' </summary>
    Private dtPESSOAS As DataTable

    Private Sub frmETIQUETAS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmETIQUETAS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' AjustaTela creates dtPESSOAS, which the add, remove and print handlers all rely on.
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub lnkCONFIGURAR_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCONFIGURAR.LinkClicked
        Dim frmCONFIG As frmETIQUETAS_CONFIG

        frmCONFIG = New frmETIQUETAS_CONFIG
        frmCONFIG.ShowDialog()
        ' ShowDialog does not dispose the form on close, so it is disposed here explicitly.
        frmCONFIG.Dispose()

        ' Rebinds the layout list so the combo reflects any change made in the configuration
        ' dialog.
        EncheComboLayouts()
    End Sub

    Private Sub AjustaTela()
        Me.Location = New Point(10, 10)

        DLLSessao.TraduzTela(Me, ToolTip1, False, False)

        dtPESSOAS = New DataTable()

        With dtPESSOAS.Columns
            .Add("id", GetType(Int32))
            .Add("n_identificador", GetType(String))
            .Add("n_folha", GetType(String))
            .Add("nome", GetType(String))
            .Add("classificacao", GetType(String))
        End With

        ' Binding generates one grid column per table column, so the lines below can address grid
        ' columns by table name. The hidden id column is still read when rows are removed.
        dgvGRADE.DataSource = dtPESSOAS
        dgvGRADE.Columns("id").Visible = False

        dgvGRADE.Columns("n_identificador").HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
        ' The grid width minus 30 is split into six integer shares. Each number column gets one
        ' share, and name and classification get two each. For example, a width of 630 gives 600 \
        ' 6 = 100, so the widths are 100, 100, 200 and 200.
        dgvGRADE.Columns("n_identificador").Width = (dgvGRADE.Width - 30) \ 6

        dgvGRADE.Columns("n_folha").HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")
        dgvGRADE.Columns("n_folha").Width = (dgvGRADE.Width - 30) \ 6

        dgvGRADE.Columns("nome").HeaderText = DLLSessao.TraduzPalavra("Nome", False, False)
        dgvGRADE.Columns("nome").Width = ((dgvGRADE.Width - 30) \ 6) * 2

        dgvGRADE.Columns("classificacao").HeaderText = DLLSessao.TraduzPalavra("Classificação", False, False)
        dgvGRADE.Columns("classificacao").Width = ((dgvGRADE.Width - 30) \ 6) * 2
    End Sub

    Private Sub EncheCombos()
        Dim clsCONSULTAS As Comum.Consultas
        Dim clsUSUARIOS As Comum.Usuarios
        Dim Restricao As String

        clsCONSULTAS = New Comum.Consultas(DLLSessao)
        clsUSUARIOS = New Comum.Usuarios(DLLSessao)

        ' The restriction is appended as "where id in" plus this text, so it must already be an
        ' SQL list. When it is empty, every classification is listed.
        Restricao = clsUSUARIOS.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)

        If Restricao.Length > 0 Then Restricao = " where id in " + Restricao

        cboCLASSIFICACAO.DataSource = clsCONSULTAS.RetornaTabela("select id, descricao from classificacoes" & Restricao & " order by descricao", 0, False)
        cboCLASSIFICACAO.DisplayMember = "descricao"
        cboCLASSIFICACAO.ValueMember = "id"
        ' The first item is selected only when the list has rows, because SelectedIndex 0 is out
        ' of range on an empty combo.
        If cboCLASSIFICACAO.Items.Count > 0 Then cboCLASSIFICACAO.SelectedIndex = 0

        cboTURMA.DataSource = clsCONSULTAS.RetornaTabela("select id, nome from turmas order by nome", 0, False)
        cboTURMA.DisplayMember = "nome"
        cboTURMA.ValueMember = "id"
        If cboTURMA.Items.Count > 0 Then cboTURMA.SelectedIndex = 0

        EncheComboLayouts()
    End Sub

    Private Sub EncheComboLayouts()
        Dim clsCONSULTAS As Comum.Consultas
        Dim Sel As Integer

        clsCONSULTAS = New Comum.Consultas(DLLSessao)

        Sel = 0
        ' Remembers the current layout id, because assigning a new DataSource resets the
        ' selection.
        If cboLAYOUT.SelectedIndex > -1 Then Sel = CInt(cboLAYOUT.SelectedValue)

        cboLAYOUT.DisplayMember = "nome"
        cboLAYOUT.ValueMember = "id"
        cboLAYOUT.DataSource = clsCONSULTAS.RetornaTabela("select id, nome from etiquetas order by nome", 0, False)

        ' Tries to reselect the previously chosen layout by its id.
        If Sel > 0 Then Procura_Item_Combo(cboLAYOUT, Sel.ToString)

        ' Falls back to the first layout when nothing was selected before or the earlier layout no
        ' longer exists.
        If cboLAYOUT.Items.Count > 0 And cboLAYOUT.SelectedIndex = -1 Then
            cboLAYOUT.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnFECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Function ConsisteDados() As Boolean
        ' AndAlso makes CInt run only on numeric text. As a result, "", "abc", "0" and "-3" are
        ' all rejected.
        If Not (IsNumeric(txtINICIAR.Text) AndAlso CInt(txtINICIAR.Text) > 0) Then
            MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Iniciar na etiqueta", False, False) & "' " & DLLSessao.TraduzPalavra("deve ser maior do que zero", False, False), MsgBoxStyle.Exclamation)
            txtINICIAR.Focus()
            Return False
        End If

        If cboLAYOUT.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione um", False, False) & " '" & DLLSessao.TraduzPalavra("Layout", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            cboLAYOUT.Focus()
            Return False
        End If

        If dtPESSOAS.Rows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione uma", False, False) & " '" & DLLSessao.TraduzPalavra("Pessoa", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
            ' Opens the add-people panel so the user can fill the empty list straight away.
            btnADICIONAR_Click(Nothing, Nothing)
            Return False
        End If

        Return True
    End Function

    Private Sub btnIMPRIMIR_Click(sender As System.Object, e As System.EventArgs) Handles btnIMPRIMIR.Click
        If Not ConsisteDados() Then Exit Sub

        Dim clsETIQUETAS As ConfigEtiquetas
        Dim listPESSOAS_ID As List(Of Integer)
        Dim dtIMPRESSAO As DataTable

        clsETIQUETAS = New ConfigEtiquetas(DLLSessao)

        listPESSOAS_ID = New List(Of Integer)
        ' Ids are passed in the order of the table rows, which is the order in which they were
        ' added.
        For Each dr As DataRow In dtPESSOAS.Rows
            listPESSOAS_ID.Add(CInt(dr("id")))
        Next

        ' The start position from txtINICIAR is passed along with the ids to build the print
        ' table.
        dtIMPRESSAO = clsETIQUETAS.MontaTabelaImpressao(listPESSOAS_ID, CInt(txtINICIAR.Text))

        ' The report template is loaded from the embedded resource on every print. Using disposes
        ' the report after Print.
        Using rel As New StiReport
            rel.Load(My.Resources.rel_etiqueta)
            ' The selected layout id determines which label configuration is applied to the
            ' report.
            clsETIQUETAS.MontaRelatorioEtiqueta(CInt(cboLAYOUT.SelectedValue), rel, dtIMPRESSAO)
            rel.Print()
        End Using
    End Sub

    Private Sub btnADICIONAR_Click(sender As System.Object, e As System.EventArgs) Handles btnADICIONAR.Click
        ' BringToFront makes the panel draw over the grid.
        pnlADICIONAR_PESSOAS.BringToFront()
        pnlADICIONAR_PESSOAS.Visible = True
    End Sub

    Private Sub frmETIQUETAS_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the add-people panel centred as the form size changes.
        CentralizaObjeto(pnlADICIONAR_PESSOAS, Me)
    End Sub

    Private Sub optPESSOA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPESSOA.CheckedChanged
        ' CheckedChanged fires for both the button being cleared and the one being set, so only
        ' the checked button acts. Each handler enables only the inputs of its own mode.
        If optPESSOA.Checked Then
            btnBUSCA.Enabled = True
            btnPESSOA_LIMPAR.Enabled = True
            cboCLASSIFICACAO.Enabled = False
            cboTURMA.Enabled = False
        End If
    End Sub

    Private Sub optCLASSIFICACAO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optCLASSIFICACAO.CheckedChanged
        If optCLASSIFICACAO.Checked Then
            btnBUSCA.Enabled = False
            btnPESSOA_LIMPAR.Enabled = False
            cboCLASSIFICACAO.Enabled = True
            cboTURMA.Enabled = False
        End If
    End Sub

    Private Sub optTURMA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optTURMA.CheckedChanged
        If optTURMA.Checked Then
            btnBUSCA.Enabled = False
            btnPESSOA_LIMPAR.Enabled = False
            cboCLASSIFICACAO.Enabled = False
            cboTURMA.Enabled = True
        End If
    End Sub

    Private Sub btnBUSCA_Click(sender As System.Object, e As System.EventArgs) Handles btnBUSCA.Click
        Dim ID As Integer
        Dim clsPESSOAS As Pessoas

        ' A result of 0 or less means no person was chosen. The id is kept in Tag, which
        ' btnADICIONAR_OK reads.
        ID = AbrePessoasProcura(False, False, 0)

        If ID > 0 Then
            clsPESSOAS = New Pessoas(DLLSessao)
            txtPESSOA.Text = clsPESSOAS.RetornaNome(ID)
            txtPESSOA.Tag = ID
        End If
    End Sub

    Private Sub btnPESSOA_LIMPAR_Click(sender As System.Object, e As System.EventArgs) Handles btnPESSOA_LIMPAR.Click
        txtPESSOA.Text = ""
        ' Clearing Tag makes the person mode report that nothing is selected.
        txtPESSOA.Tag = Nothing
    End Sub

    Private Sub btnADICIONAR_OK_Click(sender As System.Object, e As System.EventArgs) Handles btnADICIONAR_OK.Click
        ' If no option is checked, this stays empty and the query returns every person.
        Dim str_Where As String = String.Empty
        Dim Query As StringBuilder
        Dim clsCONSULTAS As Comum.Consultas

        If optPESSOA.Checked Then
            If txtPESSOA.Tag Is Nothing Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione uma", False, False) & " '" & DLLSessao.TraduzPalavra("Pessoa", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                ' The fragment is appended right after the classificacoes join. This is why the
                ' class variant can add its own join before its where clause.
                str_Where = "where p.id = " + txtPESSOA.Tag.ToString()
            End If
        ElseIf optCLASSIFICACAO.Checked Then
            If cboCLASSIFICACAO.SelectedIndex = -1 Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione uma", False, False) & " '" & DLLSessao.TraduzPalavra("Classificação", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
                cboCLASSIFICACAO.Focus()
                Exit Sub
            Else
                str_Where = "where p.classificacao_id = " + cboCLASSIFICACAO.SelectedValue.ToString()
            End If
        ElseIf optTURMA.Checked Then
            If cboTURMA.SelectedIndex = -1 Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione uma", False, False) & " '" & DLLSessao.TraduzPalavra("Turma", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
                cboTURMA.Focus()
                Exit Sub
            Else
                ' Joins pessoas_turmas so only members of the chosen class are returned.
                str_Where = "inner join pessoas_turmas pt on pt.pessoa_id = p.id where pt.turma_id = " + cboTURMA.SelectedValue.ToString()
            End If
        End If

        clsCONSULTAS = New Comum.Consultas(DLLSessao)

        Query = New StringBuilder()
        ' The selected columns match the dtPESSOAS columns by name, so IncluiPessoa can copy them
        ' directly. The inner join on classificacoes leaves out people without a matching
        ' classification.
        Query.Append("select p.id, p.n_identificador, p.n_folha, p.nome, c.descricao as classificacao ")
        Query.Append("from pessoas p ")
        Query.Append("inner join classificacoes c on c.id = p.classificacao_id ")
        Query.Append(str_Where)
        Query.Append(" order by p.nome")

        ' Each returned row is merged into the list. On a validation failure the code exits
        ' earlier, so the panel stays open then and closes only after a query.
        Using dt As DataTable = clsCONSULTAS.RetornaTabela(Query.ToString(), 0, False)
            For Each dr As DataRow In dt.Rows
                IncluiPessoa(dr)
            Next
        End Using


        pnlADICIONAR_PESSOAS.Visible = False
    End Sub

    Private Sub IncluiPessoa(dr As DataRow)
        Dim pessoaCadastrada As Boolean = False
        ' Runs a linear scan for the same id, so a person added twice, for example once alone and
        ' again through a class, appears only once.
        For Each rowIncluido As DataRow In Me.dtPESSOAS.Rows
            If CInt(rowIncluido("id")) = CInt(dr("id")) Then
                pessoaCadastrada = True
                Exit For
            End If
        Next


        If Not pessoaCadastrada Then
            Dim novoRegistro = Me.dtPESSOAS.NewRow()
            novoRegistro("id") = dr("id")
            novoRegistro("n_identificador") = dr("n_identificador")
            novoRegistro("n_folha") = dr("n_folha")
            novoRegistro("nome") = dr("nome")
            novoRegistro("classificacao") = dr("classificacao")

            Me.dtPESSOAS.Rows.Add(novoRegistro)
        End If
    End Sub

    Private Sub btnADICIONAR_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnADICIONAR_FECHAR.Click
        pnlADICIONAR_PESSOAS.Visible = False
    End Sub

    Private Sub btnREMOVER_Click(sender As System.Object, e As System.EventArgs) Handles btnREMOVER.Click
        If dgvGRADE.SelectedRows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione alguma linha para remover", False, False), MsgBoxStyle.Exclamation)
        Else

            If MsgBox(DLLSessao.TraduzPalavra("Deseja remover as linhas selecionadas?", False, False), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Dim listaId As New List(Of Integer)

                ' Ids are collected first, because removing table rows while iterating
                ' SelectedRows would change the collection being enumerated.
                For Each Row As DataGridViewRow In dgvGRADE.SelectedRows
                    listaId.Add(CInt(Row.Cells("id").Value))
                Next

                For Each id As Integer In listaId
                    RemovePessoa(id)
                Next
            End If

        End If
    End Sub

    Private Sub RemovePessoa(ID As Integer)
        ' Exit For right after Remove is required, because continuing to enumerate a modified Rows
        ' collection throws. Ids are unique thanks to IncluiPessoa, so the first match is the only
        ' one.
        For Each row As DataRow In dtPESSOAS.Rows
            If CInt(row("id")) = ID Then
                dtPESSOAS.Rows.Remove(row)
                Exit For
            End If
        Next
    End Sub
End Class
