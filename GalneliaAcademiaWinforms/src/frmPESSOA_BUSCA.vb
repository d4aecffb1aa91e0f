Imports System.Text
Imports Galnelia.Comum

''' <summary>
''' Person picker dialog: the caller sets the filter fields, shows the form, then reads PESSOA_ID
''' after it closes.
''' </summary>
Public Class frmPESSOA_BUSCA

    ''' <summary>
    ''' Stays 0 when the screen is closed without choosing anyone.
    ''' </summary>
    Public PESSOA_ID As Integer = 0
    ''' <summary>
    ''' A visitor is a person whose classification has "visitante" in its description.
    ''' </summary>
    Public SemVisitantes As Boolean
    ''' <summary>
    ''' Ignored when SemVisitantes is True, because the query checks SemVisitantes first.
    ''' </summary>
    Public SomenteVisitante As Boolean
    ''' <summary>
    ''' With 0 every classification is listed.
    ''' </summary>
    Public ClassificacaoID As Integer

    Private Sub frmPESSOA_BUSCA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmPESSOA_BUSCA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        ' The first search runs with the name box empty, so the pattern is "%%" and every person
        ' allowed by the other filters is listed.
        ProcuraPessoas()
    End Sub

    Private Sub btnPROCURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURAR.Click
        ProcuraPessoas()
        dgvGRADE.Focus()
    End Sub

    ''' <summary>
    ''' Builds the select text and its parameter values side by side, runs it, then rebinds and
    ''' formats the grid.
    ''' </summary>
    Private Sub ProcuraPessoas()
        Dim obj As New Consultas(DLLSessao)
        Dim sql As New StringBuilder
        Dim Us As New Usuarios(DLLSessao)
        Dim restricao As String
        ' Passed to each RestricaoIDs call; every name and integer value in it afterwards becomes
        ' an integer parameter of the command.
        Dim Parametros As New Dictionary(Of String, Integer)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        sql.Append("select p.id, p.n_identificador, p.nome, c.descricao as classificacao ")
        sql.Append("from pessoas p inner join classificacoes c on c.id = p.classificacao_id ")
        ' Both sides are uppercased, so the match ignores case: typing "ana" gives the pattern
        ' "%ANA%", which matches "MARIANA".
        sql.Append("where ucase(p.nome) like @pnome")

        ' The two visitor flags are exclusive here; with both False, visitors and non-visitors are
        ' both listed.
        If SemVisitantes Then
            sql.Append(" and ucase(c.descricao) not like '%VISITANTE%'")
        ElseIf SomenteVisitante Then
            sql.Append(" and ucase(c.descricao) like '%VISITANTE%'")
        End If

        If ClassificacaoID <> 0 Then
            sql.Append(" and p.classificacao_id = @pclassificacao")
        End If

        ' The same classification and company restrictions of the user as on the other screens.
        restricao = Us.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        ' Appended to the same text, so these restrictions join the earlier conditions with "and".
        sql.Append(RestricaoIDs(restricao, "p.classificacao_id", "and", Parametros))

        restricao = Us.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
        sql.Append(RestricaoIDs(restricao, "p.empresa_id", "and", Parametros))

        sql.Append(" order by p.nome")

        ' Parameters are inserted after the command is prepared, and each name used in the text
        ' must get a value.
        obj.PreparaSelectComando(sql.ToString)
        obj.Insere_Parametro("@pnome", "%" & txtNOME.Text.Trim.ToUpper & "%", Galnelia.DBA.TiposCampos.Texto)
        If ClassificacaoID <> 0 Then
            obj.Insere_Parametro("@pclassificacao", ClassificacaoID, Galnelia.DBA.TiposCampos.Inteiro)
        End If
        For Each Parametro As KeyValuePair(Of String, Integer) In Parametros
            obj.Insere_Parametro(Parametro.Key, Parametro.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Next

        ' Rebinding can rebuild the columns, so their formatting is applied again after every
        ' search.
        dgvGRADE.DataSource = obj.RetornaSelectComando()

        ' The indexes follow the order of the select: id, n_identificador, nome, classificacao.
        With dgvGRADE
            .Columns(0).Visible = False
            .Columns(1).HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            .Columns(1).Width = 110
            .Columns(2).HeaderText = "Nome"
            .Columns(2).Width = 260
            .Columns(3).HeaderText = "Classificação"
            .Columns(3).Width = 120
        End With

        DLLSessao.TraduzGrid(dgvGRADE, False)

        ' With no rows there is nothing to return, so Return is disabled.
        btnRETORNAR.Enabled = (dgvGRADE.Rows.Count > 0)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub btnRETORNAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRETORNAR.Click
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
        Else
            ' Column 0 is the hidden p.id, so the caller receives the person's id.
            PESSOA_ID = CInt(dgvGRADE.CurrentRow.Cells(0).Value)
            Me.Close()
        End If
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        ' Setting 0 here makes cancelling indistinguishable from closing without a choice.
        PESSOA_ID = 0
        Me.Close()
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' Uses the grid's current row rather than the clicked cell, so the behaviour matches the
        ' Return button.
        btnRETORNAR_Click(Nothing, Nothing)
    End Sub

    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' Enter on the grid picks the current row in the same way as Return.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            btnRETORNAR_Click(Nothing, Nothing)
        End If
    End Sub

End Class
