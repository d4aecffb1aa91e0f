Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Stimulsoft.Report

''' <summary>
''' Report of the images the cameras recorded at accesses (table eventos_imagens), two or four
''' per page. Also opened from Acesso Pessoal ("Consultar Imagens"), with the filters from there.
''' </summary>
Public Class frmREL_IMAGENS

    ''' <summary>
    ''' Translates the screen, places the subtitle beside the title, fills the person, camera and
    ''' layout choices, and starts both dates at today, so an unchanged search covers only the
    ''' current day.
    ''' </summary>
    Private Sub frmREL_IMAGENS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        ' The subtitle starts 5 pixels past the title's right edge: a title at Left 10 and Width
        ' 200 puts it at Left 215.
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        EncheComboPessoas(cboPESSOA)
        EncheComboRelatorio(cboCAMERA, "select id, descricao from cameras order by descricao", "descricao", "Todas")
        ' Position 0 ("2") makes btnIMPRIMIR_Click load the two-image report, and any other
        ' position loads the four-image one.
        cboLAYOUT.DataSource = New String() {"2", "4"}

        mskDATA_INI.Text = Date.Today.ToString("dd/MM/yyyy")
        mskDATA_FIM.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub

    ''' <summary>Receives the period, person and time chosen on another screen.</summary>
    Public Sub InformaFiltros(ByVal DataIni As String, ByVal DataFim As String, ByVal Nome As String, ByVal PessoaID As Object,
                              ByVal HoraIni As String, ByVal HoraFim As String)
        ' The texts are set as received and are not checked here; ConsistePeriodo and
        ' ConsisteHorario check them only when printing.
        mskDATA_INI.Text = DataIni
        mskDATA_FIM.Text = DataFim
        mskHORA_INI.Text = HoraIni
        mskHORA_FIM.Text = HoraFim
        ' Only a numeric id selects by value, so a matched id wins over the name, and the name
        ' search below runs only when nothing ends up selected.
        If PessoaID IsNot Nothing AndAlso IsNumeric(PessoaID) Then
            cboPESSOA.SelectedValue = CInt(PessoaID)
        End If
        If cboPESSOA.SelectedIndex = -1 Then Procura_Item_Combo(cboPESSOA, Nome)
    End Sub

    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        AbreCalendario(mc, mskDATA_INI)
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        AbreCalendario(mc, mskDATA_FIM)
    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        DataEscolhida(mc)
    End Sub

    ''' <summary>The images of the period (and of the chosen time, person and camera), with the time as text.</summary>
    Private Function DtImagens(ByVal DataIni As Date, ByVal DataFim As Date, ByVal HoraIni As String, ByVal HoraFim As String,
                               ByVal PessoaID As Integer, ByVal CameraID As Integer) As DataTable
        ' Builds the query text and its parameters side by side: each optional condition is
        ' appended and given its parameter under the same test, so the two must stay paired.
        Dim cConsulta As New Consultas(DLLSessao)
        Dim cUsuarios As New Usuarios(DLLSessao)
        Dim SQL As New StringBuilder
        Dim Restricao As String
        Dim Tabela As DataTable

        ' The left joins keep images whose person or camera no longer exists, with empty name and
        ' camera columns.
        SQL.Append("select ei.id, p.n_identificador, p.nome, c.descricao as camera, ei.inicio_data, ei.inicio_hora, ei.fim_data, ei.fim_hora, ")
        SQL.Append("ei.imagem, p.empresa_id from eventos_imagens ei ")
        SQL.Append("left join pessoas p on p.id = ei.pessoa_id ")
        SQL.Append("left join cameras c on c.id = ei.camera_id ")
        ' @data_fim is the last second of the end day (set below), so an inicio_data carrying a
        ' time on that day still passes the <= test.
        SQL.Append("where ei.inicio_data >= @data_ini and ei.inicio_data <= @data_fim")
        ' Only HoraIni is tested, so HoraFim is assumed filled whenever HoraIni is; both are
        ' compared with inicio_hora as the integers Segundos gives.
        If HoraIni <> "" Then SQL.Append(" and ei.inicio_hora >= @hora_ini and ei.inicio_hora <= @hora_fim")
        ' ValorCombo of 0 means no person or camera chosen, and then no condition or parameter is
        ' added.
        If PessoaID > 0 Then SQL.Append(" and ei.pessoa_id = @pessoa_id")
        If CameraID > 0 Then SQL.Append(" and ei.camera_id = @camera_id")
        ' The restriction text is appended as an IN list; as p.classificacao_id and p.empresa_id
        ' are null for images without a person, any restriction also leaves those images out.
        Restricao = cUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        If Restricao <> "" Then SQL.Append(" and p.classificacao_id in ").Append(Restricao)
        Restricao = cUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
        If Restricao <> "" Then SQL.Append(" and p.empresa_id in ").Append(Restricao)
        SQL.Append(" order by ei.inicio_data, ei.inicio_hora")

        cConsulta.PreparaSelectComando(SQL.ToString)
        cConsulta.Insere_Parametro("@data_ini", DataIni.Date, Galnelia.DBA.TiposCampos.Data)
        ' An end date of the 31st becomes the 31st at 23:59:59.
        cConsulta.Insere_Parametro("@data_fim", DataFim.Date.AddDays(1).AddSeconds(-1), Galnelia.DBA.TiposCampos.DataHora)
        If HoraIni <> "" Then
            cConsulta.Insere_Parametro("@hora_ini", Segundos(HoraIni), Galnelia.DBA.TiposCampos.Inteiro)
            cConsulta.Insere_Parametro("@hora_fim", Segundos(HoraFim), Galnelia.DBA.TiposCampos.Inteiro)
        End If
        If PessoaID > 0 Then cConsulta.Insere_Parametro("@pessoa_id", PessoaID, Galnelia.DBA.TiposCampos.Inteiro)
        If CameraID > 0 Then cConsulta.Insere_Parametro("@camera_id", CameraID, Galnelia.DBA.TiposCampos.Inteiro)
        Tabela = cConsulta.RetornaSelectComando()

        ' The text times are new columns filled row by row; a null inicio_hora or fim_hora leaves
        ' its text column null.
        Tabela.Columns.Add("hora_inicio", GetType(String))
        Tabela.Columns.Add("hora_fim", GetType(String))
        For Each Linha As DataRow In Tabela.Rows
            If Linha("inicio_hora") IsNot DBNull.Value Then Linha("hora_inicio") = HoraSegundos(CInt(Linha("inicio_hora")))
            If Linha("fim_hora") IsNot DBNull.Value Then Linha("hora_fim") = HoraSegundos(CInt(Linha("fim_hora")))
        Next
        ' The identifier column is hidden only when the setting is exactly the text "True".
        If DLLSessao.LerConfig("UsarMascaraNIdentificador").Equals("True") Then OcultaColuna(Tabela, "n_identificador")
        Return Tabela
    End Function

    ''' <summary>
    ''' Checks the period and time, loads the images, builds a translated subtitle from the filters
    ''' in use, and shows the report with the chosen layout and a logo.
    ''' </summary>
    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        Dim DataIni, DataFim As Date
        Dim HoraIni As String = "", HoraFim As String = ""
        Dim Tabela As DataTable
        Dim Subtitulo As New StringBuilder
        Dim EmpresaID As Integer = 1

        ' Both checks hand back the parsed values through their arguments; on failure the method
        ' leaves before the button is disabled.
        If Not ConsistePeriodo(mskDATA_INI, mskDATA_FIM, DataIni, DataFim) Then Exit Sub
        If Not ConsisteHorario(mskHORA_INI, mskHORA_FIM, HoraIni, HoraFim) Then Exit Sub

        btnIMPRIMIR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        Tabela = DtImagens(DataIni, DataFim, HoraIni, HoraFim, ValorCombo(cboPESSOA), ValorCombo(cboCAMERA))

        ' The subtitle names only the filters in use: the period always, and the time, person and
        ' camera only when set, each ending in ". ".
        Subtitulo.Append(DLLSessao.TraduzPalavra("Período")).Append(": ").Append(DataIni.ToString("dd/MM/yyyy")).Append(" ")
        Subtitulo.Append(DLLSessao.TraduzPalavra("até").ToLower).Append(" ").Append(DataFim.ToString("dd/MM/yyyy")).Append(". ")
        If HoraIni <> "" Then
            Subtitulo.Append(DLLSessao.TraduzPalavra("Horário")).Append(": ").Append(HoraIni).Append(" ").Append(DLLSessao.TraduzPalavra("até").ToLower).Append(" ").Append(HoraFim).Append(". ")
        End If
        If ValorCombo(cboPESSOA) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Pessoa")).Append(": ").Append(cboPESSOA.Text).Append(". ")
        If ValorCombo(cboCAMERA) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Câmera")).Append(": ").Append(cboCAMERA.Text).Append(". ")

        ' The logo is that of the first listed person's company (company 1 when there is none).
        If Tabela.Rows.Count > 0 AndAlso Tabela.Rows(0)("empresa_id") IsNot DBNull.Value Then EmpresaID = CInt(Tabela.Rows(0)("empresa_id"))

        ' The report is disposed when the Using ends, after MostraRelatorio returns.
        Using report As New StiReport
            If cboLAYOUT.SelectedIndex = 0 Then
                report.Load(My.Resources.rel_imagens_duas)
            Else
                report.Load(My.Resources.rel_imagens_quatro)
            End If
            ' The name "datatable" is the one the report resources read their rows from.
            report.RegData("datatable", Tabela)
            report.Dictionary.Variables("SubTitulo").Value = Subtitulo.ToString
            ' The identifier column title comes from the configured field name, with "Nº
            ' Provisório" as the default, in upper case.
            report.Dictionary.Variables("NomeNIdentificador").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper
            Cursor.Current = Cursors.Default
            ' The last argument is True only when the system is not registered.
            MostraRelatorio(report, (New Galnelia.Academia.Empresas(DLLSessao, False, False)).RetornaLogo(EmpresaID), Not DLLSessao.EhSistemaRegistrado)
        End Using

        ' Runs after the report has been shown, and the button is enabled again only after it.
        MsgTestaSistemaRegistrado()
        btnIMPRIMIR.Enabled = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
