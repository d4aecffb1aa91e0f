' Builds report data about people and their access events from SQL text assembled at run time. The
' export method takes rows from DtAcessosPessoal and writes them as text, using the layout rows in
' Layout_Acesso_Pessoal for the header, the footer and the fields on each line. Two statistics
' methods count confirmed, non-denied accesses, one grouped by day and one by hour, each split by
' classification. The listing method searches people from a filter structure. Each query applies
' the caller's filters first, then adds the session user's restriction lists for any filter the
' caller left at zero, and each statistics or listing result carries a company logo.
Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.DBA

Partial Public Class Relatorios

    ''' <summary>
    ''' Builds the output in three steps: a header, one line per access row, then a footer. The
    ''' layout rows hold campo codes: 0 is the header, 1 is the footer, and 2 to 13 are fields
    ''' written on each record line in ordem order. For a field, valor is a format string, a
    ''' literal, a width or a flag. Every record line starts with a line break, so the text never
    ''' ends with a newline.
    ''' </summary>
    Public Function ArquivoExportacaoAcessosPessoal(ByVal DataInicio As Date, ByVal DataFim As Date, Optional ByVal PessoaID As Integer = 0, Optional ByVal HoraInicio As String = "", Optional ByVal HoraFim As String = "", Optional ByVal FiltroTipoAcesso As Integer = 0, Optional ByVal FiltroSentido As Integer = 0, Optional ByVal Equipamentos As String = "", Optional ByVal EmpresaID As Integer = 0, Optional ByVal ClassificacaoID As Integer = 0, Optional ByVal Filtro1ID As Integer = 0, Optional ByVal Filtro2ID As Integer = 0, Optional ByVal Filtro3ID As Integer = 0, Optional ByVal Filtro4ID As Integer = 0, Optional ByVal Filtro5ID As Integer = 0, Optional ByVal FuncaoID As Integer = 0, Optional ByVal SomentePrimeiraEUltima As Boolean = False, Optional ByVal ExportarAcessosNegados As Boolean = False, Optional Periferico As Galnelia.Comum.TiposPerifericos = TiposPerifericos.TODOS) As System.Text.StringBuilder

        Dim SBArquivo As New System.Text.StringBuilder
        Dim Linha As Integer
        ' A value of -1 means no header or footer row was found. If several layout rows share
        ' campo 0 or 1, the scan below keeps the last one.
        Dim LinhaCAB As Integer = -1
        Dim LinhaRODAPE As Integer = -1
        Dim EquipamentosTabela As New Galnelia.Comum.Equipamentos(minhaSESSAO)
        Dim CodCartao As Integer
        Dim NCartao As Boolean
        Dim campo As String
        Dim contador As Integer
        Dim bd As IDBConnection = Cria_Database(minhaSESSAO)
        Dim DT As DataTable
        Dim DTLayout As DataTable

        Dim rel As Relatorios.stuRELATORIO = DtAcessosPessoal(DataInicio, DataFim, PessoaID, HoraInicio, HoraFim, FiltroTipoAcesso, FiltroSentido, Equipamentos, True, EmpresaID, ClassificacaoID, Filtro1ID, Filtro2ID, Filtro3ID, Filtro4ID, Filtro5ID, FuncaoID, SomentePrimeiraEUltima, Periferico, False)
        DT = rel.DT

        ' The ordem column sets the left-to-right order of the fields on every record line. A
        ' header or footer row never matches a Select Case branch, so it is not repeated on each
        ' record.
        DTLayout = bd.RetornaTabela("SELECT ordem,campo,valor FROM Layout_Acesso_Pessoal order by ordem", 0)

        For Linha = 0 To DTLayout.Rows.Count - 1
            If CInt(DTLayout.Rows(Linha).Item("campo")) = 0 Then
                LinhaCAB = Linha
            ElseIf CInt(DTLayout.Rows(Linha).Item("campo")) = 1 Then
                LinhaRODAPE = Linha
            End If
        Next

        'Cabecalho            
        If LinhaCAB <> -1 AndAlso Not IsDBNull(DTLayout.Rows(LinhaCAB).Item("valor")) Then
            ' The header is written without a line break. The break that opens the first record
            ' puts the header on a line of its own.
            SBArquivo.Append(DTLayout.Rows(LinhaCAB).Item("valor"))
        End If

        With DT
            ' Sorting and filtering go through DefaultView, so the rows in DT keep their order.
            ' The loop reads every value through the view.
            .DefaultView.Sort = "data, hora"
            If ExportarAcessosNegados = False Then
                ' Denied accesses are dropped unless the caller asks for them. BooleanSQL supplies
                ' the false literal in the form the database expects.
                .DefaultView.RowFilter = "negado = " + bd.BooleanSQL(False)
            End If
            For Linha = 0 To .DefaultView.Count - 1
                ' A break comes before each record rather than after it. With no rows, the output
                ' holds only the header and the footer.
                SBArquivo.AppendLine()
                For contador = 0 To DTLayout.Rows.Count - 1
                    ' A layout row with a null valor is skipped on every record, including a
                    ' sequence-number field.
                    If Not IsDBNull(DTLayout.Rows(contador).Item("valor")) Then
                        Dim valor As String = DTLayout.Rows(contador).Item("valor")
                        Select Case CInt(DTLayout.Rows(contador).Item("campo"))
                            Case 2
                                ' Writes the 1-based record number, formatted with valor as a
                                ' numeric format string. For example, valor "00000" on the third
                                ' record gives "00003".
                                SBArquivo.Append((Linha + 1).ToString(valor))
                            Case 3
                                ' Writes valor as literal text on every line, for example a fixed
                                ' separator.
                                SBArquivo.Append(valor)
                            Case 4
                                If IsNumeric(valor) Then
                                    ' Writes as many spaces as valor gives, so "5" adds five
                                    ' spaces. A non-numeric valor adds nothing.
                                    SBArquivo.Append(" "c, CInt(valor))
                                End If
                            Case 5 ' Código do Cartão
                                ' A null value becomes an empty string, so Formatar still runs
                                ' with the layout's valor. The third argument to Formatar is False
                                ' for campo 5 and 6, True for 7, 8, 11 and 12, and set from valor
                                ' for 13.
                                If IsDBNull(.DefaultView.Item(Linha).Item("n_identificador")) Then
                                    campo = ""
                                Else
                                    campo = .DefaultView.Item(Linha).Item("n_identificador")
                                End If
                                SBArquivo.Append(Formatar(campo, valor, False))
                            Case 6
                                If IsDBNull(.DefaultView.Item(Linha).Item("n_folha")) Then
                                    campo = ""
                                Else
                                    campo = .DefaultView.Item(Linha).Item("n_folha")
                                End If
                                SBArquivo.Append(Formatar(campo, valor, False))
                            Case 7 ' Nome Pessoa    
                                If IsDBNull(.DefaultView.Item(Linha).Item("Nome")) Then
                                    campo = ""
                                Else
                                    campo = .DefaultView.Item(Linha).Item("Nome")
                                End If
                                SBArquivo.Append(Formatar(campo, valor, True))
                            Case 8
                                If IsDBNull(.DefaultView.Item(Linha).Item("RG")) Then
                                    campo = ""
                                Else
                                    campo = .DefaultView.Item(Linha).Item("RG")
                                End If

                                SBArquivo.Append(Formatar(campo, valor, True))
                            Case 9 ' Data 
                                ' Reads Data with CDate and formats it with valor as a date
                                ' pattern. There is no null check, so this column must hold a
                                ' value.
                                SBArquivo.Append(CDate(.DefaultView.Item(Linha).Item("Data")).ToString(valor))
                            Case 10 ' Hora 
                                ' Hora_c is read as a date and formatted with valor, so valor is
                                ' expected to be a time pattern such as "HHmm".
                                SBArquivo.Append(CDate(.DefaultView.Item(Linha).Item("Hora_c")).ToString(valor))
                            Case 11 ' Nome do Equipamento 
                                If IsDBNull(.DefaultView.Item(Linha).Item("nome_equipamento")) Then
                                    campo = ""
                                Else
                                    campo = .DefaultView.Item(Linha).Item("nome_equipamento")
                                End If
                                SBArquivo.Append(Formatar(campo, valor, True))
                            Case 12 ' Descrição Evento
                                If IsDBNull(.DefaultView.Item(Linha).Item("Descricao")) Then
                                    campo = ""
                                Else
                                    campo = .DefaultView.Item(Linha).Item("Descricao")
                                End If
                                SBArquivo.Append(Formatar(campo, valor, True))
                            Case 13 ' Código do Equipamento

                                ' Looks up the equipment code by matching the equipment
                                ' description to nome_equipamento, with single quotes doubled. It
                                ' runs one query per record line that uses this field.
                                If IsDBNull(.DefaultView.Item(Linha).Item("nome_equipamento")) Then
                                    campo = ""
                                Else
                                    Using dt_codigo As DataTable = bd.RetornaTabela("select codigo from equipamentos where descricao = '" & .DefaultView.Item(Linha).Item("nome_equipamento").ToString.Replace("'", "''") & "'", 0)
                                        ' The code is taken from the first matching row.
                                        campo = dt_codigo.Rows(0).Item("codigo").ToString
                                    End Using
                                End If

                                ' The flag passed to Formatar comes from valor. TryParse leaves 0
                                ' for non-numeric text, so valor "6" gives True while "" or "abc"
                                ' gives False.
                                CodCartao = 0
                                Integer.TryParse(valor, CodCartao)
                                If CodCartao > 0 Then
                                    NCartao = True
                                Else
                                    NCartao = False
                                End If

                                SBArquivo.Append(Formatar(campo, valor, NCartao))
                        End Select
                    End If
                Next
            Next

        End With

        'Rodape
        If LinhaRODAPE <> -1 AndAlso Not IsDBNull(DTLayout.Rows(LinhaRODAPE).Item("valor")) Then
            ' The footer goes on its own line after the last record, or directly after the header
            ' when there are no rows.
            SBArquivo.AppendLine()
            SBArquivo.Append(DTLayout.Rows(LinhaRODAPE).Item("valor"))

        End If

        ' Both tables are disposed once the builder holds all the text. The caller receives only
        ' the StringBuilder.
        DT.Dispose()
        DTLayout.Dispose()

        Return SBArquivo

    End Function

    ''' <summary>
    ''' Counts confirmed, non-denied accesses per day and classification for people whose state is
    ''' not Desligado. The date range is inclusive at both ends. The result holds the table and the
    ''' logo of a company chosen after the query.
    ''' </summary>
    Public Function DtEstatisticaDiaClassif(ByVal DataInicio As Date, ByVal DataFim As Date, Optional ByVal EquipamentoID As Integer = 0, Optional ByVal EmpresaID As Integer = 0, Optional ByVal ClassificacaoID As Integer = 0, Optional ByVal Filtro1ID As Integer = 0, Optional ByVal Filtro2ID As Integer = 0, Optional ByVal Filtro3ID As Integer = 0, Optional ByVal Filtro4ID As Integer = 0, Optional ByVal Filtro5ID As Integer = 0) As Relatorios.stuRELATORIO

        Dim rel As Relatorios.stuRELATORIO = New Relatorios.stuRELATORIO
        Dim cons As Galnelia.Comum.Consultas
        Dim SBSQL As StringBuilder = New StringBuilder
        Dim DT As DataTable
        Dim linha As Integer
        Dim empresaTabela As Empresas
        Dim usuarios As Galnelia.Comum.Usuarios
        Dim Restricao As String
        Dim DTAux As DataTable

        cons = New Galnelia.Comum.Consultas(minhaSESSAO)
        usuarios = New Galnelia.Comum.Usuarios(minhaSESSAO)
        empresaTabela = New Empresas(minhaSESSAO, False, False)

        With SBSQL
            ' The tables are joined through conditions in the WHERE clause, so only events whose
            ' person has a classification are counted.
            .Append("SELECT count(eventos_acessos.id) as Quant, eventos_acessos.Data, classificacoes.descricao as ")
            .Append("classificacao ")
            .Append("FROM eventos_acessos, classificacoes, pessoas ")
            .Append("WHERE eventos_acessos.confirmado = ")
            .Append(cons.BooleanSQL(True))
            .Append("and eventos_acessos.negado = ")
            .Append(cons.BooleanSQL(False))
            .Append(" AND pessoas.classificacao_id = classificacoes.id ")
            .Append(" AND pessoas.id = eventos_acessos.pessoa_id ")
            .Append(" and pessoas.estado <> ")
            .Append(CStr(TipoEstadoPessoa.Desligado))
            .Append(" AND (eventos_acessos.data between ")
            .Append(cons.DataSQL(DataInicio))
            .Append(" AND ")
            .Append(cons.DataSQL(DataFim))
            .Append(") ")

            ' Any nonzero EquipamentoID filters, even a negative one. The company and
            ' classification filters apply only to values above zero, so a negative EmpresaID
            ' applies neither a direct filter nor the restriction list.
            If EquipamentoID <> 0 Then
                .Append(" and eventos_acessos.equipamento_id = ")
                .Append(EquipamentoID)
            End If

            If EmpresaID > 0 Then
                .Append(" and pessoas.empresa_id = ")
                .Append(EmpresaID)
            End If

            If ClassificacaoID > 0 Then
                .Append(" and pessoas.classificacao_id = ")
                .Append(ClassificacaoID)
            End If

            If Filtro1ID > 0 Then
                SBSQL.Append(" and pessoas.filtro1_id = ")
                SBSQL.Append(Filtro1ID.ToString)
            End If
            If Filtro2ID > 0 Then
                SBSQL.Append(" and pessoas.filtro2_id = ")
                SBSQL.Append(Filtro2ID.ToString)
            End If
            If Filtro3ID > 0 Then
                SBSQL.Append(" and pessoas.filtro3_id = ")
                SBSQL.Append(Filtro3ID.ToString)
            End If
            If Filtro4ID > 0 Then
                SBSQL.Append(" and pessoas.filtro4_id = ")
                SBSQL.Append(Filtro4ID.ToString)
            End If
            If Filtro5ID > 0 Then
                SBSQL.Append(" and pessoas.filtro5_id = ")
                SBSQL.Append(Filtro5ID.ToString)
            End If

            ' The user's restriction text is appended as-is after IN, so it is expected to be a
            ' parenthesized list. It is applied only when the caller did not pick a specific
            ' classification.
            Restricao = usuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
            If Restricao.Length <> 0 And ClassificacaoID = 0 Then
                SBSQL.Append(" and pessoas.classificacao_id in ")
                SBSQL.Append(Restricao)
            End If

            Restricao = usuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If Restricao.Length <> 0 And EmpresaID = 0 Then
                SBSQL.Append(" and pessoas.empresa_id in ")
                SBSQL.Append(Restricao)
            End If

            ' Equipment restrictions follow the same rule: they apply only when no single
            ' equipment was chosen.
            Restricao = usuarios.RetornaRestricoesEquipamentos(minhaSESSAO.DadosUsuario.ID)
            If Restricao.Length <> 0 And EquipamentoID = 0 Then
                SBSQL.Append(" and eventos_acessos.equipamento_id in ")
                SBSQL.Append(Restricao)
            End If

            ' Grouping by day and classification yields one row per pair, with its count in Quant,
            ' sorted by date and then by description.
            .Append(" GROUP BY eventos_acessos.data, classificacoes.descricao")
            .Append(" ORDER BY eventos_acessos.data, classificacoes.descricao")
        End With

        DT = cons.RetornaTabela(SBSQL.ToString, 0, False)
        ' Adds a display column for the date in dd/MM/yyyy form, filled row by row from the data
        ' column.
        DT.Columns.Add("data_f", GetType(String))
        For linha = 0 To DT.Rows.Count - 1
            DT.Rows.Item(linha).Item("data_f") = CDate(DT.Rows.Item(linha).Item("data")).ToString("dd/MM/yyyy")
        Next

        ' Picks the company for the logo. It defaults to 1 when none was given, but when the user
        ' has company restrictions, the first id returned from that list replaces it, even if the
        ' caller passed a company.
        If EmpresaID = 0 Then
            EmpresaID = 1
        End If

        Restricao = usuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)

        If String.IsNullOrEmpty(Restricao) = False Then
            ' The restriction text is used again as the IN list, so the logo always comes from a
            ' company the user is limited to.
            DTAux = cons.RetornaTabela("select id from empresas where id in " & Restricao, 1, False)
            Try
                If DTAux.Rows.Count > 0 Then
                    EmpresaID = CInt(DTAux.Rows(0).Item("id"))
                End If
            Finally
                ' The Finally block disposes the lookup table whether or not reading the id
                ' succeeded.
                If DTAux IsNot Nothing Then
                    DTAux.Dispose()
                End If
            End Try
        End If
        rel.Logo = empresaTabela.RetornaLogo(EmpresaID)

        rel.DT = DT

        Return rel

    End Function

    ''' <summary>
    ''' Uses the same filters and restrictions as the daily statistics, but groups the counts by
    ''' hour bucket and classification.
    ''' </summary>
    Public Function DtEstatisticaMaiorMovimento(ByVal DataInicio As Date, ByVal DataFim As Date, Optional ByVal EquipamentoID As Integer = 0, Optional ByVal EmpresaID As Integer = 0, Optional ByVal ClassificacaoID As Integer = 0, Optional ByVal Filtro1ID As Integer = 0, Optional ByVal Filtro2ID As Integer = 0, Optional ByVal Filtro3ID As Integer = 0, Optional ByVal Filtro4ID As Integer = 0, Optional ByVal Filtro5ID As Integer = 0) As Relatorios.stuRELATORIO

        Dim rel As Relatorios.stuRELATORIO = New Relatorios.stuRELATORIO
        Dim cons As Galnelia.Comum.Consultas
        Dim SBSQL As StringBuilder = New StringBuilder
        Dim DT As DataTable
        Dim linha As Integer
        Dim empresaTabela As Empresas
        Dim usuarios As Galnelia.Comum.Usuarios
        Dim Restricao As String
        Dim DTAux As DataTable

        cons = New Galnelia.Comum.Consultas(minhaSESSAO)
        usuarios = New Galnelia.Comum.Usuarios(minhaSESSAO)
        empresaTabela = New Empresas(minhaSESSAO, False, False)

        With SBSQL
            ' Dividing hora by 3600 sets the bucket. A stored 30600 falls in bucket 8, or 8.5 if
            ' the database keeps fractions.
            .Append("SELECT count(eventos_acessos.id) as Quant, (eventos_acessos.hora / 3600) as hora_c, ")
            .Append("classificacoes.descricao as classificacao ")
            .Append("FROM eventos_acessos, classificacoes, pessoas ")
            .Append("WHERE eventos_acessos.confirmado = ")
            .Append(cons.BooleanSQL(True))
            .Append(" and eventos_acessos.negado = ")
            .Append(cons.BooleanSQL(False))
            .Append(" AND pessoas.classificacao_id = classificacoes.id ")
            .Append(" AND pessoas.id = eventos_acessos.pessoa_id ")
            .Append(" and pessoas.estado <> ")
            ' People whose estado is 3 are excluded from the counts.
            .Append(3)
            .Append(" AND (eventos_acessos.data between ")
            .Append(cons.DataSQL(DataInicio))
            .Append(" AND ")
            .Append(cons.DataSQL(DataFim))
            .Append(") ")

            If EquipamentoID <> 0 Then
                .Append(" and eventos_acessos.equipamento_id = ")
                .Append(EquipamentoID)
            End If

            If EmpresaID > 0 Then
                .Append(" and pessoas.empresa_id = ")
                .Append(EmpresaID)
            End If

            If ClassificacaoID > 0 Then
                .Append(" and pessoas.classificacao_id = ")
                .Append(ClassificacaoID)
            End If

            If Filtro1ID > 0 Then
                SBSQL.Append(" and pessoas.filtro1_id = ")
                SBSQL.Append(Filtro1ID.ToString)
            End If
            If Filtro2ID > 0 Then
                SBSQL.Append(" and pessoas.filtro2_id = ")
                SBSQL.Append(Filtro2ID.ToString)
            End If
            If Filtro3ID > 0 Then
                SBSQL.Append(" and pessoas.filtro3_id = ")
                SBSQL.Append(Filtro3ID.ToString)
            End If
            If Filtro4ID > 0 Then
                SBSQL.Append(" and pessoas.filtro4_id = ")
                SBSQL.Append(Filtro4ID.ToString)
            End If
            If Filtro5ID > 0 Then
                SBSQL.Append(" and pessoas.filtro5_id = ")
                SBSQL.Append(Filtro5ID.ToString)
            End If

            Restricao = usuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
            If Restricao.Length <> 0 And ClassificacaoID = 0 Then
                SBSQL.Append(" and pessoas.classificacao_id in ")
                SBSQL.Append(Restricao)
            End If

            Restricao = usuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If Restricao.Length <> 0 And EmpresaID = 0 Then
                SBSQL.Append(" and pessoas.empresa_id in ")
                SBSQL.Append(Restricao)
            End If

            Restricao = usuarios.RetornaRestricoesEquipamentos(minhaSESSAO.DadosUsuario.ID)
            If Restricao.Length <> 0 And EquipamentoID = 0 Then
                SBSQL.Append(" and eventos_acessos.equipamento_id in ")
                SBSQL.Append(Restricao)
            End If

            ' There is no ORDER BY here, so row order is whatever the database returns.
            .Append(" GROUP BY (eventos_acessos.hora / 3600), classificacoes.descricao")
        End With

        DT = cons.RetornaTabela(SBSQL.ToString, 0, False)
        DT.Columns.Add("hora_f", GetType(String))
        For linha = 0 To DT.Rows.Count - 1
            ' Builds the label from hora_c. A dot in its text is replaced by a comma before CInt,
            ' and the integer is padded to two digits, so bucket 8 becomes "08 horas".
            DT.Rows.Item(linha).Item("hora_f") = CInt(DT.Rows.Item(linha).Item("hora_c").ToString.Replace(".", ",")).ToString("00") + " horas"
        Next

        ' Chooses the logo company by the same rule as the daily statistics: default 1, replaced
        ' by the first company in the user's restriction list.
        If EmpresaID = 0 Then
            EmpresaID = 1
        End If

        Restricao = usuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)

        If String.IsNullOrEmpty(Restricao) = False Then
            DTAux = cons.RetornaTabela("select id from empresas where id in " & Restricao, 1, False)
            Try
                If DTAux.Rows.Count > 0 Then
                    EmpresaID = CInt(DTAux.Rows(0).Item("id"))
                End If
            Finally
                If DTAux IsNot Nothing Then
                    DTAux.Dispose()
                End If
            End Try
        End If

        rel.Logo = empresaTabela.RetornaLogo(EmpresaID)
        rel.DT = DT

        Return rel

    End Function

    ''' <summary>
    ''' Checks the date fields first, then builds a WHERE text from DADOS and a SELECT with the
    ''' joined tables. In landscape mode it swaps the filter ids for their descriptions. It then
    ''' applies the identifier mask setting and attaches the logo of the first row's company.
    ''' </summary>
    Public Function PessoasListagemSimples(ByRef DADOS As Relatorios.stuREL_PESSOAS, Optional ByVal Paisagem As Boolean = False) As Relatorios.stuLISTAPESSOAS

        Dim SBWHERE As StringBuilder = New StringBuilder
        Dim cons As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim SBSQL As New StringBuilder
        Dim retorno As Relatorios.stuLISTAPESSOAS = Nothing
        Dim usuarios As Galnelia.Comum.Usuarios = New Galnelia.Comum.Usuarios(minhaSESSAO)
        Dim empresaTabela As Empresas = New Empresas(minhaSESSAO, False, False)
        Dim Restricao As String

        'Verifica datas
        retorno.resultado = Pessoas_Valida_Datas(DADOS)
        ' On a date validation failure, the method returns at once with dt set to Nothing. Callers
        ' must check resultado before using dt.
        If retorno.resultado <> ResultadoListagemPessoas.OK Then
            retorno.dt = Nothing
            Return retorno
        End If

        SBWHERE.Length = 0

        'Prepara WHERE
        If DADOS.n_identificador.Trim.Length <> 0 Then
            ' No wildcards are added, so this is an exact match unless the text itself holds % or
            ' _. The name filter adds a trailing %, which makes it a case-insensitive prefix
            ' match.
            SBWHERE.Append(" AND pessoas.n_identificador LIKE '")
            SBWHERE.Append(DADOS.n_identificador.Replace("'", "''"))
            SBWHERE.Append("'")
        End If
        If DADOS.nome.Trim.Length <> 0 Then
            SBWHERE.Append(" AND UCASE(pessoas.nome) LIKE UCASE('")
            SBWHERE.Append(DADOS.nome.Replace("'", "''"))
            SBWHERE.Append("%')")
        End If
        ' Company and classification filter on any nonzero value, while the five filtros filter
        ' only on values above zero.
        If DADOS.empresa_id <> 0 Then
            SBWHERE.Append(" AND pessoas.empresa_id = ")
            SBWHERE.Append(DADOS.empresa_id)
        End If
        If DADOS.classificacao_id <> 0 Then
            SBWHERE.Append(" AND pessoas.classificacao_id = ")
            SBWHERE.Append(DADOS.classificacao_id)
        End If

        If DADOS.filtro1_id > 0 Then
            SBWHERE.Append(" and pessoas.filtro1_id = ")
            SBWHERE.Append(DADOS.filtro1_id)
        End If
        If DADOS.filtro2_id > 0 Then
            SBWHERE.Append(" and pessoas.filtro2_id = ")
            SBWHERE.Append(DADOS.filtro2_id)
        End If
        If DADOS.filtro3_id > 0 Then
            SBWHERE.Append(" and pessoas.filtro3_id = ")
            SBWHERE.Append(DADOS.filtro3_id)
        End If
        If DADOS.filtro4_id > 0 Then
            SBWHERE.Append(" and pessoas.filtro4_id = ")
            SBWHERE.Append(DADOS.filtro4_id)
        End If
        If DADOS.filtro5_id > 0 Then
            SBWHERE.Append(" and pessoas.filtro5_id = ")
            SBWHERE.Append(DADOS.filtro5_id)
        End If
        ' A situacao of -1 means no state filter here, but the query built later then hides
        ' Desligado people.
        If DADOS.situacao <> -1 Then
            SBWHERE.Append(" AND pessoas.estado = ")
            SBWHERE.Append(DADOS.situacao)
        End If
        If DADOS.horarios_id <> 0 Then
            SBWHERE.Append(" AND pessoas.horario_id = ")
            SBWHERE.Append(DADOS.horarios_id)
        End If
        If DADOS.nivel_id <> 0 Then
            SBWHERE.Append(" AND pessoas.nivel_id = ")
            SBWHERE.Append(DADOS.nivel_id)
        End If
        ' The validity range applies only when both masked fields are filled; a single filled
        ' bound is ignored. Date.Parse reads the text with the current culture.
        If DADOS.validade_ini <> "__/__/____" And DADOS.validade_fim <> "__/__/____" Then
            SBWHERE.Append(" AND pessoas.validade_data_ini >= ")
            SBWHERE.Append(cons.DataSQL(Date.Parse(DADOS.validade_ini)))
            SBWHERE.Append(" AND pessoas.validade_data_fim <= ")
            SBWHERE.Append(cons.DataSQL(Date.Parse(DADOS.validade_fim)))
        End If
        If DADOS.aniversario_ini <> "__/__" And DADOS.aniversario_fim <> "__/__" Then
            ' Day and month are combined as MONTH * 100 + DAY and compared as one range. For
            ' example, 10/03 to 20/04 keeps 25/03.
            ' Both values are read as dd/MM, with the day at position 0 and the month at position 3.
            Dim AnivIni As Integer = Integer.Parse(DADOS.aniversario_ini.Substring(3, 2)) * 100 + Integer.Parse(DADOS.aniversario_ini.Substring(0, 2))
            Dim AnivFim As Integer = Integer.Parse(DADOS.aniversario_fim.Substring(3, 2)) * 100 + Integer.Parse(DADOS.aniversario_fim.Substring(0, 2))
            ' The range does not wrap around the year. For example, 20/12 to 10/01 gives 1220 to
            ' 110, and no birthday meets both bounds.
            SBWHERE.Append(" AND (MONTH(pessoas.nascimento) * 100 + DAY(pessoas.nascimento) >= ")
            SBWHERE.Append(AnivIni.ToString())
            SBWHERE.Append(" AND ")
            SBWHERE.Append("MONTH(pessoas.nascimento) * 100 + DAY(pessoas.nascimento) <= ")
            SBWHERE.Append(AnivFim.ToString())
            SBWHERE.Append(")")
        End If
        ' The inclusion date range is inclusive at both ends, and like validity, it needs both
        ' bounds filled.
        If DADOS.inclusao_inicio <> "__/__/____" And DADOS.inclusao_fim <> "__/__/____" Then
            SBWHERE.Append(" AND pessoas.criacao_data >= ")
            SBWHERE.Append(cons.DataSQL(Date.Parse(DADOS.inclusao_inicio)))
            SBWHERE.Append(" AND pessoas.criacao_data <= ")
            SBWHERE.Append(cons.DataSQL(Date.Parse(DADOS.inclusao_fim)))
        End If
        ' The observation and plate searches are contains-matches, with % on both sides, and are
        ' case-insensitive.
        If DADOS.obs.Trim.Length > 0 Then
            SBWHERE.Append(" AND UCASE(pessoas.obs) LIKE UCASE('%")
            SBWHERE.Append(DADOS.obs.Replace("'", "''"))
            SBWHERE.Append("%')")
        End If

        If DADOS.placa.Trim.Length > 0 Then
            ' The plate search adds join conditions on pessoas_veiculos and veiculos. The FROM
            ' clause adds those tables under the same condition, so the two checks must stay in
            ' step.
            SBWHERE.Append(" and pessoas_veiculos.pessoa_id = pessoas.id and pessoas_veiculos.veiculo_id = veiculos.id")
            SBWHERE.Append(" and ucase(veiculos.placa) like ucase('%")
            SBWHERE.Append(DADOS.placa.Replace("'", "''"))
            SBWHERE.Append("%')")
        End If


        ' Classification and company restrictions apply only when the caller left that filter at
        ' zero. This listing applies no equipment restriction.
        Restricao = usuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
        If Restricao.Length <> 0 And DADOS.classificacao_id = 0 Then
            SBWHERE.Append(" and pessoas.classificacao_id in ")
            SBWHERE.Append(Restricao)
        End If

        Restricao = usuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
        If Restricao.Length <> 0 And DADOS.empresa_id = 0 Then
            SBWHERE.Append(" and pessoas.empresa_id in ")
            SBWHERE.Append(Restricao)
        End If

        ' ORDER BY is written into the WHERE text, so this text must be the last thing appended to
        ' the query.
        SBWHERE.Append(" ORDER BY ")

        'Prepara ORDENAÇÃO
        Select Case DADOS.ordem
            Case 1
                SBWHERE.Append("pessoas.n_identificador")
            Case 2
                SBWHERE.Append("horarios.nome")
            Case 3
                SBWHERE.Append("classificacoes.descricao")
            Case 4
                SBWHERE.Append("niveis.descricao")
            Case 5
                SBWHERE.Append("pessoas.estado")
            Case 6
                SBWHERE.Append("pessoas.validade_data_fim")
            Case 7
                SBWHERE.Append("empresas.nome")
            Case 8 'Aniversário
                ' Birthday order sorts by month and then by day, ignoring the year. Any ordem not
                ' listed falls back to sorting by name.
                SBWHERE.Append("month(pessoas.nascimento), day(pessoas.nascimento)")
            Case Else
                SBWHERE.Append("pessoas.nome")
        End Select

        SBSQL.Length = 0

        ' empresa_id is selected so that the first row can choose the logo at the end.
        SBSQL.Append("SELECT pessoas.n_identificador, pessoas.nome, pessoas.rg, classificacoes.descricao AS classificacao, pessoas.obs, pessoas.empresa_id ")
        If Paisagem Then
            SBSQL.Append(", pessoas.filtro1_id, pessoas.filtro2_id, pessoas.filtro3_id, pessoas.filtro4_id, pessoas.filtro5_id ")
        End If
        SBSQL.Append("FROM classificacoes, empresas, horarios, niveis ")
        If DADOS.placa.Trim.Length > 0 Then
            SBSQL.Append(", veiculos, pessoas_veiculos ")
        End If
        SBSQL.Append(", pessoas ")
        ' With a positive TurmaID, the inner join keeps only people enrolled in that class. Zero
        ' or a negative value lists everyone.
        If (DADOS.TurmaID > 0) Then
            SBSQL.Append("inner join pessoas_turmas on pessoas_turmas.pessoa_id = pessoas.id ")
            SBSQL.Append(" and pessoas_turmas.turma_id = ")
            SBSQL.Append(DADOS.TurmaID.ToString())
        End If
        SBSQL.Append(" WHERE pessoas.classificacao_id = classificacoes.id AND pessoas.empresa_id = empresas.id ")
        SBSQL.Append("AND pessoas.horario_id = horarios.id AND pessoas.nivel_id = niveis.id ")

        ' Looks for the text of the situacao filter. When a state was chosen, that exact state is
        ' used; otherwise Desligado people are excluded.
        If SBWHERE.ToString.Contains("pessoas.estado =") = False Then
            SBSQL.Append(" and pessoas.estado <> ")
            SBSQL.Append(CStr(TipoEstadoPessoa.Desligado))
        End If

        SBSQL.Append(SBWHERE.ToString)

        retorno.dt = cons.RetornaTabela(SBSQL.ToString, 0, False)

        If Paisagem Then

            Dim filtro1 As Filtro1
            Dim filtro2 As Filtro2
            Dim filtro3 As Filtro3
            Dim filtro4 As Filtro4
            Dim filtro5 As Filtro5

            Dim linha As DataRow


            ' The description columns are added at the end of the table. The id columns are
            ' removed after filling, so the result shows descriptions instead of ids.
            retorno.dt.Columns.Add("filtro1", GetType(String))
            retorno.dt.Columns.Add("filtro2", GetType(String))
            retorno.dt.Columns.Add("filtro3", GetType(String))
            retorno.dt.Columns.Add("filtro4", GetType(String))
            retorno.dt.Columns.Add("filtro5", GetType(String))

            filtro1 = New Filtro1(minhaSESSAO)
            filtro2 = New Filtro2(minhaSESSAO)
            filtro3 = New Filtro3(minhaSESSAO)
            filtro4 = New Filtro4(minhaSESSAO)
            filtro5 = New Filtro5(minhaSESSAO)

            For Each linha In retorno.dt.Rows
                ' A null filter id leaves its description as DBNull.
                If linha("filtro1_id") Is DBNull.Value = False Then
                    linha("filtro1") = filtro1.RetornaDescricao(CInt(linha("filtro1_id")))
                End If
                If linha("filtro2_id") Is DBNull.Value = False Then
                    linha("filtro2") = filtro2.RetornaDescricao(CInt(linha("filtro2_id")))
                End If
                If linha("filtro3_id") Is DBNull.Value = False Then
                    linha("filtro3") = filtro3.RetornaDescricao(CInt(linha("filtro3_id")))
                End If
                If linha("filtro4_id") Is DBNull.Value = False Then
                    linha("filtro4") = filtro4.RetornaDescricao(CInt(linha("filtro4_id")))
                End If
                If linha("filtro5_id") Is DBNull.Value = False Then
                    linha("filtro5") = filtro5.RetornaDescricao(CInt(linha("filtro5_id")))
                End If
            Next

            retorno.dt.Columns.Remove("filtro1_id")
            retorno.dt.Columns.Remove("filtro2_id")
            retorno.dt.Columns.Remove("filtro3_id")
            retorno.dt.Columns.Remove("filtro4_id")
            retorno.dt.Columns.Remove("filtro5_id")

        End If

        ' The setting must read exactly "True", since Equals is case-sensitive, for OcultaColuna
        ' to be applied to n_identificador.
        If (minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals("True")) Then

            OcultaColuna(retorno.dt, "n_identificador")

        End If


        Dim empresaID As Integer
        ' The logo follows the company of the first row in the chosen sort order, and defaults to
        ' company 1 when nothing matched.
        If retorno.dt.Rows.Count > 0 Then
            empresaID = CInt(retorno.dt.Rows(0).Item("empresa_id"))
        Else
            empresaID = 1
        End If

        retorno.logo = empresaTabela.RetornaLogo(empresaID)

        Return retorno

    End Function

End Class
