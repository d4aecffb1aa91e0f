' Prints a member's training sheet in one of two ways: as a report built from a template, shown on
' screen or printed silently, or as a 40-column text receipt sent raw to a named printer. It also
' builds the monitoring grid that merges confirmed access events with system event records.
' ImprimirFichaTreino gets its DataTable from DtRelFichaTreino, then passes it either to the
' report template or to FichaTreinoReciboMatricial. dtAcompanhamentos returns either a full
' snapshot or, with xTimer, only accesses after a given id. AcompanhamentosUltimoAcesso and
' AcompanhamentosUltimoRegEventos return the highest ids to use as those thresholds, and
' AcompanhamentosDtAvisos pushes new rows onto the top of an existing grid, raising events as it
' goes.
Imports System.Text
Imports Galnelia.Comum
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Imports System.Linq
Imports Stimulsoft.Base


Partial Public Class Relatorios

    ''' <summary>
    ''' TipoImpressao 0 selects the report path and any other value selects the raw receipt path.
    ''' NomeImpressora and Copias are used by the silent report print and by the receipt; the
    ''' on-screen preview ignores them.
    ''' </summary>
    Public Sub ImprimirFichaTreino(ByVal TipoImpressao As Integer, Optional ByVal EComunicacaoOnline As Boolean = False, Optional ByVal IDFichaTreino As Integer = 0, Optional ByVal NomeImpressora As String = "", Optional ByVal Copias As Integer = 1, Optional idPessoa As Integer = 0)
        Dim relatorio As Relatorios = New Relatorios(minhaSESSAO), dadosRel As stuRELATORIO = Nothing, Linha As String = ""
        Dim minhaPESSOA = New Pessoas(minhaSESSAO)

        Dim db As Galnelia.DBA.IDBConnection = Galnelia.Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        If idPessoa <> 0 Then
            ' The zero check just below runs after this call, so it tests whatever value
            ' IDFichaTreino holds once the call returns.
            minhaPESSOA.AlteraFichasTreinoImpressaoAlternado(idPessoa, IDFichaTreino)
            ' A person with no unexpired sheet has nothing to print.
            If IDFichaTreino = 0 Then Exit Sub
        End If

        ' Both output paths read header fields from the first row of this table, and
        ' DtRelFichaTreino reads Rows(0) itself, so the sheet id must match an existing sheet or
        ' an index error follows.
        dadosRel = relatorio.DtRelFichaTreino(IDFichaTreino)

        If TipoImpressao = 0 Then
            'impressão por meio de relatório

            '--------- Configura o relatório --------------------------
            Dim Dt As DataTable = dadosRel.DT
            Dim Relatorio_Dinamico As StiReport = New Stimulsoft.Report.StiReport

            Dim tipo_sistema As String = minhaSESSAO.LerConfig("tipo")
            ' A configured value that matches the default name in any letter case, or a missing
            ' value, is replaced by the default name with its standard casing; any other value is
            ' passed on unchanged.
            If tipo_sistema.ToUpper = "Galnelia Academia.Net".ToUpper Or String.IsNullOrEmpty(tipo_sistema) Then tipo_sistema = "Galnelia Academia.Net"

            ' The layout comes from an embedded resource, and its data source must be registered
            ' under the name "datatable" for the template's fields to bind.
            Relatorio_Dinamico.Load(My.Resources.rel_ficha_treino)


            Relatorio_Dinamico.RegData("datatable", Dt)
            ' Synchronize must come after RegData so the dictionary picks up the columns of the
            ' registered table, including the tipo_treino_descricao column added by
            ' DtRelFichaTreino.
            Relatorio_Dinamico.Dictionary.Synchronize()

            'Montagem dinâmica do Subtítulo do relatório.
            Relatorio_Dinamico.Dictionary.Variables("Subtitulo").Value = minhaSESSAO.TraduzPalavra("Data início", False, False) & ": " & If(IsDBNull(Dt.Rows(0)("data")), "", CDate(Dt.Rows(0)("data").ToString).ToShortDateString) & " - " & minhaSESSAO.TraduzPalavra("Ciclo", False, False) & ": " & If(IsDBNull(Dt.Rows(0)("ciclo")), "", Dt.Rows(0)("ciclo").ToString)
            ' The identifier label is read from configuration with a fallback text, so the report
            ' shows the same caption the receipt uses.
            Relatorio_Dinamico.Dictionary.Variables("NomeNIdentificador").Value = minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            Relatorio_Dinamico.Dictionary.Variables("RepeticoesTempo").Value = minhaSESSAO.TraduzPalavra("Repetições", False, False).ToUpper & "/" & minhaSESSAO.TraduzPalavra("Tempo", False, False).ToUpper

            ' Passes the logo chosen by DtRelFichaTreino and a flag that is True when the system
            ' is not registered.
            Galnelia.Comum.modPUBLICO.ConfiguraRelatorio(Relatorio_Dinamico, dadosRel.Logo, minhaSESSAO.CaminhoApp, tipo_sistema, Not minhaSESSAO.EhSistemaRegistrado)

            ' Translation runs after configuration so it also covers any text that
            ' ConfiguraRelatorio placed in the report.
            Galnelia.Comum.modPUBLICO.TraduzRelatorio(Relatorio_Dinamico, minhaSESSAO)

            ' Online printing renders and prints once per copy with no dialog; if Copias is 0 or
            ' less, nothing is printed. Otherwise a preview window opens and Copias is ignored.
            If EComunicacaoOnline Then
                For i = 0 To Copias - 1
                    Relatorio_Dinamico.Render(False)
                    Relatorio_Dinamico.Print(False, New System.Drawing.Printing.PrinterSettings With {.PrinterName = NomeImpressora})
                Next
            Else
                Relatorio_Dinamico.Show()
            End If

        Else
            'impressão por meio de recibo

            Dim arquivo As String = relatorio.FichaTreinoReciboMatricial(dadosRel)

            ' Open connection to the printer
            Dim hPrinter As IntPtr
            ' The same DOCINFOW structure is reused for every copy; only its data type and
            ' document name are set.
            Dim docInfo As New RawPrinterHelper.DOCINFOW()

            ' This character is sent after the page closes, on every copy, as a separate write
            ' from the receipt text.
            Dim textoCortarLinha As String = ChrW(17)

            ' Each copy is a separate print job with its own open and close. If OpenPrinter fails,
            ' that copy is skipped without any error.
            For i = 0 To Copias - 1
                If RawPrinterHelper.OpenPrinter(NomeImpressora, hPrinter, 0) Then
                    ' Fill in the document information details
                    docInfo.pDataType = "RAW"
                    docInfo.pDocName = ""
                    ' Begin a print document
                    If RawPrinterHelper.StartDocPrinter(hPrinter, 1, docInfo) Then

                        ' The receipt text is written only if a page was started, but the trailing
                        ' character below is sent whenever the document started.
                        If RawPrinterHelper.StartPagePrinter(hPrinter) Then

                            ' This call receives the printer name, not the hPrinter handle opened
                            ' above.
                            RawPrinterHelper.SendStringToPrinter(NomeImpressora, arquivo)

                            ' End Page
                            RawPrinterHelper.EndPagePrinter(hPrinter)
                        End If
                        RawPrinterHelper.SendStringToPrinter(NomeImpressora, textoCortarLinha)

                        RawPrinterHelper.EndDocPrinter(hPrinter)
                    End If
                    ' ClosePrinter runs whenever OpenPrinter succeeded, even if StartDocPrinter
                    ' failed, so no handle stays open.
                    RawPrinterHelper.ClosePrinter(hPrinter)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns one row per training item, with sheet, member, instructor and company fields
    ''' repeated on every row. The DataTable and the company logo go in the returned structure.
    ''' </summary>
    Public Function DtRelFichaTreino(ByVal FichaTreinoID As Integer) As stuRELATORIO

        Dim Relatorio_Est As stuRELATORIO = Nothing
        Dim sql As StringBuilder = New StringBuilder
        Dim Consulta As Galnelia.Comum.Consultas = New Consultas(minhaSESSAO)
        Dim Empresa As New Empresas(minhaSESSAO, False, False)

        sql.Append("SELECT ft.data as data, ft.ciclo as ciclo, ft.reavaliacao as reavaliacao, ft.observacoes as obs,")
        sql.Append(" fti.serie as series, fti.repeticoes as repeticoes, fti.carga as carga, fti.tipo_treino as tipo_treino, fti.ordem as ordem,")
        sql.Append(" aluno.nome as nome, aluno.n_identificador as n_identificador,")
        sql.Append(" instrutor.nome as instrutor,")
        sql.Append(" e.nome as empresa_nome, e.id as empresa_id,")
        sql.Append(" ex.nome as exercicio")
        sql.Append(" FROM fichas_treino ft")
        ' Because of the LEFT JOIN, a sheet with no items still returns one row, with every item
        ' column null; the WHERE clause keeps that row through the fti.ficha_treino_id IS NULL
        ' test.
        sql.Append(" LEFT JOIN fichas_treino_itens fti on fti.ficha_treino_id = ft.id")
        sql.Append(" INNER JOIN pessoas aluno on aluno.id = ft.pessoa_id")
        ' LEFT JOIN keeps sheets without an instructor, with instrutor left null. Items whose
        ' exercise, member or company row is missing are dropped.
        sql.Append(" LEFT JOIN pessoas instrutor on instrutor.id = ft.instrutor_id")
        sql.Append(" INNER JOIN empresas e on e.id = aluno.empresa_id")
        sql.Append(" LEFT JOIN exercicios ex on ex.id = fti.exercicio_id")
        ' The id is an Integer formatted as digits, so only a number reaches the SQL text.
        sql.Append(" WHERE ft.id = " + FichaTreinoID.ToString)
        sql.Append(" AND (fti.ficha_treino_id IS NULL OR ex.id IS NOT NULL)")
        ' Sorting by training type and then by order groups each type's items together.
        ' FichaTreinoReciboMatricial depends on this, because it prints a heading each time the
        ' type changes.
        sql.Append(" ORDER BY tipo_treino ASC, ordem ASC")

        ' Passes 0 as the row-count argument, the same value the timer query in dtAcompanhamentos
        ' uses where it does not apply a NroRegistros cap.
        Relatorio_Est.DT = Consulta.RetornaTabela(sql.ToString, 0, False)

        'adicionando coluna descritiva do tipo de treino.
        Relatorio_Est.DT.Columns.Add("tipo_treino_descricao", GetType(String))
        ' Rows with a null type (the single row of a sheet with no items) and type values outside
        ' the three cases keep a null description.
        For Each Linha As DataRow In Relatorio_Est.DT.Rows
            If IsDBNull(Linha("tipo_treino")) Then Continue For
            Select Case CInt(Linha("tipo_treino"))
                Case FichaTreino.TipoTreino.PreTreino
                    Linha("tipo_treino_descricao") = minhaSESSAO.TraduzPalavra("Pré-treino", False, False)
                Case FichaTreino.TipoTreino.Treino
                    Linha("tipo_treino_descricao") = minhaSESSAO.TraduzPalavra("Treino", False, False)
                Case FichaTreino.TipoTreino.PosTreino
                    Linha("tipo_treino_descricao") = minhaSESSAO.TraduzPalavra("Pós-treino", False, False)
            End Select
        Next

        ' The logo is chosen from the first row's company id; the other branch uses the logo of
        ' company id 1.
        If Relatorio_Est.DT.Rows(0)("empresa_id") Is Nothing Then
            Relatorio_Est.Logo = Empresa.RetornaLogo(1)
        Else
            Relatorio_Est.Logo = Empresa.RetornaLogo(CInt(Relatorio_Est.DT.Rows(0)("empresa_id")))
        End If

        Return Relatorio_Est

    End Function

    Public Function FichaTreinoReciboMatricial(ByVal Estrutura As stuRELATORIO) As String
        Dim Aux_Str As String, Aux_Int As String
        Dim Dt As DataTable = Estrutura.DT
        Dim Relatorio As New StringBuilder
        ' Starts empty, so a first row whose description is also empty (a sheet with no items)
        ' prints no group heading.
        Dim ultimoTipo As String
        Dim primeiro As Boolean

        Aux_Str = ""
        Aux_Int = ""
        ultimoTipo = ""

        With Dt
            Relatorio.AppendLine(StrDup(40, "="c))
            'Empresa
            Aux_Str = If(IsDBNull(Dt.Rows(0)("empresa_nome")), "", Dt.Rows(0)("empresa_nome").ToString)
            ' Company name in upper case. The True third argument is also used for the issue-time
            ' line; every other line passes False.
            Relatorio.AppendLine(FormataTexto(Aux_Str.ToUpper, 40, True))

            Relatorio.AppendLine(FormataTexto(minhaSESSAO.TraduzPalavra("FICHA DE TREINO", False, False), 40, False))

            Aux_Str = If(IsDBNull(Dt.Rows(0)("data")), "", CDate(Dt.Rows(0)("data")).ToString("dd/MM/yyyy"))
            Aux_Int = If(IsDBNull(Dt.Rows(0)("ciclo")), "", Dt.Rows(0)("ciclo").ToString)

            Relatorio.AppendLine(FormataTexto(minhaSESSAO.TraduzPalavra("DATA INICIO", False, False) & ": " & Aux_Str & " - " & minhaSESSAO.TraduzPalavra("CICLO", False, False) & ": " & Aux_Int, 40, False))

            Relatorio.AppendLine(StrDup(40, "-"c))
            'pessoa
            Aux_Str = If(IsDBNull(Dt.Rows(0)("nome")), "", Dt.Rows(0)("nome").ToString)
            Relatorio.AppendLine(FormataTexto(minhaSESSAO.TraduzPalavra("NOME", False, False) & ": " & Aux_Str.ToUpper, 40, False))

            Aux_Str = If(IsDBNull(Dt.Rows(0)("n_identificador")), "", Dt.Rows(0)("n_identificador").ToString)
            Relatorio.AppendLine(FormataTexto(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper & ": " & Aux_Str.ToUpper, 40, False))

            Aux_Str = If(IsDBNull(Dt.Rows(0)("instrutor")), "", Dt.Rows(0)("instrutor").ToString)
            Relatorio.AppendLine(FormataTexto(minhaSESSAO.TraduzPalavra("INSTRUTOR", False, False) & ": " & Aux_Str.ToUpper, 40, False))

            Aux_Str = If(IsDBNull(Dt.Rows(0)("reavaliacao")), "", CDate(Dt.Rows(0)("reavaliacao")).ToString("dd/MM/yyyy"))
            ' Accents are removed from the translated label before it is upper-cased; the same is
            ' done for the exercise column title.
            Relatorio.AppendLine(FormataTexto(Comum.modPUBLICO.Tira_Acentos(minhaSESSAO.TraduzPalavra("Reavaliação", False, False)).ToUpper & ": " & Aux_Str, 40, False))

            Aux_Str = If(IsDBNull(Dt.Rows(0)("obs")), "", Dt.Rows(0)("obs").ToString)
            Relatorio.AppendLine(FormataTexto(minhaSESSAO.TraduzPalavra("OBS", False, False) & ": " & Aux_Str.ToUpper, 40, False))

            Relatorio.AppendLine(StrDup(40, "-"c))
            'títulos
            Relatorio.AppendLine(FormataTexto(Comum.modPUBLICO.Tira_Acentos(minhaSESSAO.TraduzPalavra("Exercício", False, False)).ToUpper & "               S. " & minhaSESSAO.TraduzPalavra("rep/tem", False, False).ToUpper & " " & minhaSESSAO.TraduzPalavra("carga", False, False).ToUpper, 40, False))

            ' The item lines below use widths 23 + 3 + 8 + 6 = 40, matching this rule line and the
            ' title above.
            Relatorio.AppendLine(StrDup(40, "-"c))


            Dim bufferLihaTreino As New StringBuilder

            primeiro = True

            Aux_Str = ""
            Aux_Int = ""


            'Linhas de treinos.
            For I = 0 To .Rows.Count - 1

                ' Clears the buffer for each item, so no text carries over from the previous line.
                bufferLihaTreino.Length = 0

                Aux_Str = If(IsDBNull(Dt.Rows(I)("tipo_treino_descricao")), "", Dt.Rows(I)("tipo_treino_descricao").ToString)
                ' A new heading is printed only when the description differs from the previous
                ' row's, which works only because DtRelFichaTreino sorts by type. Every heading
                ' except the first is preceded by a blank line.
                If Aux_Str <> ultimoTipo Then
                    If primeiro Then primeiro = False Else Relatorio.AppendLine(FormataTexto("", 40, False))
                    Relatorio.AppendLine(FormataTexto(Aux_Str, 40, False))
                    ultimoTipo = Aux_Str

                End If

                Aux_Str = If(IsDBNull(Dt.Rows(I)("ordem")), "", Dt.Rows(I)("ordem").ToString)
                Aux_Int = If(IsDBNull(Dt.Rows(I)("exercicio")), "", Dt.Rows(I)("exercicio").ToString)
                ' The first column is "order-exercise", for example "1-Supino", formatted to 23
                ' characters. On the row of a sheet with no items both parts are empty, so only
                ' "-" appears.
                bufferLihaTreino.Append(FormataTexto(Aux_Str + "-" + Aux_Int, 23, False))

                Aux_Str = If(IsDBNull(Dt.Rows(I)("series")), "", Dt.Rows(I)("series").ToString)
                If Aux_Str.Length > 3 Then Aux_Str = Aux_Str.Substring(0, 3)
                ' Sets are truncated to 3 characters and right-aligned with leading spaces: "3"
                ' becomes "  3" and "1234" becomes "123".
                Aux_Str = StrDup(3 - Aux_Str.Length, " "c) & Aux_Str
                bufferLihaTreino.Append(Aux_Str)

                Aux_Str = If(IsDBNull(Dt.Rows(I)("repeticoes")), "", Dt.Rows(I)("repeticoes").ToString)
                If Aux_Str.Length > 8 Then Aux_Str = Aux_Str.Substring(0, 8)
                ' Repetitions use an 8-character right-aligned field, so "12" gets six leading
                ' spaces; longer text keeps its first 8 characters.
                Aux_Str = StrDup(8 - Aux_Str.Length, " "c) & Aux_Str
                bufferLihaTreino.Append(Aux_Str)

                Aux_Str = If(IsDBNull(Dt.Rows(I)("carga")), "", Dt.Rows(I)("carga").ToString)
                If Aux_Str.Length > 6 Then Aux_Str = Aux_Str.Substring(0, 6)
                ' Load uses a 6-character right-aligned field: "100kg" becomes " 100kg" and
                ' "12.5kg" fills it exactly.
                Aux_Str = StrDup(6 - Aux_Str.Length, " "c) & Aux_Str
                bufferLihaTreino.Append(Aux_Str)

                Relatorio.AppendLine(FormataTexto(bufferLihaTreino.ToString, 40, False))
            Next

            Relatorio.AppendLine(StrDup(40, "-"c))

            ' Now.ToString uses the current culture's date and time format, unlike the header
            ' dates, which use a fixed dd/MM/yyyy.
            Relatorio.AppendLine(FormataTexto(minhaSESSAO.TraduzPalavra("EMITIDO EM", False, False) & ": " & Now.ToString, 40, True))

            Relatorio.AppendLine(StrDup(40, "="c))

        End With

        Return Relatorio.ToString

    End Function

    ''' <summary>
    ''' With xTimer False, returns the latest NroRegistros confirmed accesses merged with the latest
    ''' system events, newest first. With xTimer True, returns every confirmed access with id above
    ''' UltimoAcesso, oldest first, with no event records.
    ''' </summary>
    Public Function dtAcompanhamentos(ByVal naoLiberados As Boolean, ByVal filtroEquipamentos As String, ByVal filtroAmbientes As String, ByVal UltimoAcesso As Integer, ByVal NroRegistros As Integer, Optional xTimer As Boolean = False) As DataTable
        Dim oConsultas As New Consultas(minhaSESSAO)
        Dim sql As New StringBuilder
        Dim oTabela As New DataTable
        Dim oUsuarios As New Usuarios(minhaSESSAO)
        Dim x As String

        sql.Append("SELECT ea.id, ea.data, ea.hora, p.n_identificador, p.nome, ")
        sql.Append(" ea.descricao AS tipo, e.descricao AS equipamento, ea.negado, ea.tipo_acesso ")
        sql.Append(" FROM eventos_acessos ea ")
        sql.Append(" left join pessoas p on ea.pessoa_id = p.id  ")
        sql.Append(" left join equipamentos e on ea.equipamento_id = e.id  ")
        sql.Append(" WHERE ea.confirmado = ")
        ' Only confirmed accesses are listed; AcompanhamentosUltimoAcesso applies the same filter,
        ' so its result works as the UltimoAcesso threshold.
        sql.Append(oConsultas.BooleanSQL(True))

        If xTimer Then
            sql.Append(" AND ea.id > ")
            sql.Append(UltimoAcesso)
        End If

        If naoLiberados Then
            sql.Append(" AND ea.negado = ")
            sql.Append(oConsultas.BooleanSQL(True))
        End If

        ' The company restriction string is appended right after "in" with no parentheses added,
        ' so it must contain its own. Because pessoas is LEFT JOINed, accesses with no person drop
        ' out whenever this filter applies.
        x = oUsuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
        If Not (String.IsNullOrEmpty(x)) Then
            sql.Append(" and p.empresa_id in ")
            sql.Append(x)
        End If

        x = oUsuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
        If Not (String.IsNullOrEmpty(x)) Then
            sql.Append(" and p.classificacao_id in ")
            sql.Append(x)
        End If

        ' An explicit equipment filter replaces the user's equipment restriction; that restriction
        ' applies only when no filter is given, and this code wraps it in parentheses.
        If filtroEquipamentos <> "" Then
            sql.Append(" AND e.id IN (")
            ' The caller's list goes through FiltroListaIDs, so only integer ids reach the SQL.
            sql.Append(FiltroListaIDs(filtroEquipamentos))
            sql.Append(")")
        Else
            x = oUsuarios.RetornaRestricoesEquipamentos(minhaSESSAO.DadosUsuario.ID)
            If x.Length > 0 Then
                sql.Append(" AND e.id IN (")
                sql.Append(x)
                sql.Append(")")
            End If
        End If

        If filtroAmbientes <> "" Then
            sql.Append(" AND e.ambiente_id IN (")
            sql.Append(FiltroListaIDs(filtroAmbientes))
            sql.Append(")")
        End If

        ' Ascending order in timer mode lets AcompanhamentosDtAvisos insert each row at the top,
        ' so the newest row ends up first.
        If xTimer Then
            sql.Append(" ORDER BY ea.id ASC")
        Else
            sql.Append(" ORDER BY ea.id DESC")
        End If

        If xTimer Then
            ' Timer mode passes 0 instead of NroRegistros, so every access since the threshold is
            ' returned.
            oTabela = oConsultas.RetornaTabela(sql.ToString, 0, False)
        Else
            oTabela = oConsultas.RetornaTabela(sql.ToString, NroRegistros, False)
        End If

        oTabela.Columns.Add("hora_formatada")

        For Each linha As DataRow In oTabela.Rows
            ' The raw hora value is converted with CInt and formatted for display. A null hora
            ' would fail here.
            linha("hora_formatada") = Comum.modPUBLICO.HoraSegundos(CInt(linha("hora").ToString))
        Next

        'add o campo evento
        oTabela.Columns.Add("evento", GetType(Boolean))
        ' Every access row is marked as not an event and not urgent; only the rows added from
        ' eventos_registros below can be True.
        oTabela.Columns.Add("urgente", GetType(Boolean))
        For Each linha As DataRow In oTabela.Rows
            linha("evento") = False
            linha("urgente") = False
        Next

        If xTimer = False Then
            'eventos de registros
            Dim oTabelaEventos As DataTable = oConsultas.RetornaTabela("SELECT * FROM eventos_registros ORDER BY id desc", NroRegistros, False)
            ' Event rows are created from oTabela's own schema, so they merge with the access
            ' rows; person, equipment and access fields get empty or neutral values.
            Dim oLinhaEventos As DataRow

            ' The Using block disposes the event table after its rows are copied; the new rows
            ' keep their own copies of the values.
            Using (oTabelaEventos)
                For Each linha As DataRow In oTabelaEventos.Rows
                    oLinhaEventos = oTabela.NewRow
                    oLinhaEventos.Item("id") = linha("id")
                    oLinhaEventos.Item("data") = linha("data")
                    oLinhaEventos.Item("hora") = linha("hora")
                    oLinhaEventos.Item("n_identificador") = ""
                    oLinhaEventos.Item("nome") = ""
                    oLinhaEventos.Item("tipo") = linha("descricao").ToString
                    ' Event descriptions longer than 50 characters are cut to the first 50.
                    If oLinhaEventos.Item("tipo").ToString.Length > 50 Then
                        oLinhaEventos.Item("tipo") = oLinhaEventos.Item("tipo").ToString.Substring(0, 50)
                    End If
                    oLinhaEventos.Item("equipamento") = ""
                    oLinhaEventos.Item("negado") = False
                    oLinhaEventos.Item("tipo_acesso") = 0
                    oLinhaEventos.Item("hora_formatada") = Comum.modPUBLICO.HoraSegundos(CInt(linha("hora")))

                    oLinhaEventos.Item("evento") = True
                    ' An event counts as urgent only when its tipo column equals 1; any other
                    ' value gives False.
                    If CByte(linha("tipo")) = 1 Then
                        oLinhaEventos.Item("urgente") = True
                    Else
                        oLinhaEventos.Item("urgente") = False
                    End If
                    oTabela.Rows.Add(oLinhaEventos)
                Next
            End Using

            'deixa os eventos ordenados
            oTabela.DefaultView.Sort = "data desc, hora desc"
            ' ToTable creates a new table in the view's order. After this, oTabela refers to the
            ' sorted copy, with accesses and events interleaved by date and time.
            oTabela = oTabela.DefaultView.ToTable

            'deleta a mais
            If oTabela.Rows.Count > NroRegistros Then
                ' Up to NroRegistros accesses plus up to NroRegistros events are loaded. Deleting
                ' from the last index down to NroRegistros keeps the newest NroRegistros rows; for
                ' example, 50 + 50 rows are trimmed to 50.
                For i = oTabela.Rows.Count - 1 To NroRegistros Step -1
                    oTabela.Rows.RemoveAt(i)
                Next
            End If
        End If

        Return oTabela
    End Function

    ''' <summary>
    ''' Rebuilds a comma-separated id list from parsed numbers: " 3, 5,,7" becomes "3,5,7". Blank
    ''' entries are skipped, and any non-integer entry, such as "3;5", throws ArgumentException.
    ''' </summary>
    Private Shared Function FiltroListaIDs(ByVal lista As String) As String
        Dim ids As New System.Collections.Generic.List(Of String)
        For Each parte As String In lista.Split(","c)
            Dim valor As String = parte.Trim()
            If valor.Length = 0 Then Continue For
            Dim id As Long
            If Not Long.TryParse(valor, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, id) Then
                Throw New ArgumentException("Lista de IDs inválida.", "lista")
            End If
            ' Each id is written back with the invariant culture, so only digits and a leading
            ' minus sign appear in the output.
            ids.Add(id.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", ids)
    End Function

    Public Function AcompanhamentosUltimoAcesso() As Integer
        Dim oConsultas As New Consultas(minhaSESSAO)
        Dim ultimoReg As New DataTable
        ' Row count 1 with descending order returns only the highest confirmed access id; an empty
        ' table gives 0, which makes the next timer query return all confirmed accesses.
        ultimoReg = oConsultas.RetornaTabela("SELECT id FROM eventos_acessos where confirmado = " & oConsultas.BooleanSQL(True) & " ORDER BY id DESC", 1, False)

        If ultimoReg.Rows.Count > 0 Then
            Return CInt(ultimoReg.Rows(0)("id").ToString)
        Else
            Return 0
        End If

    End Function

    Public Function AcompanhamentosUltimoRegEventos() As Integer
        Dim oConsultas As New Consultas(minhaSESSAO)
        Dim ultimoReg As New DataTable
        ' Returns the highest event record id, or 0 if there are none; this is the starting value
        ' for AcompanhamentosDtAvisos' UltimoRegEvento.
        ultimoReg = oConsultas.RetornaTabela("select id from eventos_registros order by id desc", 1, False)

        If ultimoReg.Rows.Count > 0 Then
            Return CInt(ultimoReg.Rows(0)("id"))
        Else
            Return 0
        End If
    End Function

    Public Function AcompanhamentosTestaMostraAviso(ByVal acesso_id As Integer) As Integer
        Dim oConsultas As New Consultas(minhaSESSAO)

        ' The access id must exist and have non-null person and equipment ids; otherwise Rows(0)
        ' or CInt fails.
        Using tabelaAcesso As DataTable = oConsultas.RetornaTabela("select pessoa_id, equipamento_id from eventos_acessos where id = " & acesso_id.ToString, 0, False)
            Dim mensagemEspecifica As New Comum.MensagensEspecificas(minhaSESSAO)
            ' The person and equipment of the access are passed to MensagensEspecificas.RetornaID,
            ' and its result is returned unchanged.
            Return mensagemEspecifica.RetornaID(CInt(tabelaAcesso.Rows(0)("pessoa_id")), CInt(tabelaAcesso.Rows(0)("equipamento_id")), True)
        End Using
    End Function

    ''' <summary>
    ''' Merges new accesses (DT, normally from dtAcompanhamentos in timer mode) and new event
    ''' records into the grid table dtGrade, keeping at most NroRegistros rows. GeraAviso is raised
    ''' for each access that was not denied, and UltimoRegistroID for each event added.
    ''' </summary>
    Public Function AcompanhamentosDtAvisos(ByVal dtGrade As DataTable, ByVal DT As DataTable, ByVal UsarMascaraNIdentificador As Boolean, ByVal UltimoRegEvento As Integer, ByVal NroRegistros As Integer) As DataTable
        Dim oLinha As DataRow, oNovaLinha As DataRow, oConsultas As Comum.Consultas
        Dim dt2 As DataTable, linha As DataRow, i As Integer, strColuna As String
        Dim Evento As DataRow

        'se houver novas entradas
        If dtGrade.Rows.Count = 0 Then
            If DT.Rows.Count > 0 Then
                ' An empty grid simply takes DT itself, masking the identifier column through
                ' OcultaColuna when requested, instead of copying rows.
                dtGrade = DT

                If UsarMascaraNIdentificador Then
                    strColuna = "n_identificador"
                    Comum.modPUBLICO.OcultaColuna(dtGrade, strColuna)
                End If

                For Each linha In dtGrade.Rows
                    If Not CBool(linha("negado")) Then
                        RaiseEvent GeraAviso(CInt(linha("id")))
                    End If
                Next
            End If
        Else
            ' Columns 0 to 9 are copied by position, so dtGrade must follow dtAcompanhamentos'
            ' order: id, data, hora, n_identificador, nome, tipo, equipamento, negado,
            ' tipo_acesso, hora_formatada.
            For Each oLinha In DT.Rows
                oNovaLinha = dtGrade.NewRow
                With oNovaLinha
                    .Item(0) = oLinha(0).ToString
                    .Item(1) = oLinha(1).ToString
                    .Item(2) = oLinha(2).ToString
                    .Item(3) = oLinha(3).ToString
                    .Item(4) = oLinha(4).ToString
                    .Item(5) = oLinha(5).ToString
                    .Item(6) = oLinha(6).ToString
                    .Item(7) = oLinha(7).ToString
                    .Item(8) = oLinha(8).ToString
                    .Item(9) = oLinha(9).ToString

                    .Item("evento") = False
                    .Item("urgente") = False
                End With

                'mascara no nº de identificador
                If UsarMascaraNIdentificador Then
                    If oNovaLinha("n_identificador") IsNot DBNull.Value Then
                        ' The mask keeps the length: "12345" becomes "*****".
                        oNovaLinha("n_identificador") = StrDup(oNovaLinha("n_identificador").ToString.Length, "*")
                    End If
                End If

                ' Rows arrive oldest first, so inserting each at index 0 leaves the newest access
                ' at the top.
                dtGrade.Rows.InsertAt(oNovaLinha, 0)

                If Not CBool(oNovaLinha("negado")) Then
                    RaiseEvent GeraAviso(CInt(oNovaLinha("id")))
                End If

                'deleta o último.
                If NroRegistros < dtGrade.Rows.Count Then dtGrade.Rows.RemoveAt(dtGrade.Rows.Count - 1)

            Next
        End If

        '********* insere eventos

        oConsultas = New Comum.Consultas(minhaSESSAO)
        ' Fetches every event record after UltimoRegEvento, in ascending id order, so the last
        ' UltimoRegistroID raised carries the highest id.
        dt2 = oConsultas.RetornaTabela("SELECT * FROM eventos_registros WHERE ID > " & UltimoRegEvento.ToString & " ORDER BY ID", 0, False)

        ' If the grid still has no columns, for example when both tables were empty, it takes DT's
        ' schema so event rows can be created.
        If ((dt2.Rows.Count <> 0) And (dtGrade.Columns.Count = 0)) Then
            dtGrade = DT
            If UsarMascaraNIdentificador Then
                strColuna = "n_identificador"
                Comum.modPUBLICO.OcultaColuna(dtGrade, strColuna)
            End If
        End If

        For i = 0 To dt2.Rows.Count - 1
            Evento = dtGrade.NewRow
            With Evento
                .Item("id") = dt2.Rows(i)("id").ToString
                .Item("data") = dt2.Rows(i)("data").ToString
                .Item("hora") = dt2.Rows(i)("hora").ToString
                .Item("n_identificador") = ""
                .Item("nome") = ""
                .Item("tipo") = dt2.Rows(i)("descricao").ToString
                .Item("equipamento") = ""
                .Item("negado") = False
                .Item("tipo_acesso") = 0
                .Item("hora_formatada") = Comum.modPUBLICO.HoraSegundos(CInt(dt2.Rows(i)("hora")))

                .Item("evento") = True
                If CByte(dt2.Rows(i)("tipo")) = 1 Then
                    .Item("urgente") = True
                Else
                    .Item("urgente") = False
                End If
            End With

            dtGrade.Rows.InsertAt(Evento, 0)
            ' Raising the id lets the handler move its UltimoRegEvento forward, so the next call
            ' does not add the same event twice.
            RaiseEvent UltimoRegistroID(CInt(dt2.Rows(i)("id")))
        Next

        dt2.Dispose()

        'deleta a mais
        If dtGrade.Rows.Count > NroRegistros Then
            ' Removing indexes from NroRegistros to the end drops the oldest rows left at the
            ' bottom after the events were added.
            For i = dtGrade.Rows.Count - 1 To NroRegistros Step -1
                dtGrade.Rows.RemoveAt(i)
            Next
        End If

        Return dtGrade
    End Function

End Class
