' Builds report data from a per-instance session: a listing of overdue receivables as a DataTable,
' and payment receipts either as a DataTable of print fields or as a block of fixed-width text.
' The overdue report runs two SQL queries through Consultas, one for overdue totals per person and
' one for partial payments, then nets them in memory and sorts again when ordering by value. Both
' receipt builders take a stuRECIBO, replace missing text fields with empty strings, and use
' ModoContasPagar to choose between payer data and creditor data. The session passed to the
' constructor supplies the database type, translations, the currency, the logged user and field
' names.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Text
Imports System.Data.SqlClient

Imports Galnelia.Comum
Imports Galnelia.DBA
Imports Galnelia.Comum.Usuarios


Partial Public Class Relatorios
    'Declaração dos Eventos
    Public Event GeraAviso As GeraAvisoEventHandler
    Public Event UltimoRegistroID As UltimoRegistroIDEventHandler

    'Declaração das Variáveis para guardar as propriedades
    Dim minhaSESSAO As Sessao

    ''' <summary>
    ''' Keeps the caller's session. Every method reads the database type, translations and logged
    ''' user from it, so it must be set before any report is built.
    ''' </summary>
    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#Region "Compromissos"

#Region "Contas Receber Em Atraso"

    ''' <summary>
    ''' Returns one row per person with open receivables due before today. Each row holds contact
    ''' data, the classification, the days since the oldest such due date, and the overdue amount
    ''' minus partial payments already made. Filters of zero or less are ignored; ordering and the
    ''' days filter come from stuFILTRO.
    ''' </summary>
    Public Function DtContasReceberEmAtraso(ByVal stuFILTRO As stuFILTRO_CONTA_RECEBER_ATRASO) As DataTable
        Dim CONSULTAS As New Consultas(minhaSESSAO)
        ' The connection object is used only to render today's date and the False flag as SQL
        ' literals for the current database; the queries themselves run through CONSULTAS.
        Dim DBABase As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        Dim DtEntrada As DataTable
        Dim DtSaida As DataTable
        Dim DataRowE As DataRow
        Dim DataRowS As DataRow
        Dim i As Integer
        Dim j As Integer
        Dim valor As Double
        Dim strQuery As New StringBuilder

        ' The whole query is wrapped as derived table t so that the computed alias dias can be
        ' used in the outer where clause.
        strQuery.Append("select t.* from (")
        strQuery.Append("select p.id, p.n_folha, p.nome, pc.valor, p.telefone, p.celular, p.email, c.descricao as classificacao, ")
        ' Each database type code gets its own date-difference expression. Every branch must yield
        ' a column named dias, which both the outer filter and the copy loop below read. Codes
        ' outside 1 to 5 add nothing here.
        If minhaSESSAO.TipoBancoDeDados = 1 Or _
            minhaSESSAO.TipoBancoDeDados = 5 Then
            strQuery.Append("datediff(day, pc.vencimento, getdate()) as dias ")
        ElseIf minhaSESSAO.TipoBancoDeDados = 3 Or _
            minhaSESSAO.TipoBancoDeDados = 2 Then
            strQuery.Append(" (select (to_date(to_char(sysdate, 'dd-MM-yyyy'))) - to_date(to_char(pc.vencimento, 'dd-MM-yyyy')) from dual) as dias ")
        ElseIf minhaSESSAO.TipoBancoDeDados = 4 Then
            strQuery.Append(" current_date - pc.vencimento as dias ")
        End If
        strQuery.Append("from pessoas p ")
        strQuery.Append("inner join classificacoes c on p.classificacao_id = c.id ")
        ' Adding the classification to the inner join's on clause drops people of other
        ' classifications, so it works as a where filter.
        If stuFILTRO.Classificacao > 0 Then
            strQuery.Append(" and p.classificacao_id = ")
            strQuery.Append(stuFILTRO.Classificacao.ToString)
            strQuery.Append(" ")
        End If
        ' Subquery pc groups open overdue receivables per person. min(vencimento) makes dias count
        ' from the oldest unpaid due date, and sum(valor) is the gross overdue amount. Example:
        ' open items of 100 and 200 due 10 and 40 days ago give valor 300 and dias 40.
        strQuery.Append("inner join	( select cr.pessoa_id, min(cr.vencimento) as vencimento, sum(cr.valor) as valor from contas_receber cr ")
        ' These joins keep only receivables whose service or product belongs to the given type.
        ' They filter before grouping, so the sum covers matching items only.
        If stuFILTRO.TipoServicoID > 0 Then
            strQuery.Append(" inner join servicos on servicos.tipo_servico_id =  ")
            strQuery.Append(stuFILTRO.TipoServicoID.ToString)
            strQuery.Append(" and servicos.id = cr.servico_id ")
        End If
        If stuFILTRO.TipoProdutoID > 0 Then
            strQuery.Append(" inner join produtos on produtos.tipo_produto_id =  ")
            strQuery.Append(stuFILTRO.TipoProdutoID.ToString)
            strQuery.Append(" and produtos.id = cr.produto_id ")
        End If

        strQuery.Append("where cr.vencimento < ")
        strQuery.Append(DBABase.DataSQL(Now.Date))
        strQuery.Append(" and cr.quitado = ")
        strQuery.Append(DBABase.BooleanSQL(False))
        If stuFILTRO.Servico > 0 Then
            strQuery.Append(" and cr.servico_id = " + stuFILTRO.Servico.ToString)
        End If
        If stuFILTRO.ProdutoID > 0 Then
            strQuery.Append(" and cr.produto_id = " + stuFILTRO.ProdutoID.ToString)
        End If

        strQuery.Append(" group by cr.pessoa_id ) ")

        strQuery.Append(" pc on pc.pessoa_id = p.id ")
        ' Unless PessoasDesligadas is set, people whose estado is 3 are left out.
        If stuFILTRO.PessoasDesligadas = False Then
            strQuery.Append(" AND p.estado <> ")
            strQuery.Append(3)
        End If
        If stuFILTRO.Pessoa > 0 Then
            strQuery.Append(" and p.id = ")
            strQuery.Append(stuFILTRO.Pessoa.ToString)
        End If
        ' The class filter is an inner join on pessoas_turmas, so only people enrolled in that
        ' class remain.
        If stuFILTRO.TurmaID > 0 Then
            strQuery.Append(" inner join pessoas_turmas pt on pt.pessoa_id = p.id and pt.turma_id = ")
            strQuery.Append(stuFILTRO.TurmaID.ToString)
        End If
        strQuery.Append(") t")
        ' A DiasAtraso of zero turns the filter off; Maior and Menor are strict, as "Maior que" and
        ' "Menor que" say.
        If stuFILTRO.DiasAtraso > 0 Then
            strQuery.Append(" where dias ")
            Select Case stuFILTRO.TipoOperador
                Case TOperadorContasReceber.Igual
                    strQuery.Append(" = ")
                Case TOperadorContasReceber.Maior
                    strQuery.Append(" > ")
                Case TOperadorContasReceber.Menor
                    strQuery.Append(" < ")
            End Select
            strQuery.Append(stuFILTRO.DiasAtraso.ToString)
        End If
        ' This order by uses the gross sum. For ValorEmAtraso the rows are sorted again at the
        ' end, because netting partial payments can change the order.
        Select Case stuFILTRO.Ordenar
            Case ContasReceberAtrasoOrdem.Matricula
                strQuery.Append(" order by n_folha ")
            Case ContasReceberAtrasoOrdem.Nome
                strQuery.Append(" order by nome ")
            Case ContasReceberAtrasoOrdem.ValorEmAtraso
                strQuery.Append(" order by valor ")
        End Select
        If stuFILTRO.Decrescente = True Then
            strQuery.Append(" desc ")
        End If
        DtSaida = CONSULTAS.RetornaTabela(strQuery.ToString, 0, False)

        'TABELA COM A ESTRUTURA QUE VAI RECEBER OS DADOS 
        DtEntrada = New DataTable
        ' The result is copied into a table with fixed column types, so the netting below can read
        ' valor as Double and write it back; dias is kept as text.
        DtEntrada.Columns.Add("id", GetType(Integer))
        DtEntrada.Columns.Add("n_folha", GetType(String))
        DtEntrada.Columns.Add("nome", GetType(String))
        DtEntrada.Columns.Add("valor", GetType(Double))
        DtEntrada.Columns.Add("telefone", GetType(String))
        DtEntrada.Columns.Add("celular", GetType(String))
        DtEntrada.Columns.Add("email", GetType(String))
        DtEntrada.Columns.Add("classificacao", GetType(String))
        DtEntrada.Columns.Add("dias", GetType(String))

        For Each DataRowS In DtSaida.Rows
            DataRowE = DtEntrada.NewRow
            With DataRowE
                .Item(0) = DataRowS.Item("id")
                .Item(1) = DataRowS.Item("n_folha")
                .Item(2) = DataRowS.Item("nome")
                .Item(3) = DataRowS.Item("valor")
                .Item(4) = DataRowS.Item("telefone")
                .Item(5) = DataRowS.Item("celular")
                .Item(6) = DataRowS.Item("email")
                .Item(7) = DataRowS.Item("classificacao")
                .Item(8) = DataRowS.Item("dias")
            End With
            DtEntrada.Rows.Add(DataRowE)
        Next

        ' Partial payments are summed over the open overdue receivables of the person that pass
        ' the service and product filters above; class and classification filters act on the person.
        strQuery.Length = 0
        ' The payments query repeats the overdue, open and service/product conditions of subquery
        ' pc, so the paid total covers the same set of receivables. It links each payment to its
        ' receivable through conta_receber_id.
        strQuery.Append("select cr.pessoa_id, sum(crp.pagto_valor) total_pago ")
        strQuery.Append("from contas_receber cr, contas_receber_pagtos crp ")
        strQuery.Append("where cr.vencimento < ")
        strQuery.Append(DBABase.DataSQL(Now.Date))
        strQuery.Append(" and quitado = ")
        strQuery.Append(DBABase.BooleanSQL(False))
        If stuFILTRO.TipoServicoID > 0 Then
            strQuery.Append(" and cr.servico_id in (select id from servicos where tipo_servico_id = " + stuFILTRO.TipoServicoID.ToString + ")")
        End If
        If stuFILTRO.TipoProdutoID > 0 Then
            strQuery.Append(" and cr.produto_id in (select id from produtos where tipo_produto_id = " + stuFILTRO.TipoProdutoID.ToString + ")")
        End If
        If stuFILTRO.Servico > 0 Then
            strQuery.Append(" and cr.servico_id = " + stuFILTRO.Servico.ToString)
        End If
        If stuFILTRO.ProdutoID > 0 Then
            strQuery.Append(" and cr.produto_id = " + stuFILTRO.ProdutoID.ToString)
        End If
        strQuery.Append(" and crp.conta_receber_id = cr.id ")
        strQuery.Append(" group by cr.pessoa_id ")
        Dim DtPagtos As DataTable = CONSULTAS.RetornaTabela(strQuery.ToString, 0, False)

        ' Each person row is matched against every payment row by id, and a person with no
        ' payments keeps the gross value. Example: valor 300 and total_pago 120 store "180.00",
        ' which the Double column converts back to 180.
        For i = 0 To DtEntrada.Rows.Count - 1
            For j = 0 To DtPagtos.Rows.Count - 1
                If CType(DtPagtos.Rows(j).Item("pessoa_id"), Integer) = _
                    CType(DtEntrada.Rows(i).Item("id"), Integer) Then
                    valor = CType(DtEntrada.Rows(i).Item("valor"), Double)
                    valor = valor - CType(DtPagtos.Rows(j)("total_pago"), Double)
                    DtEntrada.Rows(i).Item("valor") = valor.ToString("0.00")
                End If
            Next
        Next

        ' Sorting the default view and calling ToTable returns a new table in net-value order.
        ' Other orderings keep the SQL order.
        If stuFILTRO.Ordenar = ContasReceberAtrasoOrdem.ValorEmAtraso Then
            Dim view As DataView = DtEntrada.DefaultView
            If stuFILTRO.Decrescente = True Then
                DtEntrada.DefaultView.Sort = "valor desc"
            Else
                DtEntrada.DefaultView.Sort = "valor"
            End If
            Return DtEntrada.DefaultView.ToTable
        Else
            Return DtEntrada
        End If
    End Function

#End Region

#End Region

#Region "Recibos"
    ''' <summary>
    ''' Fills 14 receipt fields from Dados and the session, then returns a table with one identical
    ''' row per copy (NroVias) plus a Via column numbering the copies from 1.
    ''' </summary>
    Public Function PagamentoReciboConvencional(ByVal Dados As stuRECIBO, Optional ByVal ModoContasPagar As Boolean = False) As DataTable
        Dim Arr(13) As String
        Dim Dt As DataTable
        Dim i, l, j, k As Integer
        Dim Valor As Double

        ' Text fields that are Nothing become empty, so the Trim and concatenation calls below
        ' can't throw on them.
        If Dados.Endereco Is Nothing Then
            Dados.Endereco = ""
        End If
        If Dados.Cidade Is Nothing Then
            Dados.Cidade = ""
        End If
        If Dados.Estado Is Nothing Then
            Dados.Estado = ""
        End If
        If Dados.Fone Is Nothing Then
            Dados.Fone = ""
        End If
        If Dados.RG Is Nothing Then
            Dados.RG = ""
        End If
        If Dados.CnpjCPF Is Nothing Then
            Dados.CnpjCPF = ""
        End If
        If Dados.MatriculaAluno Is Nothing Then
            Dados.MatriculaAluno = ""
        End If
        If Dados.NomeAluno Is Nothing Then
            Dados.NomeAluno = ""
        End If
        If Dados.NomeEmpresa Is Nothing Then
            Dados.NomeEmpresa = ""
        End If
        If Dados.CidadeCredor Is Nothing Then
            Dados.CidadeCredor = ""
        End If
        If Dados.CnpjCredor Is Nothing Then
            Dados.CnpjCredor = ""
        End If
        If Dados.EnderecoCredor Is Nothing Then
            Dados.EnderecoCredor = ""
        End If
        If Dados.EstadoCredor Is Nothing Then
            Dados.EstadoCredor = ""
        End If
        If Dados.FoneCredor Is Nothing Then
            Dados.FoneCredor = ""
        End If

        Dim extenso As New NumeroExtenso(minhaSESSAO)
        ' The printed total sums ValorPago of the items from index 1 onward. Item 0 appears in the
        ' detail columns below but is not added. Each summed ValorPago must convert to Double.
        If Not Dados.ServicoVectoValor Is Nothing Then
            For j = 1 To Dados.ServicoVectoValor.Length - 1
                Valor = Valor + CType(Dados.ServicoVectoValor(j).ValorPago, Double)
            Next
        End If
        ' Element 2 of the array from RetornaMoedaLocal is printed before the total, which is
        ' formatted with two decimals.
        Dim moedaLocal As String() = RetornaMoedaLocal()

        ''Preenchendo as informações do Recibo
        Arr(0) = minhaSESSAO.TraduzPalavra("RECIBO", False, False) + " Nro " + CType(Dados.NroRecibo, String)

        Arr(1) = moedaLocal(2) & " " + Valor.ToString("0.00")
        Arr(2) = Dados.MatriculaAluno
        Arr(3) = Dados.NomeAluno
        Arr(4) = Dados.RG
        Arr(5) = Dados.Frase
        If Not ModoContasPagar Then
            Arr(6) = Dados.NomeEmpresa
        Else
            Arr(6) = Dados.NomeAluno
        End If

        ' In ModoContasPagar the creditor fields are printed, and whether each part appears is
        ' decided by the creditor field itself.
        If (Not ModoContasPagar AndAlso Dados.CnpjCPF.Trim.Length > 0) OrElse (ModoContasPagar AndAlso Dados.CnpjCredor.Trim.Length > 0) Then
            If Not ModoContasPagar Then
                Arr(7) = Dados.CnpjCPF + Chr(13) + Chr(10)
            Else
                Arr(7) = Dados.CnpjCredor + Chr(13) + Chr(10)
            End If
        End If

        If (Not ModoContasPagar AndAlso Dados.Endereco.Trim.Length > 0) OrElse (ModoContasPagar AndAlso Dados.EnderecoCredor.Trim.Length > 0) Then
            If Not ModoContasPagar Then
                Arr(7) = Arr(7) + Dados.Endereco + Chr(13) + Chr(10)
            Else
                Arr(7) = Arr(7) + Dados.EnderecoCredor + Chr(13) + Chr(10)
            End If
        End If

        If (Not ModoContasPagar AndAlso Dados.Fone.Trim.Length > 0) OrElse (ModoContasPagar AndAlso Dados.FoneCredor.Trim.Length > 0) Then
            If Not ModoContasPagar Then
                Arr(7) = Arr(7) + Dados.Fone
                If Dados.Cidade.Trim.Length > 0 Then
                    Arr(7) = Arr(7) + " - "
                End If
            Else
                Arr(7) = Arr(7) + Dados.FoneCredor
                If Dados.CidadeCredor.Trim.Length > 0 Then
                    Arr(7) = Arr(7) + " - "
                End If
            End If
        End If

        If Not ModoContasPagar Then
            If Dados.Cidade.Trim.Length > 0 Then
                Arr(7) = Arr(7) + Dados.Cidade
            End If
        Else
            If Dados.CidadeCredor.Trim.Length > 0 Then
                Arr(7) = Arr(7) + Dados.CidadeCredor
            End If
        End If


        If Not ModoContasPagar Then
            If Dados.Estado.Trim.Length > 0 Then
                ' The separator before the state is needed only when a phone or a city was written
                ' ahead of it.
                If Dados.Fone.Trim.Length > 0 Or Dados.Cidade.Trim.Length > 0 Then
                    Arr(7) = Arr(7) + " - "
                End If
                Arr(7) = Arr(7) + Dados.Estado
            End If
        Else
            If Dados.EstadoCredor.Trim.Length > 0 Then
                If Dados.FoneCredor.Trim.Length > 0 Or Dados.CidadeCredor.Trim.Length > 0 Then
                    Arr(7) = Arr(7) + " - "
                End If
                Arr(7) = Arr(7) + Dados.EstadoCredor
            End If
        End If

        ' Arr(8) carries the name of the logged user as the issuer.
        Dim UsuarioLogado As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario
        Arr(8) = UsuarioLogado.Nome

        ' Items with a blank description are skipped. Each kept item adds one CR LF-terminated
        ' line to each of the description, due date, value and payment-kind fields, so those
        ' columns line up row by row. Descriptions after the first item get a "- " prefix.
        If Not Dados.ServicoVectoValor Is Nothing Then
            For i = 0 To Dados.ServicoVectoValor.Length - 1
                If Dados.ServicoVectoValor(i).Descricao.Trim <> "" Then
                    If i = 0 Then
                        Arr(9) = Arr(9) + Dados.ServicoVectoValor(i).Descricao + Chr(13) + Chr(10)
                    Else
                        Arr(9) = Arr(9) + "- " + Dados.ServicoVectoValor(i).Descricao + Chr(13) + Chr(10)
                    End If

                    Arr(10) = Arr(10) + Dados.ServicoVectoValor(i).Vencimento + Chr(13) + Chr(10)
                    Arr(11) = Arr(11) + Dados.ServicoVectoValor(i).ValorPago + Chr(13) + Chr(10)
                    Arr(13) = Arr(13) + Dados.ServicoVectoValor(i).Especie + Chr(13) + Chr(10)
                End If

            Next i
        End If

        ' Arr(12) is the place-and-date line: the city and a comma when the city is known, then
        ' the two-digit day, the translated "de", the month name from RetornaMesExtenso, "de"
        ' again and the four-digit year.
        If Dados.Cidade.Trim.Length > 0 Then
            Arr(12) = Dados.Cidade + ", "
        End If
        Arr(12) = Arr(12) + Now.Date.Day.ToString("00") + " " + minhaSESSAO.TraduzPalavra("de", False, False) + " "
        Arr(12) = Arr(12) + RetornaMesExtenso(minhaSESSAO, Now.Month)
        Arr(12) = Arr(12) + " " + minhaSESSAO.TraduzPalavra("de", False, False) + " "
        Arr(12) = Arr(12) + Now.Year.ToString("0000")

        ''Adicionando linhas na Tabela Temporária de várias linhas vindas do Banco de Dados
        Dt = New DataTable
        ' The columns are added in the same order as Arr, since Rows.Add(Arr) fills them by
        ' position.
        With Dt.Columns
            .Add("NRecibo") 'Nro Recibo
            .Add("TotalRecibo") 'Total Recibo
            .Add("Matricula") 'Matricula
            .Add("Nome") 'Nome
            .Add("RG") 'RG
            .Add("Texto") 'Texto
            .Add("Empresa") 'Empresa
            .Add("Endereco") 'Endereco
            .Add("Usuario") 'Usuario
            .Add("ServicoDescricao") 'Servico
            .Add("ServicoVencto") 'Vencimento
            .Add("ServicoValor") 'Valor
            .Add("Cidade") 'Cidade
            .Add("TipoPagto") 'Tipo de Pagto
        End With

        ' A NroVias of zero or less yields an empty table.
        For l = 1 To Dados.NroVias
            Dt.Rows.Add(Arr)
        Next

        ' The Via column is added after the rows exist and is filled with 1, 2, and so on, so each
        ' copy carries its number.
        Dt.Columns.Add("Via", GetType(Integer))
        For k = 1 To Dt.Rows.Count
            Dt.Rows(k - 1).Item("Via") = k
        Next

        Return Dt
    End Function

    ''' <summary>
    ''' Builds the receipt as plain text in 40-character lines. It writes a header with the company
    ''' data, then the receipt number, date and kind of payment, the person, the item lines and the
    ''' total, then a footer, followed by Salto+1 blank lines. Item 1 of ServicoVectoValor supplies
    ''' the payment kind, so the array needs at least two items.
    ''' </summary>
    Public Function PagamentoReciboMatricial(ByVal Dados As stuRECIBO, Optional ByVal ModoContasPagar As Boolean = False) As String

        Dim Saida As New StringBuilder()
        Dim LarguraLinha As Integer = 40
        Dim Texto As String
        Dim strFiltro As String
        Dim k, w As Integer
        Dim ValorTotal As Double = 0

        If Dados.Endereco Is Nothing Then
            Dados.Endereco = ""
        End If
        If Dados.Cidade Is Nothing Then
            Dados.Cidade = ""
        End If
        If Dados.Estado Is Nothing Then
            Dados.Estado = ""
        End If
        If Dados.Fone Is Nothing Then
            Dados.Fone = ""
        End If
        If Dados.RG Is Nothing Then
            Dados.RG = ""
        End If
        If Dados.CnpjCPF Is Nothing Then
            Dados.CnpjCPF = ""
        End If

        'CABEÇADO
        Saida.AppendLine(StrDup(LarguraLinha, "-"c))
        ' NomeEmpresa is not defaulted above, so it must not be Nothing here.
        Saida.AppendLine(FormataTexto(Dados.NomeEmpresa.ToUpper, LarguraLinha, True))
        If Dados.CnpjCPF.Trim.Length > 0 Then Saida.AppendLine(FormataTexto(Dados.CnpjCPF, LarguraLinha, True))
        If Dados.Endereco.Trim.Length > 0 Then Saida.AppendLine(FormataTexto(Dados.Endereco, LarguraLinha, True))
        If Dados.Cidade.Trim.Length > 0 Then Saida.AppendLine(FormataTexto(Dados.Cidade + " - " + Dados.Estado, LarguraLinha, True))
        If Dados.Fone.Trim.Length > 0 Then Saida.AppendLine(FormataTexto(minhaSESSAO.TraduzPalavra("Fone", False, False) + " : " + Dados.Fone, LarguraLinha, True))

        'CORPO
        Saida.AppendLine(StrDup(LarguraLinha, "-"c))
        ' The label takes 24 columns and the number is left-padded with 16 minus its length in
        ' spaces, so it ends at column 40. Example: number 123 gets 13 spaces.
        Texto = FormataTexto(minhaSESSAO.TraduzPalavra("Recibo de Pagamento", False, False) + " Nro:", 24, False)
        Texto = Texto + StrDup(16 - Dados.NroRecibo.ToString.Length, " "c)
        Texto = Texto + Dados.NroRecibo.ToString
        Saida.AppendLine(FormataTexto(Texto, LarguraLinha, False))
        ' Appending 23 spaces and cutting to 23 characters pads or truncates the translated label
        ' to exactly 23 columns. With ":      " and the 10-character date, the line is 40 wide.
        Texto = (minhaSESSAO.TraduzPalavra("Data do Pagamento", False, False) + StrDup(23, " "c)).Substring(0, 23)
        Texto = Texto + ":      " + Dados.DataPagto.ToString("dd/MM/yyyy")
        Saida.AppendLine(FormataTexto(Texto, LarguraLinha, False))
        Texto = (minhaSESSAO.TraduzPalavra("Tipo de Pagamento", False, False) + StrDup(23, " "c)).Substring(0, 23)
        Texto = Texto + ": "
        strFiltro = ""
        ' Padding on the left with 15 spaces and keeping the last 15 characters right-aligns the
        ' payment kind; a longer value loses its leading characters. The line is 23 + 2 + 15 = 40
        ' wide.
        strFiltro = StrDup(15, " "c) + Dados.ServicoVectoValor(1).Especie
        strFiltro = strFiltro.Substring(strFiltro.Length - 15)
        Saida.AppendLine(FormataTexto(Texto + strFiltro, LarguraLinha, False))
        Saida.AppendLine(StrDup(LarguraLinha, "-"c))

        'Detalhe do aluno
        If Not ModoContasPagar Then
            ' The same right-alignment is used here: a 15-column label, ": ", then the last 23
            ' characters of the value, for 40 in all. The label text comes from a configurable
            ' field name with a default.
            Texto = FormataTexto(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório"), 15, False) + ": "
            strFiltro = StrDup(LarguraLinha, " "c) + Dados.MatriculaAluno
            Texto = Texto + strFiltro.Substring(strFiltro.Length - 23)
            Saida.AppendLine(FormataTexto(Texto, LarguraLinha, False))
            Saida.AppendLine(FormataTexto(Dados.NomeAluno, LarguraLinha, False))
        Else
            ' In ModoContasPagar the person is shown as the one paid, on its own line with no
            ' number.
            Texto = FormataTexto(minhaSESSAO.TraduzPalavra("Pago a", False, False), 15, False) + ":"
            Saida.AppendLine(Texto)
            Saida.AppendLine(FormataTexto(Dados.NomeAluno, LarguraLinha, False))
        End If

        Texto = FormataTexto(minhaSESSAO.TraduzPalavra("Classificação", False, False), 15, False) + ": "
        strFiltro = StrDup(LarguraLinha, " "c) + Dados.Classificacao
        Texto = Texto + strFiltro.Substring(strFiltro.Length - 23)
        Saida.AppendLine(FormataTexto(Texto, LarguraLinha, False))

        If Not ModoContasPagar Then
            Saida.AppendLine(StrDup(LarguraLinha, "-"c))
            Texto = FormataTexto(minhaSESSAO.TraduzPalavra("Referente", False, False), 19, False)
            Texto = Texto + FormataTexto(minhaSESSAO.TraduzPalavra("Vencimento", False, False), 10, False)
            Saida.AppendLine(FormataTexto(Texto, LarguraLinha, False))

            ' Columns: description 18, date 11, value right-aligned in 11. Only values that parse
            ' as numbers are added to the total; others are printed as they are. Example: "30.00"
            ' and "20.00" give 50.00.
            For k = 1 To Dados.ServicoVectoValor.Length - 1
                strFiltro = " " + Dados.ServicoVectoValor(k).Descricao.ToString + StrDup(19, " "c)
                Texto = strFiltro.Substring(0, 18)
                ' A value that IsDate accepts is reprinted as dd/MM/yyyy after a space. Any other
                ' text is appended as it is, which can shift the value column.
                If IsDate(Dados.ServicoVectoValor(k).Vencimento.ToString) = True Then
                    Texto = Texto + " " + CType(Dados.ServicoVectoValor(k).Vencimento.ToString, Date).ToString("dd/MM/yyyy")
                Else
                    Texto = Texto + Dados.ServicoVectoValor(k).Vencimento.ToString
                End If

                Dim valorPagoTexto As String = Dados.ServicoVectoValor(k).ValorPago
                Dim numero1 As Double
                If Double.TryParse(valorPagoTexto, numero1) Then
                    strFiltro = StrDup(11, " "c) + CType(Dados.ServicoVectoValor(k).ValorPago, Double).ToString("0.00")
                    ValorTotal = ValorTotal + CType(Dados.ServicoVectoValor(k).ValorPago, Double)
                Else
                    strFiltro = StrDup(11, " "c) + Dados.ServicoVectoValor(k).ValorPago
                End If
                Texto = Texto + strFiltro.Substring(strFiltro.Length - 11)
                Saida.AppendLine(FormataTexto(Texto, LarguraLinha, False))
            Next
        Else
            ' In ModoContasPagar no item lines are printed, and the total is item 1's ValorPago,
            ' which must convert to Double.
            ValorTotal = CType(Dados.ServicoVectoValor(1).ValorPago, Double)
        End If

        Saida.AppendLine(StrDup(LarguraLinha, "-"c))
        'TOTALIZAÇÃO
        Saida.AppendLine(" ")
        Saida.AppendLine(minhaSESSAO.TraduzPalavra("Valor Total Pago", False, False) + ": " + ValorTotal.ToString("0.00"))
        Saida.AppendLine(" ")
        Saida.AppendLine(" ")
        Saida.AppendLine(" ")

        Saida.AppendLine(StrDup(LarguraLinha, "-"c))

        ' The footer shows the issuing user and the current time, or in ModoContasPagar the
        ' creditor's name, CNPJ, address and city-state.
        If Not ModoContasPagar Then
            'Rodapé
            Saida.AppendLine(FormataTexto(minhaSESSAO.DadosUsuario.Nome + " " + Now.ToString("dd/MM/yyyy HH:mm:ss"), LarguraLinha, False))
        Else
            Saida.AppendLine(FormataTexto(Dados.NomeAluno, LarguraLinha, False))
            ' VB's <> treats Nothing as equal to "", so absent creditor fields are skipped without
            ' being defaulted first.
            If Dados.CnpjCredor <> "" Then Saida.AppendLine(FormataTexto("CNPJ " + Dados.CnpjCredor, LarguraLinha, False))
            If Dados.EnderecoCredor <> "" Then Saida.AppendLine(FormataTexto(Dados.EnderecoCredor, LarguraLinha, False))
            Texto = ""
            If Dados.CidadeCredor <> "" Then Texto = Dados.CidadeCredor
            ' The state is printed only together with a city; a state alone is dropped.
            If Dados.EstadoCredor <> "" And Texto <> "" Then
                Texto = Texto + " - "
                Texto = Texto + Dados.EstadoCredor
            End If
            If Texto <> "" Then Saida.AppendLine(Texto)
        End If

        ' The loop starts at 0, so Salto adds Salto + 1 blank lines; a negative Salto adds none.
        For w = 0 To Dados.Salto
            Saida.AppendLine(" ")
        Next
        Return Saida.ToString()
    End Function

#End Region

End Class
