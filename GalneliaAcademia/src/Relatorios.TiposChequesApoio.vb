' Defines the data shapes and helpers behind several reports in Relatorios. Structures carry
' receipt data, report results, consumption and overdue-receivable filters, and people-listing
' filters, and enums select operators, orderings and validation outcomes. DtRelCheques builds a
' cheque listing in two parallel buffers, SQL conditions and a readable subtitle, then returns the
' table, the logo and the subtitle together. Formatar and FormataTexto pad or cut values to fixed
' widths, and Pessoas_Valida_Datas checks the date ranges of a people filter.
' RetornaSaldoInicialFluxoCaixa derives an account's balance before a date, and every query here
' runs through objects built from minhaSESSAO.
Option Strict Off
Imports System.ServiceModel
Imports System.Text
Imports System.Data.OleDb
Imports Galnelia.Comum.modPUBLICO
Imports Galnelia.Comum.Constantes
Imports System.Collections.Generic
Imports System.Drawing
Imports Galnelia.Comum

Partial Public Class Relatorios

    Public Delegate Sub GeraAvisoEventHandler(id As Integer)

    Public Delegate Sub UltimoRegistroIDEventHandler(id As Integer)

    ''' <summary>
    ''' Receipt data: issuer identity, receipt number and payment date, the service lines, the
    ''' student, the number of copies and the creditor's details.
    ''' </summary>
    Public Structure stuRECIBO
        Dim NomeEmpresa As String
        Dim CnpjCPF As String
        Dim Endereco As String
        Dim Cidade As String
        Dim Estado As String
        Dim Fone As String
        Dim NroRecibo As Integer
        Dim DataPagto As Date
        ''' <summary>
        ''' Each element is one service line; stuLISTA_SERVICO keeps every field as String, so any
        ''' number or date formatting is done before values are stored here.
        ''' </summary>
        Dim ServicoVectoValor() As stuLISTA_SERVICO
        Dim MatriculaAluno As String
        Dim NomeAluno As String
        Dim RG As String
        Dim Classificacao As String
        Dim NroVias As Integer
        Dim Frase As String
        Dim CnpjCredor As String
        Dim EnderecoCredor As String
        Dim CidadeCredor As String
        Dim EstadoCredor As String
        Dim FoneCredor As String
        Dim Salto As Integer
    End Structure

    Public Structure stuLISTA_SERVICO
        Dim Descricao As String
        Dim Vencimento As String
        Dim ValorPago As String
        Dim Especie As String
    End Structure

    ''' <summary>
    ''' Result of DtRelCheques: the query table, a subtitle listing the applied filters, and the
    ''' logo of company 1.
    ''' </summary>
    Public Structure stuRELATORIO
        Dim DT As DataTable
        Dim Subtitulo As String
        Dim Logo As Drawing.Image
    End Structure

    Private Structure stQUESTOES_RESPOSTA
        Dim Nome As String
        Dim Ordem As Integer
        ''' <summary>
        ''' Nullable Decimal lets an entry hold Nothing alongside numeric values in the same list.
        ''' </summary>
        Dim Repostas As List(Of Decimal?)
    End Structure

    ''' <summary>
    ''' Estoque and Preco each have their own ConsumoTipoOperador field, so each numeric filter
    ''' chooses equal, at most or at least on its own.
    ''' </summary>
    Public Structure stuFILTROS_CONSUMO
        Dim Estoque As Double
        Dim EstoqueOperador As ConsumoTipoOperador
        Dim Preco As Double
        Dim PrecoOperador As ConsumoTipoOperador
        Dim ProdutoNome As String
        Dim ProdutoID As Integer
        Dim TipoProdutoNome As String
        Dim TipoProdutoID As Integer
        Dim SomenteProdutosParaReposicao As Boolean
        Dim FluxoEstoqueDataIni As Date
        Dim FluxoEstoqueDataFim As Date
        Dim FluxoEstoqueUsuarioCriacaoNome As String
        Dim FluxoEstoqueUsuarioCriacaoID As Integer
        Dim Ordenacao As ConsumoTipoOrdem
    End Structure

    Public Structure stuFILTRO_CONTA_RECEBER_ATRASO
        Dim Pessoa As Integer
        Dim Classificacao As Integer
        Dim Servico As Integer
        Dim Decrescente As Boolean
        Dim Ordenar As ContasReceberAtrasoOrdem
        Dim TurmaID As Integer
        Dim TipoServicoID As Integer
        Dim ProdutoID As Integer
        Dim TipoProdutoID As Integer
        Dim DiasAtraso As Integer
        Dim TipoOperador As TOperadorContasReceber
        Dim PessoasDesligadas As Boolean
    End Structure

    Public Enum TipoRelatorioFichaAvaliacao As Integer
        DadosEGrafico = 0
        SomenteDados = 1
        SomenteGrafico = 2
    End Enum

    ''' <summary>
    ''' Byte-backed, with 0, 1 and 2 standing for equal, less-or-equal and greater-or-equal.
    ''' </summary>
    Public Enum ConsumoTipoOperador As Byte
        Igual = 0
        MenorIgual = 1
        MaiorIgual = 2
    End Enum

    Public Enum ConsumoTipoOrdem As Byte
        Codigo = 0
        Descricao = 1
    End Enum

    Public Enum ContasReceberAtrasoOrdem As Integer
        Nome
        Matricula
        ValorEmAtraso
    End Enum

    ''' <summary>
    ''' Maior and Menor take 0 and 1 by implicit numbering, so the explicit 2 on Igual continues the
    ''' sequence without a gap.
    ''' </summary>
    Public Enum TOperadorContasReceber As Integer
        Maior
        Menor
        Igual = 2
    End Enum

    ''' <summary>
    ''' DataFinal is 1 by implicit numbering, following DataInicial.
    ''' </summary>
    Public Enum TipoDataLiberacoesExtras As Integer
        DataInicial = 0
        DataFinal
    End Enum

    Public Enum TipoDataBloqueiosExtras As Integer
        DataInicial = 0
        DataFinal
        Vencimento
    End Enum

    Public Enum TipoOrdenacaoContasReceber As Integer
        DataPrevisto = 0
        DataRealizado
        Pessoa
        Matricula
        Servico
        NConta
        ValorPrevisto
        ValorRealizado
        Produto
    End Enum

    ''' <summary>
    ''' OK is 0. Pessoas_Valida_Datas returns the first failing check, in the order validity,
    ''' birthday, inclusion, and within each range start, end, then start-after-end.
    ''' </summary>
    Public Enum ResultadoListagemPessoas As Integer
        OK
        ValidosIniInvalido
        ValidosFimInvalido
        ValidosIniMaiorFim
        AniversarioIniInvalido
        AniversarioFimInvalido
        AniversarioIniMaiorFim
        InclusaoIniInvalido
        InclusaoFimInvalido
        InclusaoIniMaiorFim
        FalhaAoAcessarRTF
    End Enum

    ''' <summary>
    ''' The date filters are masked strings; Pessoas_Valida_Datas treats "__/__/____", or "__/__"
    ''' for birthdays, as an unfilled field.
    ''' </summary>
    Public Structure stuREL_PESSOAS
        Dim n_identificador As String
        Dim nome As String
        Dim empresa_id As Integer
        Dim classificacao_id As Integer
        Dim filtro1_id As Integer
        Dim filtro2_id As Integer
        Dim filtro3_id As Integer
        Dim filtro4_id As Integer
        Dim filtro5_id As Integer
        Dim situacao As Integer
        Dim horarios_id As Integer
        Dim nivel_id As Integer
        Dim validade_ini As String
        Dim validade_fim As String
        Dim aniversario_ini As String
        Dim aniversario_fim As String
        Dim inclusao_inicio As String
        Dim inclusao_fim As String
        Dim obs As String
        Dim placa As String
        Dim ordem As Byte
        Dim TurmaID As Integer
    End Structure

    Public Structure stuLISTAPESSOAS
        Dim dt As DataTable
        Dim resultado As ResultadoListagemPessoas
        Dim logo As Drawing.Image
    End Structure

    Public Structure stuREL_VEICULOS
        Dim Placa As String
        Dim Marca As String
        Dim Modelo As String
        Dim Cor As String
        ''' <summary>
        ''' Declared without As, so under Option Strict Off this field is typed Object.
        ''' </summary>
        Dim PessoaID
        Dim PessoaNome As String
        Dim EmpresaID As Integer
        Dim EmpresaNome As String
        Dim ClassificacaoID As Integer
        Dim ClassificacaoNome As String
    End Structure

    ''' <summary>
    ''' VencimentoOuPagamento 0 filters on the receivable's due date, and any other value filters on
    ''' the payment date. A date range applies only when both ends differ from Nothing, so one
    ''' filled end alone is ignored. The joins are inner, so a cheque appears once per linked
    ''' payment, and a cheque with no payment link does not appear.
    ''' </summary>
    Function DtRelCheques(VencimentoOuPagamento As Byte, DataIniVencOuPag As Date, DataFimVencOuPag As Date, PessoaID As Integer, BancoID As Integer, NCheque As String, BomParaIni As Date, BomParaFim As Date) As stuRELATORIO
        Dim Retorno = New stuRELATORIO()
        Dim Consulta As Galnelia.Comum.Consultas
        Dim SQL As New System.Text.StringBuilder
        Dim Where As New System.Text.StringBuilder
        Dim Subtitulo As New System.Text.StringBuilder
        Consulta = New Galnelia.Comum.Consultas(minhaSESSAO)
        ' Used only for RetornaLogo(1) at the end; no query here depends on it.
        Dim Empresa As New Empresas(minhaSESSAO, False, False)

        With SQL
            .Append("SELECT ch.n_cheque, ch.titular, ban.descricao as banco, ch.agencia, ch.n_conta_corrente, ch.valor, ch.praca, ")
            .Append("ch.bom_para, ch.motivo_devolucao, crp.id as id_conta, p.nome as pessoa_conta, cr.vencimento as vencimento_conta, ")
            .Append("cr.valor as valor_conta ")
            .Append("FROM cheques ch ")
            .Append("INNER JOIN bancos ban ON ban.id = ch.banco_id ")
            .Append("INNER JOIN contas_receber_pagtos crp ON crp.cheque_id = ch.id ")
            .Append("INNER JOIN contas_receber cr ON cr.id = crp.conta_receber_id ")
            .Append("INNER JOIN pessoas p ON p.id = cr.pessoa_id ")

            ' Comparing a Date with Nothing compares it with the default Date value, which stands
            ' for an unset bound here.
            If DataIniVencOuPag <> Nothing AndAlso DataFimVencOuPag <> Nothing Then
                Where.Append(" AND ")
                If VencimentoOuPagamento = 0 Then
                    Where.Append(" cr.vencimento ")
                    Subtitulo.Append(minhaSESSAO.TraduzPalavra("Vencimento entre", False, False))
                Else
                    Where.Append(" crp.pagto_data ")
                    Subtitulo.Append(minhaSESSAO.TraduzPalavra("Pagamento entre", False, False))
                End If
                Where.Append(" BETWEEN ")
                ' Consulta.DataSQL turns each date into the literal text placed between BETWEEN
                ' and AND.
                Where.Append(Consulta.DataSQL(DataIniVencOuPag))
                Where.Append(" AND ")
                Where.Append(Consulta.DataSQL(DataFimVencOuPag))

                Subtitulo.Append(": " & DataIniVencOuPag.ToShortDateString() & " e " & DataFimVencOuPag.ToShortDateString() & ". ")
            End If

            If PessoaID > 0 Then
                ' Used only to fetch the name for the subtitle; the condition uses the numeric
                ' PessoaID directly.
                Dim pessoas = New Galnelia.Academia.Pessoas(minhaSESSAO)
                Where.Append(" AND p.id = ")
                Where.Append(PessoaID)
                Subtitulo.Append(minhaSESSAO.TraduzPalavra("Pessoa", False, False))
                Subtitulo.Append(": ")
                Subtitulo.Append(pessoas.RetornaNome(PessoaID))
                Subtitulo.Append(". ")
            End If

            If BancoID > 0 Then
                Dim bancos = New Galnelia.Comum.Bancos(minhaSESSAO)
                Where.Append(" AND ban.id = ")
                Where.Append(BancoID)
                Subtitulo.Append(minhaSESSAO.TraduzPalavra("Banco", False, False))
                Subtitulo.Append(": ")
                Subtitulo.Append(bancos.RetornaDescricao(BancoID))
                Subtitulo.Append(". ")
            End If

            If Not String.IsNullOrEmpty(NCheque) Then
                Where.Append(" AND ch.n_cheque = '")
                ' Each single quote is doubled so the number stays inside the quoted literal. For
                ' example, 12'3 is written as '12''3', while the subtitle shows the text as typed.
                Where.Append(NCheque.Replace("'", "''"))
                Where.Append("'")
                Subtitulo.Append(minhaSESSAO.TraduzPalavra("N° cheque", False, False))
                Subtitulo.Append(": ")
                Subtitulo.Append(NCheque)
                Subtitulo.Append(". ")
            End If

            ' Unlike the other filters, this subtitle piece ends in "." with no trailing space; it
            ' is the last piece appended.
            If BomParaIni <> Nothing AndAlso BomParaFim <> Nothing Then
                Where.Append(" AND ch.bom_para BETWEEN ")
                Where.Append(Consulta.DataSQL(BomParaIni))
                Where.Append(" AND ")
                Where.Append(Consulta.DataSQL(BomParaFim))

                Subtitulo.Append(minhaSESSAO.TraduzPalavra("Bom para entre", False, False))
                Subtitulo.Append(": ")
                Subtitulo.Append(BomParaIni.ToShortDateString())
                Subtitulo.Append(" ")
                Subtitulo.Append("e")
                Subtitulo.Append(" ")
                Subtitulo.Append(BomParaFim.ToShortDateString())
                Subtitulo.Append(".")
            End If

            ' Every condition was added with a leading " AND " (5 characters); Substring(5) drops
            ' the first one, e.g. " AND p.id = 7" becomes "p.id = 7". With no filter set, no
            ' WHERE clause is added and every cheque is listed.
            If Where.Length > 0 Then
                .Append(" WHERE " + Where.ToString().Substring(5))
            End If
        End With

        Retorno.DT = Consulta.RetornaTabela(SQL.ToString(), 0, False)
        ' The logo always comes from company 1, whatever filters were chosen.
        Retorno.Logo = Empresa.RetornaLogo(1)
        Retorno.Subtitulo = Subtitulo.ToString()

        Return Retorno

    End Function

    ''' <summary>
    ''' With ForcarFormatoTexto, Formato holds a width such as "10", and the field is padded right
    ''' with spaces or cut to that width: "ABC" becomes "ABC" plus 7 spaces. Otherwise, a numeric
    ''' Formato zero-pads on the left. "00000" parses to 0, so the width is its length 5, and "42"
    ''' becomes "00042". A non-numeric Formato such as "XXXX" pads right or cuts to its length, 4.
    ''' </summary>
    Private Function Formatar(ByVal Campo As Object, ByVal Formato As String, Optional ByVal ForcarFormatoTexto As Boolean = False) As String
        Dim res As String
        Dim NroFormato, TamanhoFormato As Integer
        If ForcarFormatoTexto Then
            Int32.TryParse(Formato, NroFormato)
            TamanhoFormato = NroFormato - CStr(Campo).Length
        Else
            TamanhoFormato = Formato.Length - CStr(Campo).Length
        End If
        If IsNumeric(Formato) And Not ForcarFormatoTexto Then
            Dim valor As Integer = 0
            Int32.TryParse(Formato, valor)
            ' A mask of zeros parses to 0, so its length is used as the target width.
            If valor = 0 Then
                valor = Formato.Length
            End If
            If TamanhoFormato < 0 Then
                ' Keeps the rightmost characters. Campo "1234567" with Formato "00000" gives
                ' TamanhoFormato -2, so Substring(2, 5) returns "34567".
                res = CStr(Campo).Substring(TamanhoFormato * -1, valor)
            Else
                res = CStr(Campo).PadLeft(valor, "0"c)
            End If
        Else
            If TamanhoFormato < 0 Then
                ' Keeps the leftmost characters: "ABCDEF" with Formato "XXXX" gives length 6 minus
                ' 2, so "ABCD" is returned.
                res = CStr(Campo).Substring(0, CStr(Campo).Length + TamanhoFormato)
            Else
                If ForcarFormatoTexto Then
                    res = CStr(Campo).PadRight(CInt(Formato))
                Else
                    res = CStr(Campo).PadRight(Formato.Length)
                End If
            End If
        End If
        Return res
    End Function

    ''' <summary>
    ''' A range is checked only when neither end is the blank mask, so a range with one end filled
    ''' passes unchecked.
    ''' </summary>
    Private Function Pessoas_Valida_Datas(DADOS As stuREL_PESSOAS) As Relatorios.ResultadoListagemPessoas
        ' Validação de intervalos de datas

        If (DADOS.validade_ini <> "__/__/____" And DADOS.validade_fim <> "__/__/____") Then
            If (Not IsDate(DADOS.validade_ini)) Then
                Return ResultadoListagemPessoas.ValidosIniInvalido
            ElseIf (Not IsDate(DADOS.validade_fim)) Then
                Return ResultadoListagemPessoas.ValidosFimInvalido
            ElseIf (Date.Parse(DADOS.validade_ini) > Date.Parse(DADOS.validade_fim)) Then
                Return ResultadoListagemPessoas.ValidosIniMaiorFim
            End If
        End If

        If (DADOS.aniversario_ini <> "__/__" And DADOS.aniversario_fim <> "__/__") Then
            ' Birthdays hold day and month only, so the current year is appended to make them
            ' parseable in the current culture. Both ends fall in the same year, so with day/month
            ' input "10/12" to "05/01" returns AniversarioIniMaiorFim.
            If (Not IsDate(DADOS.aniversario_ini & "/" & Date.Today.Year)) Then
                Return ResultadoListagemPessoas.AniversarioIniInvalido
            ElseIf (Not IsDate(DADOS.aniversario_fim & "/" & Date.Today.Year)) Then
                Return ResultadoListagemPessoas.AniversarioFimInvalido
            ElseIf (Date.Parse(DADOS.aniversario_ini & "/" & Date.Today.Year) > Date.Parse(DADOS.aniversario_fim & "/" & Date.Today.Year)) Then
                Return ResultadoListagemPessoas.AniversarioIniMaiorFim
            End If
        End If

        If (DADOS.inclusao_inicio <> "__/__/____" And DADOS.inclusao_fim <> "__/__/____") Then
            If (Not IsDate(DADOS.inclusao_inicio)) Then
                Return ResultadoListagemPessoas.InclusaoIniInvalido
            ElseIf (Not IsDate(DADOS.inclusao_fim)) Then
                Return ResultadoListagemPessoas.InclusaoFimInvalido
            ElseIf (Date.Parse(DADOS.inclusao_inicio) > Date.Parse(DADOS.inclusao_fim)) Then
                Return ResultadoListagemPessoas.InclusaoIniMaiorFim
            End If
        End If
        Return ResultadoListagemPessoas.OK
    End Function

    ''' <summary>
    ''' The text is trimmed, then either padded or cut to Tamanho on the left, or centred. The
    ''' result passes through Tira_Acentos before it is returned.
    ''' </summary>
    Private Function FormataTexto(Texto As String, Tamanho As Integer, Optional Centralizar As Boolean = False) As String
        Dim NovoTexto As String
        Dim posTexto As Integer

        Texto = Texto.Trim()

        If Centralizar Then
            NovoTexto = ""
            posTexto = CInt(Math.Floor(Tamanho / 2))
            ' The start is half the width minus half the text length: Tamanho 10 with "ABCD" gives
            ' 5 - 2 = 3, so the result is "   ABCD   ".
            posTexto = CInt(posTexto - Math.Floor(Texto.Length / 2))

            ' Text as wide as or wider than Tamanho is cut and placed at 0. Otherwise posTexto
            ' could be negative: Tamanho 4 with "ABCDEF" gives 2 - 3 = -1, which Insert rejects.
            If Texto.Trim().Length >= Tamanho Then
                Texto = Texto.Substring(0, Tamanho)
                posTexto = 0
            End If

            NovoTexto = StrDup(Tamanho, " "c)
            NovoTexto = NovoTexto.Insert(posTexto, Texto)
            ' Insert grows the string past Tamanho, so it is cut back to exactly Tamanho
            ' characters.
            NovoTexto = NovoTexto.Substring(0, Tamanho)

            Texto = NovoTexto
        Else
            ' Appending Tamanho spaces guarantees at least Tamanho characters, so the Substring
            ' below never runs past the end.
            Texto = Texto & StrDup(Tamanho, " "c)
            Texto = Texto.Substring(0, Tamanho)
        End If

        Return Tira_Acentos(Texto)
    End Function

    ''' <summary>
    ''' Starts from the account's stored opening balance, then subtracts contas_pagar totals due
    ''' before DataIni and adds receivable payments dated before DataIni. For example, 1000 - 300 +
    ''' 500 = 1200. Both comparisons are strict, so entries on DataIni itself are left out.
    ''' </summary>
    Private Function RetornaSaldoInicialFluxoCaixa(ContaCorrenteID As Integer, DataIni As Date) As Double
        Dim ContasCorrentes = New Galnelia.Comum.ContasCorrentes(minhaSESSAO)
        Dim Consulta = New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim SQL = New StringBuilder()

        Dim saldoInicial As Double = ContasCorrentes.RetornaSaldoInicial(ContaCorrenteID)

        SQL.Append("select sum(cp.valor_total) as valor from contas_pagar cp where cp.vencimento < ")
        SQL.Append(Consulta.DataSQL(DataIni))
        SQL.Append(" and cp.conta_corrente_id = ")
        SQL.Append(ContaCorrenteID.ToString())

        Using dtSaldoEntradas As DataTable = Consulta.RetornaTabela(SQL.ToString(), 0, False)
            ' SUM over no rows returns one row holding NULL, so the DBNull check leaves the
            ' balance unchanged when nothing matches.
            If (dtSaldoEntradas.Rows(0)("valor") IsNot System.DBNull.Value) Then
                saldoInicial -= CType(dtSaldoEntradas.Rows(0)("valor"), Double)
            End If
        End Using

        ' Setting Length to 0 empties the builder so it can be reused for the second query.
        SQL.Length = 0
        SQL.Append("select sum(crp.pagto_valor) as valor from ")
        SQL.Append("contas_receber_pagtos crp ")
        ' The inner join drops payments whose receivable row does not exist.
        SQL.Append("inner join contas_receber cr on crp.conta_receber_id = cr.id ")
        SQL.Append("where crp.conta_corrente_id = ")
        SQL.Append(ContaCorrenteID.ToString())
        SQL.Append(" and crp.pagto_data < ")
        SQL.Append(Consulta.DataSQL(DataIni))

        Using dtSaldoSaidas As DataTable = Consulta.RetornaTabela(SQL.ToString(), 0, False)
            If (dtSaldoSaidas.Rows(0)("valor") IsNot System.DBNull.Value) Then
                saldoInicial += CType(dtSaldoSaidas.Rows(0)("valor"), Double)
            End If
        End Using

        Return saldoInicial
    End Function

End Class
