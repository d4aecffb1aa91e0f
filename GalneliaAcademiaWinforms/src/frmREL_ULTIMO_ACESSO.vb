Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Comum.modPUBLICO
Imports Galnelia.Academia
Imports Galnelia.ControlsNet
Imports Stimulsoft.Report

Public Class frmREL_ULTIMO_ACESSO

    ''' <summary>
    ''' Matches the parameter list and return type of Relatorios.RelatorioUltimoAcesso, so the
    ''' method can be bound with AddressOf and run through BeginInvoke/EndInvoke. Any change to that
    ''' method's signature must be copied here.
    ''' </summary>
    Private Delegate Function RelatorioUltimoAcessoDelegate(ByVal empresaId As Integer, ByVal classificacaoId As Integer, ByVal filtro1Id As Integer, ByVal filtro2Id As Integer, ByVal filtro3Id As Integer, ByVal filtro4Id As Integer, ByVal filtro5Id As Integer, ByVal listaSemAcesso As Boolean, ByVal operadorUltimoAcesso As Integer, ByVal quantidadeUltimoAcesso As Nullable(Of Integer), ByVal unidadeUltimoAcesso As Integer) As Relatorios.stuRELATORIO

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub frmREL_ULTIMO_ACESSO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Forces a garbage collection each time the form closes, whatever way it is closed.
        GC.Collect()
    End Sub

    Private Sub frmREL_ULTIMO_ACESSO_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' AjustaTela must run first because EncheCombos decides which filter combos to fill by
        ' testing the label texts that AjustaTela sets.
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub AjustaTela()
        ' Counts how many filter rows above the current one were hidden. Each visible row is moved
        ' up by this count times intAlturaFiltros.
        Dim intContFiltros As Integer = 0
        Dim intAlturaFiltros As Integer = 27

        ' The screen is translated before the filter labels get their configured names, so those
        ' names are not overwritten by the translation pass.
        DLLSessao.TraduzTela(Me, Nothing)

        'Centraliza controles
        CentralizaObjeto(pnlPROCESSANDO, Me)

        'Posiciona o subTitulo
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5

        Location = New Point(10, 10)

        ' An empty configured name hides that filter's combo. The label stays visible with empty
        ' text.
        lblFILTRO1.Text = DLLSessao.LerConfig("Nome_Filtro1")
        If String.IsNullOrEmpty(lblFILTRO1.Text) Then
            cboFILTRO1.Visible = False
            intContFiltros += 1
        End If
        lblFILTRO2.Text = DLLSessao.LerConfig("Nome_Filtro2")
        If String.IsNullOrEmpty(lblFILTRO2.Text) Then
            cboFILTRO2.Visible = False
            intContFiltros += 1
        Else
            ' Example: if filters 1 and 3 are unnamed, filter 2 moves up 27 px, and filters 4 and
            ' 5 move up 54 px each. The form then shrinks by 54 px.
            lblFILTRO2.Top -= intContFiltros * intAlturaFiltros
            cboFILTRO2.Top -= intContFiltros * intAlturaFiltros
        End If
        lblFILTRO3.Text = DLLSessao.LerConfig("Nome_Filtro3")
        If String.IsNullOrEmpty(lblFILTRO3.Text) Then
            cboFILTRO3.Visible = False
            intContFiltros += 1
        Else
            lblFILTRO3.Top -= intContFiltros * intAlturaFiltros
            cboFILTRO3.Top -= intContFiltros * intAlturaFiltros
        End If
        lblFILTRO4.Text = DLLSessao.LerConfig("Nome_Filtro4")
        If String.IsNullOrEmpty(lblFILTRO4.Text) Then
            cboFILTRO4.Visible = False
            intContFiltros += 1
        Else
            lblFILTRO4.Top -= intContFiltros * intAlturaFiltros
            cboFILTRO4.Top -= intContFiltros * intAlturaFiltros
        End If
        lblFILTRO5.Text = DLLSessao.LerConfig("Nome_Filtro5")
        If String.IsNullOrEmpty(lblFILTRO5.Text) Then
            cboFILTRO5.Visible = False
            intContFiltros += 1
        Else
            lblFILTRO5.Top -= intContFiltros * intAlturaFiltros
            cboFILTRO5.Top -= intContFiltros * intAlturaFiltros
        End If
        ' Removes the vertical space left by the hidden rows, so no blank band remains at the
        ' bottom of the form.
        Me.Height -= intContFiltros * intAlturaFiltros

    End Sub

    Private Sub EncheCombos()
        Dim cAuxiliar As New Consultas(DLLSessao)
        Dim drAuxiliar As DataRow
        Dim dtDados As DataTable
        Dim strTodos, strTodas As String
        Dim cUsuarios As New Usuarios(DLLSessao)
        Dim strRestricao As String
        Dim strSQL As New StringBuilder

        strTodos = DLLSessao.TraduzPalavra("Todos")
        strTodas = DLLSessao.TraduzPalavra("Todas")

        'Empresa
        strSQL.Length = 0
        strSQL.Append("select id, nome from empresas")
        ' When the user has a restriction string, it is appended unchanged after "where id in". It
        ' must therefore already be a parenthesised id list.
        strRestricao = cUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
        If Not String.IsNullOrEmpty(strRestricao) Then
            strSQL.Append(" where id in ")
            strSQL.Append(strRestricao)
        End If
        strSQL.Append(" order by nome")
        dtDados = cAuxiliar.RetornaTabela(strSQL.ToString)
        'Inclui Todas
        drAuxiliar = dtDados.NewRow
        drAuxiliar("id") = 0
        drAuxiliar("nome") = strTodas
        ' The row is inserted at index 0, not appended, so "Todas" stays first despite the
        ' ordering by name. It is also present when the query returns no rows.
        dtDados.Rows.InsertAt(drAuxiliar, 0)
        With cboEMPRESA
            .DataSource = dtDados
            .DisplayMember = "nome"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        'Classificacao
        strSQL.Length = 0
        strSQL.Append("select id, descricao from classificacoes")
        ' Same restriction pattern as the company list, but limited to the user's allowed
        ' classifications.
        strRestricao = cUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        If Not String.IsNullOrEmpty(strRestricao) Then
            strSQL.Append(" where id in ")
            strSQL.Append(strRestricao)
        End If
        strSQL.Append(" order by descricao")
        dtDados = cAuxiliar.RetornaTabela(strSQL.ToString)
        'Inclui Todas
        drAuxiliar = dtDados.NewRow
        drAuxiliar("id") = 0
        drAuxiliar("descricao") = strTodas
        dtDados.Rows.InsertAt(drAuxiliar, 0)
        With Me.cboCLASSIFICACAO
            .DataSource = dtDados
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        ' Only filters with a configured name get a DataSource. Hidden combos stay unbound, so
        ' their SelectedValue is Nothing when printing, and that converts to 0 in the Integer
        ' parameter.
        If Not String.IsNullOrEmpty(lblFILTRO1.Text) Then
            dtDados = cAuxiliar.RetornaTabela("select id, descricao from filtro1 order by descricao")
            'Inclui Todos
            drAuxiliar = dtDados.NewRow
            drAuxiliar("id") = 0
            drAuxiliar("descricao") = strTodos
            dtDados.Rows.InsertAt(drAuxiliar, 0)
            With Me.cboFILTRO1
                .DataSource = dtDados
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = 0
            End With
        End If

        If Not String.IsNullOrEmpty(lblFILTRO2.Text) Then
            dtDados = cAuxiliar.RetornaTabela("select id, descricao from filtro2 order by descricao")
            'Inclui Todos
            drAuxiliar = dtDados.NewRow
            drAuxiliar("id") = 0
            drAuxiliar("descricao") = strTodos
            dtDados.Rows.InsertAt(drAuxiliar, 0)
            With Me.cboFILTRO2
                .DataSource = dtDados
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = 0
            End With
        End If

        If Not String.IsNullOrEmpty(lblFILTRO3.Text) Then
            dtDados = cAuxiliar.RetornaTabela("select id, descricao from filtro3 order by descricao")
            'Inclui Todos
            drAuxiliar = dtDados.NewRow
            drAuxiliar("id") = 0
            drAuxiliar("descricao") = strTodos
            dtDados.Rows.InsertAt(drAuxiliar, 0)
            With Me.cboFILTRO3
                .DataSource = dtDados
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = 0
            End With
        End If

        If Not String.IsNullOrEmpty(lblFILTRO4.Text) Then
            dtDados = cAuxiliar.RetornaTabela("select id, descricao from filtro4 order by descricao")
            'Inclui Todos
            drAuxiliar = dtDados.NewRow
            drAuxiliar("id") = 0
            drAuxiliar("descricao") = strTodos
            dtDados.Rows.InsertAt(drAuxiliar, 0)
            With Me.cboFILTRO4
                .DataSource = dtDados
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = 0
            End With
        End If

        If Not String.IsNullOrEmpty(lblFILTRO5.Text) Then
            dtDados = cAuxiliar.RetornaTabela("select id, descricao from filtro5 order by descricao")
            'Inclui Todos
            drAuxiliar = dtDados.NewRow
            drAuxiliar("id") = 0
            drAuxiliar("descricao") = strTodos
            dtDados.Rows.InsertAt(drAuxiliar, 0)
            With Me.cboFILTRO5
                .DataSource = dtDados
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = 0
            End With
        End If

        ' Fixed operator list: -1 means no last-access condition, 0 is "Maior que" and 1 is "Menor
        ' que". These ids are passed to the report as operadorUltimoAcesso.
        dtDados = New DataTable
        dtDados.Columns.Add("id", GetType(Integer))
        dtDados.Columns.Add("descricao", GetType(String))

        dtDados.Rows.Add(-1, DLLSessao.TraduzPalavra("Todos"))
        dtDados.Rows.Add(0, DLLSessao.TraduzPalavra("Maior que"))
        dtDados.Rows.Add(1, DLLSessao.TraduzPalavra("Menor que"))

        With cboOPERADOR_ULTIMO_ACESSO
            ' DisplayMember and ValueMember are set before DataSource here. Binding then raises
            ' SelectedIndexChanged with SelectedValue already returning the id, so the -1 row
            ' starts with the quantity and unit inputs disabled.
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .DataSource = dtDados
            .SelectedIndex = 0
        End With

        dtDados = New DataTable
        dtDados.Columns.Add("id", GetType(Integer))
        dtDados.Columns.Add("descricao", GetType(String))

        ' Unit ids passed to the report: 0 is days, 1 is hours and 2 is minutes.
        dtDados.Rows.Add(0, DLLSessao.TraduzPalavra("Dias", True))
        dtDados.Rows.Add(1, DLLSessao.TraduzPalavra("Horas", True))
        dtDados.Rows.Add(2, DLLSessao.TraduzPalavra("Minutos", True))

        With cboUNIDADE_ULTIMO_ACESSO
            .DataSource = dtDados
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click

        ' Quantity rules: a valid integer is passed as is. An empty box means no quantity
        ' (Nothing). Any other text, such as "abc" or " ", shows a warning and cancels printing.
        Dim qtdUltAcesso As Integer = 0
        Dim qtdUltAcessoNullable As Nullable(Of Integer)
        If Integer.TryParse(txtQUANTIDADE_ULTIMO_ACESSO.Text, qtdUltAcesso) Then
            qtdUltAcessoNullable = qtdUltAcesso
        Else
            If String.IsNullOrEmpty(txtQUANTIDADE_ULTIMO_ACESSO.Text) Then
                qtdUltAcessoNullable = Nothing
            Else
                MsgBox(String.Format("{0} '{1}' {2}", DLLSessao.TraduzPalavra("Preencha a"),
                                       DLLSessao.TraduzPalavra("Quantidade"),
                                       DLLSessao.TraduzPalavra("corretamente").ToLower),
                                       MsgBoxStyle.Exclamation)
                txtQUANTIDADE_ULTIMO_ACESSO.Focus()
                Exit Sub
            End If
        End If

        ' The button is disabled to block a second print while data is being built. DoEvents lets
        ' the change repaint before the blocking work starts.
        btnIMPRIMIR.Enabled = False
        Application.DoEvents()

        ' The SelectedValue objects are converted implicitly to the Integer parameters. Every
        ' bound combo yields its id column, and unbound filter combos yield Nothing, which becomes
        ' 0.
        Dim stuDADOS As Relatorios.stuRELATORIO = RetornaDadosRelatorio(cboEMPRESA.SelectedValue,
                                                                        cboCLASSIFICACAO.SelectedValue,
                                                                        cboFILTRO1.SelectedValue,
                                                                        cboFILTRO2.SelectedValue,
                                                                        cboFILTRO3.SelectedValue,
                                                                        cboFILTRO4.SelectedValue,
                                                                        cboFILTRO5.SelectedValue,
                                                                        chkLISTAR_SEM_ACESSO.Checked,
                                                                        cboOPERADOR_ULTIMO_ACESSO.SelectedValue,
                                                                        qtdUltAcessoNullable,
                                                                        cboUNIDADE_ULTIMO_ACESSO.SelectedValue)
        Using report As StiReport = New StiReport
            ' The template comes from the rel_ultimo_acesso resource. Its data source must be
            ' named "datatable" and it must declare the variables NomeNIdentificador and
            ' subtitulo, because the lines below register and set them by those names.
            report.Load(My.Resources.rel_ultimo_acesso)
            report.RegData("datatable", stuDADOS.DT)
            ' Fills the identifier column header from a configured field name, falling back to "Nº
            ' Provisório", and upper-cases it.
            report.Dictionary.Variables("NomeNIdentificador").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper
            report.Dictionary.Variables("subtitulo").Value = stuDADOS.Subtitulo
            ' Synchronize is called after the data registration and variable values, so the report
            ' dictionary reflects them before configuration and translation.
            report.Dictionary.Synchronize()
            ConfiguraRelatorio(report, stuDADOS.Logo, DLLSessao.CaminhoApp, NomePrograma, False)
            TraduzRelatorio(report, DLLSessao)
            ' The report is shown inside the Using block and is disposed once Show returns.
            report.Show(True)
        End Using

        btnIMPRIMIR.Enabled = True

    End Sub

    Private Sub cboOPERADOR_ULTIMO_ACESSO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboOPERADOR_ULTIMO_ACESSO.SelectedIndexChanged
        If cboOPERADOR_ULTIMO_ACESSO.SelectedValue Is Nothing OrElse CInt(cboOPERADOR_ULTIMO_ACESSO.SelectedValue) = -1 Then
            txtQUANTIDADE_ULTIMO_ACESSO.Enabled = False
            txtQUANTIDADE_ULTIMO_ACESSO.Text = ""
            cboUNIDADE_ULTIMO_ACESSO.Enabled = False
        Else
            txtQUANTIDADE_ULTIMO_ACESSO.Enabled = True
            cboUNIDADE_ULTIMO_ACESSO.Enabled = True
        End If
    End Sub

    Private Function RetornaDadosRelatorio(ByVal empresaId As Integer, ByVal classificacaoId As Integer, ByVal filtro1Id As Integer, ByVal filtro2Id As Integer, ByVal filtro3Id As Integer, ByVal filtro4Id As Integer, ByVal filtro5Id As Integer, ByVal listaSemAcesso As Boolean, ByVal operadorUltimoAcesso As Integer, ByVal quantidadeUltimoAcesso As Nullable(Of Integer), ByVal unidadeUltimoAcesso As Integer) As Relatorios.stuRELATORIO

        ' This initial instance is replaced by the EndInvoke result.
        Dim stuRET As New Relatorios.stuRELATORIO
        Dim cRel As New Relatorios(DLLSessao)
        Dim xCall As RelatorioUltimoAcessoDelegate = AddressOf cRel.RelatorioUltimoAcesso
        Dim xResultado As IAsyncResult

        ' The processing panel, centred by AjustaTela, stays visible from before the call starts
        ' until the result has been collected.
        pnlPROCESSANDO.Visible = True

        ' BeginInvoke runs RelatorioUltimoAcesso on a pool thread. The two trailing Nothing
        ' arguments mean there is no callback and no state object, and completion is detected by
        ' polling.
        xResultado = xCall.BeginInvoke(empresaId,
                                       classificacaoId,
                                       filtro1Id,
                                       filtro2Id,
                                       filtro3Id,
                                       filtro4Id,
                                       filtro5Id,
                                       listaSemAcesso,
                                       operadorUltimoAcesso,
                                       quantidadeUltimoAcesso,
                                       unidadeUltimoAcesso,
                                       Nothing,
                                       Nothing)
        'Espera os dados do relatório serem gerados
        Do While Not xResultado.IsCompleted
            ' Messages are pumped every 50 ms so the form keeps repainting and shows the panel.
            ' Each pass through the loop waits at least 50 ms after the worker finishes.
            Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        Loop

        ' EndInvoke returns the report structure, and it rethrows here any exception raised inside
        ' RelatorioUltimoAcesso.
        stuRET = xCall.EndInvoke(xResultado)

        pnlPROCESSANDO.Visible = False

        Return stuRET

    End Function

End Class
