' Records boletos and turns the pending ones of a checking account into a fixed-layout text file.
' GeraArquivo reads the account's layout name and loads the header, detail and trailer rows of
' boletos_layouts (secao 0, 1 and 2). It calls FazLinha once for the header, once per pending slip
' and once for the trailer, and FazLinha hands each layout field to Formata, which reads the
' matching column from the row built by RetornaSQL. Formata reports missing address data through
' the shared resultado field, which FazLinha and GeraArquivo check after each step, while
' CancelaGeracao stops the loop through the cancelou field. After the file is saved, a history row
' holding the whole text is stored and can be read back by RetornaBackupArquivo.
Imports System.Text
Imports System.IO
Imports Galnelia.DBA

Public Class Boletos

    ''' <summary>
    ''' Result of IncluirBoleto; RegistroNaoEncontrado is returned when the insert affects no row.
    ''' </summary>
    Public Enum ResultadoGravacaoBoleto
        OK = 0
        ValorDeveSerMaiorZero = 1
        RegistroNaoEncontrado = 2
    End Enum

    ''' <summary>
    ''' Result of GeraArquivo; FaltamDadosCobranca is set by Formata when an address field is blank.
    ''' </summary>
    Public Enum RespostaGeracaoBoleto
        OK = 0
        LayoutNaoExiste = 1
        FalhaSalvarArquivo = 2
        CanceladoPeloUsuario = 3
        ContaNaoConfiguracaoParaGeracaoBoletos = 4
        BancoDadosIncompletos = 5
        FaltamDadosCobranca = 6
    End Enum

    ''' <summary>
    ''' Stored as an integer in boletos.status; RetornaSQL selects only status 0, so only AEnviar
    ''' slips go into totals and generated files.
    ''' </summary>
    Public Enum TipoStatus
        AEnviar = 0
        Enviado = 1
    End Enum

    ''' <summary>
    ''' In-memory copy of one boletos row, filled by LoadData and written by IncluirBoleto; id is
    ''' not written on insert.
    ''' </summary>
    Public Structure stuBoleto
        Public id As Integer
        Public ContaCorrenteID As Integer
        Public Data As Date
        Public Valor As Double
        Public Status As TipoStatus
    End Structure

    ''' <summary>
    ''' One boletos_historico row; Arquivo holds the full generated text and is stored as ASCII
    ''' bytes by AddHistorico.
    ''' </summary>
    Public Structure stuHISTORICO
        Public DataHora As Date
        Public UsuarioID As Integer
        Public ValorTotal As Double
        Public Quantidade As Integer
        Public LocalArquivo As String
        Public Arquivo As String
    End Structure

    ''' <summary>
    ''' Session used to open every database connection and to read the current user for the history
    ''' row.
    ''' </summary>
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Raised once per detail line with the number of slips and how many are done so far, e.g.
    ''' (3,1), (3,2), (3,3) for three slips.
    ''' </summary>
    Public Event Progresso(Total As Integer, Passo As Integer)
    ''' <summary>
    ''' Set by CancelaGeracao and read at the start of each detail iteration; GeraArquivo resets it
    ''' to False on every run.
    ''' </summary>
    Private cancelou As Boolean = False
    ''' <summary>
    ''' Error state shared by GeraArquivo, FazLinha and Formata: Formata sets it, FazLinha abandons
    ''' the line as soon as it is not OK, and GeraArquivo resets it at the start of each run.
    ''' </summary>
    Private resultado As RespostaGeracaoBoleto = RespostaGeracaoBoleto.OK

    ''' <summary>
    ''' Concatenates the formatted fields of one layout section in row order. Rows with comando 0
    ''' are the sequence counter: its value is wrapped in a one-column table so Formata can tell it
    ''' apart from a data row. The counter advances by one after the line only when the line is a
    ''' detail line or contains a counter field. Returns an empty string as soon as resultado is not
    ''' OK.
    ''' </summary>
    Private Function FazLinha(dtLAYOUT As DataTable, drBOLETO As DataRow, ByRef contador As Integer, Optional Detalhe As Boolean = False) As String
        Dim result As New StringBuilder
        For i As Integer = 0 To dtLAYOUT.Rows.Count - 1
            If CInt(dtLAYOUT.Rows(i)("comando")) = 0 Then
                ' Forces the increment below, so a header or trailer that contains a counter field
                ' also consumes a number.
                Detalhe = True
                Dim cont As New DataTable
                cont.Columns.Add("contador", GetType(Integer))
                cont.Rows.Add(contador)

                result.Append(Formata(dtLAYOUT.Rows(i)("valor").ToString, BoletosLayouts.TCampoLayout.GeralContador, False, cont.Rows(0)))
            Else
                result.Append(Formata(dtLAYOUT.Rows(i)("valor").ToString, dtLAYOUT.Rows(i)("comando"), dtLAYOUT.Rows(i)("textos_maiusculo"), drBOLETO))
            End If

            ' Stops at the first field that failed; the partial line is discarded.
            If resultado <> RespostaGeracaoBoleto.OK Then
                Return ""
            End If
        Next

        If Detalhe Then
            contador += 1
        End If

        Return result.ToString
    End Function

    ''' <summary>
    ''' Valor is the layout parameter: a count for line breaks and spaces, the text itself for fixed
    ''' text, a width for plain text fields, a date format for dates, and a pattern whose length is
    ''' the width for the other fields. Maiusculo uppercases whatever the later branches produce.
    ''' </summary>
    Private Function Formata(Valor As String, Comando As BoletosLayouts.TCampoLayout, Maiusculo As Boolean, xDADOS As DataRow) As String
        Dim coluna As String = ""
        Dim retorno As String = ""
        Dim valorData As Date
        Dim ehMoeda As Boolean = False
        Dim ehNumerico As Boolean = False
        Dim valorEndereco As Boolean = False

        If Comando = BoletosLayouts.TCampoLayout.GeralQuebraLinha Or Comando = BoletosLayouts.TCampoLayout.GeralEspacos Then
            Dim quantidade As Integer
            ' A whole-number parameter gives that many repetitions, e.g. "3" with GeralEspacos
            ' yields three spaces.
            If Integer.TryParse(Valor, quantidade) Then
                For i As Integer = 1 To Valor
                    If Comando = BoletosLayouts.TCampoLayout.GeralQuebraLinha Then
                        retorno += vbNewLine
                    Else
                        retorno += " "
                    End If
                Next
                Return retorno
            End If
        ElseIf Comando = BoletosLayouts.TCampoLayout.GeralTextoFixo Then
            If Maiusculo Then
                Return Valor.ToUpper
            Else
                Return Valor
            End If

        End If

        ' A blank parameter produces an empty field. In the numeric branch below this trimmed
        ' length is the field width, e.g. "00000" means five characters.
        Dim tamanho As Integer = Valor.Trim.Length
        If tamanho = 0 Then
            Return retorno
        End If

        ' Maps each command to the column alias selected by RetornaSQL; commands not listed leave
        ' coluna empty.
        Select Case Comando
            Case BoletosLayouts.TCampoLayout.BancoNomeBanco
                coluna = "banco_nome"
            Case BoletosLayouts.TCampoLayout.BancoNumeroBanco
                coluna = "banco_numero"

            Case BoletosLayouts.TCampoLayout.ContaCorrenteAgencia
                coluna = "agencia"
            Case BoletosLayouts.TCampoLayout.ContaCorrenteAgenciaDigito
                coluna = "agencia_digito"
            Case BoletosLayouts.TCampoLayout.ContaCorrenteCarteira
                coluna = "carteira"
            Case BoletosLayouts.TCampoLayout.ContaCorrenteCodigoCedente
                coluna = "cod_cedente"
            Case BoletosLayouts.TCampoLayout.ContaCorrenteCodigoCedenteDigito
                coluna = "cod_cedente_digito"
            Case BoletosLayouts.TCampoLayout.ContaCorrenteInstrucoesBoleto
                coluna = "instrucoes"
            Case BoletosLayouts.TCampoLayout.ContaCorrenteNumeroConta
                coluna = "n_conta_corrente"
            Case BoletosLayouts.TCampoLayout.ContaCorrenteNumeroContaDigito
                coluna = "conta_corrente_digito"
            Case BoletosLayouts.TCampoLayout.ContaCorrenteNumeroConvenio
                coluna = "numero_convenio"
            Case BoletosLayouts.TCampoLayout.ContaCorrenteVariacaoCarteira
                coluna = "variacao_carteira"

            Case BoletosLayouts.TCampoLayout.ContaReceberNumero
                coluna = "conta_numero"
            Case BoletosLayouts.TCampoLayout.ContaReceberValorDecimal
                coluna = "valor"
                ehNumerico = True
            Case BoletosLayouts.TCampoLayout.ContaReceberValorInteiro
                coluna = "valor"
                ehMoeda = True
            Case BoletosLayouts.TCampoLayout.ContaReceberVencimentoTitulo
                coluna = "vencimento"

            Case BoletosLayouts.TCampoLayout.EmpresaNomeEmpresaPrincipal
                coluna = "empresa_nome"

            Case BoletosLayouts.TCampoLayout.PessoaBairro
                coluna = "bairro"
                valorEndereco = True
            Case BoletosLayouts.TCampoLayout.PessoaCEP
                coluna = "cep"
                valorEndereco = True
            Case BoletosLayouts.TCampoLayout.PessoaCidade
                coluna = "cidade"
                valorEndereco = True
            Case BoletosLayouts.TCampoLayout.PessoaEndereco
                coluna = "endereco"
                valorEndereco = True
            Case BoletosLayouts.TCampoLayout.PessoaUF
                coluna = "uf"
                valorEndereco = True
            Case BoletosLayouts.TCampoLayout.PessoaCPF
                coluna = "cpf"
            Case BoletosLayouts.TCampoLayout.PessoaNome
                coluna = "pessoa_nome"
        End Select

        ' When the person uses a billing address, the cobranca_ columns are read instead, e.g.
        ' cidade becomes cobranca_cidade. AndAlso keeps this lookup off the counter table, which
        ' has no such column.
        If valorEndereco AndAlso xDADOS("usar_endereco_cobranca") Then
            coluna = "cobranca_" & coluna
        End If

        If coluna <> "" Then
            ' A blank address value, or the placeholder "_____-___", aborts generation with
            ' FaltamDadosCobranca.
            If (xDADOS(coluna).ToString.Trim = "" Or xDADOS(coluna).ToString.Trim = "_____-___") And valorEndereco Then
                resultado = RespostaGeracaoBoleto.FaltamDadosCobranca
                Return ""
            End If
        End If

        ' Text fields: Valor is the width, and the value is padded with spaces on the right and
        ' cut to that width, e.g. width 5 turns "Ana" into "Ana  " and "Fernanda" into "Ferna". A
        ' non-numeric width gives an empty field.
        If Comando = BoletosLayouts.TCampoLayout.BancoNomeBanco Or Comando = BoletosLayouts.TCampoLayout.ContaCorrenteAgenciaDigito Or Comando = BoletosLayouts.TCampoLayout.ContaCorrenteCodigoCedenteDigito Or
            Comando = BoletosLayouts.TCampoLayout.ContaCorrenteInstrucoesBoleto Or Comando = BoletosLayouts.TCampoLayout.ContaCorrenteNumeroContaDigito Or Comando = BoletosLayouts.TCampoLayout.EmpresaNomeEmpresaPrincipal Or
           Comando = BoletosLayouts.TCampoLayout.PessoaBairro Or Comando = BoletosLayouts.TCampoLayout.PessoaCidade Or Comando = BoletosLayouts.TCampoLayout.PessoaEndereco Or Comando = BoletosLayouts.TCampoLayout.PessoaNome Or Comando = BoletosLayouts.TCampoLayout.PessoaUF Then
            If Integer.TryParse(Valor, tamanho) Then
                retorno += xDADOS(coluna).ToString.PadRight(Valor, " "c)
                If retorno.Length > Valor Then
                    retorno = retorno.Substring(0, Valor)
                End If
            Else
                Return retorno
            End If
        ElseIf Comando = BoletosLayouts.TCampoLayout.ContaReceberVencimentoTitulo Or Comando = BoletosLayouts.TCampoLayout.GeralDataHora Then
            ' Layout date formats use "a" for the year, turned into the .NET "y" specifier, e.g.
            ' "ddMMaaaa" becomes "ddMMyyyy"; the result is then cut to the length of the format
            ' string.
            Valor = Valor.Replace("a", "y").Replace("A", "y")
            If Comando = BoletosLayouts.TCampoLayout.GeralDataHora Then
                ' GeralDataHora takes the current local time instead of a column.
                valorData = New DateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second, Now.Millisecond)
            Else
                valorData = xDADOS(coluna)
            End If

            retorno = valorData.ToString(Valor)
            retorno = retorno.Substring(0, Valor.Length)

        Else

            ' A one-column row can only be the counter table built by FazLinha.
            If xDADOS.Table.Columns.Count = 1 Then
                retorno = CInt(xDADOS("contador")).ToString
            Else
                retorno = xDADOS(coluna).ToString
            End If

            'trata moeda
            If ehMoeda Or ehNumerico Then
                If ehMoeda Then
                    retorno = RetornaInteiroDecimal(CDbl(retorno), True).ToString
                Else
                    retorno = RetornaInteiroDecimal(CDbl(retorno), False).ToString
                End If
            End If

            ' The first letter of the pattern picks the alignment: "d" right-aligns with spaces,
            ' "e" left-aligns with spaces, anything else right-aligns with zeros, e.g. "42" with
            ' "00000" gives "00042".
            If Valor.ToLower.StartsWith("d") Then
                retorno = retorno.PadLeft(tamanho, " "c)
            ElseIf Valor.ToLower.StartsWith("e") Then
                retorno = retorno.PadRight(tamanho, " "c)
            Else
                retorno = retorno.PadLeft(tamanho, "0"c)
            End If

            ' Overlong values keep their rightmost characters, e.g. "12345" with pattern "000"
            ' gives "345".
            If retorno.Length > tamanho Then
                retorno = retorno.Substring(retorno.Length - tamanho)
            End If

        End If

        If Maiusculo Then
            Return retorno.ToUpper
        End If

        Return retorno
    End Function

    ''' <summary>
    ''' Copies a boletos row into the structure; each column is assigned without a null check, so
    ''' all five must hold convertible values.
    ''' </summary>
    Private Sub LoadData(dr As DataRow, ByRef Data As stuBoleto)
        Data.id = dr.Item("id")
        Data.ContaCorrenteID = dr.Item("conta_corrente_id")
        Data.Data = dr.Item("data")
        Data.Valor = dr.Item("valor")
        Data.Status = dr.Item("status")
    End Sub

#Region "Public"

    ''' <summary>
    ''' Inserts one boletos_historico row; the text is stored as ASCII bytes in a binary field and
    ''' decoded with the same encoding by RetornaBackupArquivo.
    ''' </summary>
    Public Sub AddHistorico(hist As stuHISTORICO)
        Dim banco As IDBConnection = Cria_Database(minhaSESSAO)
        banco.Inicia_Insert("boletos_historico")
        banco.Insere_Campo("data_hora", hist.DataHora, TiposCampos.DataHora)
        banco.Insere_Campo("usuario_id", hist.UsuarioID, TiposCampos.Inteiro)
        banco.Insere_Campo("valor_total", hist.ValorTotal, TiposCampos.Cifrao)
        banco.Insere_Campo("quantidade", hist.Quantidade, TiposCampos.Inteiro)
        banco.Insere_Campo("local_arquivo", hist.LocalArquivo, TiposCampos.Texto)
        banco.Insere_Campo("arquivo", Encoding.ASCII.GetBytes(hist.Arquivo), TiposCampos.Imagem)
        banco.Atualiza()
    End Sub

    Public Sub New(DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    ''' <summary>
    ''' IDs of slips written as detail lines by GeraArquivo. The list is not cleared in this class,
    ''' so it accumulates over several runs on one instance and keeps the IDs added before a cancel
    ''' or error.
    ''' </summary>
    Private meusIDs As New List(Of Integer)
    Public ReadOnly Property IDSGerados As List(Of Integer)
        Get
            Return meusIDs
        End Get
    End Property

    ''' <summary>
    ''' The only check is that Valor is positive; e.g. 0 or -5 gives ValorDeveSerMaiorZero.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuBoleto) As ResultadoGravacaoBoleto

        If Dados.Valor <= 0 Then

            Return ResultadoGravacaoBoleto.ValorDeveSerMaiorZero
        End If

        Return ResultadoGravacaoBoleto.OK
    End Function

    ''' <summary>
    ''' Validates, then inserts a new row without id. When ComLog is set, event 162 is logged with
    ''' the highest id in boletos as read by RetornaUltimoID.
    ''' </summary>
    Public Function IncluirBoleto(Dados As stuBoleto, Optional ComLog As Boolean = False) As ResultadoGravacaoBoleto
        Dim resposta As ResultadoGravacaoBoleto = ChecaDados(Dados)
        If resposta <> Boletos.ResultadoGravacaoBoleto.OK Then
            Return resposta
        End If

        Dim banco As IDBConnection = Cria_Database(minhaSESSAO)
        banco.Inicia_Insert("boletos")
        banco.Insere_Campo("conta_corrente_id", Dados.ContaCorrenteID, TiposCampos.Inteiro)
        banco.Insere_Campo("data", Dados.Data, TiposCampos.DataHora)
        banco.Insere_Campo("valor", Dados.Valor, TiposCampos.Cifrao)
        banco.Insere_Campo("status", Dados.Status, TiposCampos.Inteiro)

        ' No affected row is reported as RegistroNaoEncontrado.
        If banco.Atualiza > 0 Then
            If ComLog Then
                GeraLog(minhaSESSAO, 162, "ID " & RetornaUltimoID.ToString)
            End If
            Return ResultadoGravacaoBoleto.OK
        Else
            Return ResultadoGravacaoBoleto.RegistroNaoEncontrado
        End If

    End Function

    ''' <summary>
    ''' Updates the status of one slip; returns False when no row has that id.
    ''' </summary>
    Public Function AlteraStatus(BoletoID As Integer, Status As TipoStatus) As Boolean
        Dim banco As IDBConnection = Cria_Database(minhaSESSAO)
        banco.Inicia_Update("boletos")
        banco.Insere_Campo("status", CByte(Status), TiposCampos.Inteiro)
        banco.Insere_Where("id", BoletoID, TiposCampos.Inteiro, "=")

        If banco.Atualiza > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Highest id in boletos, or 0 when the table is empty.
    ''' </summary>
    Public Function RetornaUltimoID() As Integer
        Dim banco As IDBConnection = Cria_Database(minhaSESSAO)
        Using DRCONSULTA As DataTable = banco.RetornaTabela("select id from boletos order by id desc", 1)
            If DRCONSULTA.Rows.Count > 0 Then
                Return DRCONSULTA.Rows(0)("id")
            Else
                Return 0
            End If
        End Using

    End Function

    ''' <summary>
    ''' Fills Dados from the row with that id; when none exists Dados is left untouched and False is
    ''' returned.
    ''' </summary>
    Public Function LocalizarBoleto(xID As Integer, ByRef Dados As stuBoleto) As Boolean
        Dim banco As IDBConnection = Cria_Database(minhaSESSAO)

        Using DRCONSULTA As DataTable = banco.RetornaTabela("select * from boletos where id = " & xID.ToString, 0)
            If DRCONSULTA.Rows.Count = 0 Then
                Return False
            End If
            LoadData(DRCONSULTA.Rows(0), Dados)
            Return True
        End Using

    End Function

    ''' <summary>
    ''' Both shapes keep only slips with status 0 of the given account. The full shape joins
    ''' account, receivable, person and company, with a left join to bancos so a missing bank yields
    ''' null bank columns; its aliases are the column names Formata reads. The total shape reads
    ''' boletos alone, so a slip with no contas_receber row is counted there but produces no detail
    ''' line.
    ''' </summary>
    Private Function RetornaSQL(ContaCorrenteID As Integer, SomenteTotal As Boolean) As String
        Dim result As New StringBuilder

        With result

            If SomenteTotal Then
                .Append("select bo.valor ")
            Else
                .Append("select distinct p.id, b.descricao banco_nome, b.numero banco_numero, p.cpf, ")
                .Append(" p.nome pessoa_nome,  p.usar_endereco_cobranca, p.endereco,p.bairro, p.cidade, p.uf, p.cep, ")
                .Append(" p.cobranca_endereco, p.cobranca_bairro, p.cobranca_cidade, p.cobranca_uf, p.cobranca_cep, ")
                .Append(" bo.valor, bo.data vencimento, bo.id boletoid, ")
                .Append(" cc.agencia, cc.agencia_digito, cc.carteira, cc.cod_cedente, cc.cod_cedente_digito, ")
                .Append(" cc.instrucoes, cc.n_conta_corrente, cc.conta_corrente_digito, cc.numero_convenio, cc.variacao_carteira, ")
                .Append(" e.nome empresa_nome, cr.id conta_numero ")
            End If

            .Append(" from boletos bo ")

            If Not SomenteTotal Then
                .Append(" inner join contas_correntes cc on bo.conta_corrente_id = cc.id ")
                .Append(" inner join contas_receber cr on bo.id = cr.boleto_id ")
                .Append(" inner join pessoas p on cr.pessoa_id = p.id ")
                .Append(" inner join empresas e on p.empresa_id = e.id ")
                .Append(" left join bancos b on cc.banco_id = b.id ")
                .Append(" where bo.status = 0 and cc.id = ")
            Else
                .Append(" where bo.status = 0 and bo.conta_corrente_id = ")
            End If

            .Append(ContaCorrenteID.ToString)

        End With

        Return result.ToString
    End Function

    ''' <summary>
    ''' Returns "total;count" with the total in two decimals in the current culture, e.g. slips of
    ''' 10.5 and 20 give "30.50;2", or "30,50;2" under pt-BR.
    ''' </summary>
    Public Function RetornaTotal(ContaCorrente As Integer) As String
        Dim consulta As New Consultas(minhaSESSAO)

        Dim dtBoletos As DataTable = consulta.RetornaTabela(RetornaSQL(ContaCorrente, True), 0, False)

        Dim total As Double = 0
        For i As Integer = 0 To dtBoletos.Rows.Count - 1
            total += CDbl(dtBoletos.Rows(i)("valor"))
        Next
        Return total.ToString("0.00") & ";" & dtBoletos.Rows.Count.ToString

    End Function

    ''' <summary>
    ''' Only sets a flag; GeraArquivo notices it before the next detail line, so it can be called
    ''' from a Progresso handler.
    ''' </summary>
    Public Sub CancelaGeracao()
        cancelou = True
    End Sub

    ''' <summary>
    ''' History list with the user name, oldest first; the stored file text is not selected.
    ''' </summary>
    Public Function RetornaHistorico() As DataTable
        Dim consulta As New Consultas(minhaSESSAO)
        Dim sql As New StringBuilder
        sql.Append("select h.id, h.data_hora, u.nome as usuario, h.valor_total, h.quantidade, h.local_arquivo ")
        sql.Append("from boletos_historico h ")
        sql.Append("inner join usuarios u on h.usuario_id = u.id ")
        sql.Append("order by h.data_hora")
        Return consulta.RetornaTabela(sql.ToString, 0, False)
    End Function

    ''' <summary>
    ''' Returns the stored text of one history entry, or an empty string when the id does not exist.
    ''' </summary>
    Public Function RetornaBackupArquivo(HistoricoID As Integer) As String
        Dim consulta As New Consultas(minhaSESSAO)

        Dim result As String = String.Empty

        Using dt As DataTable = consulta.RetornaTabela("select arquivo from boletos_historico where id = " & HistoricoID.ToString, 0, False)
            If dt.Rows.Count > 0 Then
                result = Encoding.ASCII.GetString(dt.Rows(0)("arquivo"))
            End If
        End Using

        Return result
    End Function

    ''' <summary>
    ''' Builds the whole file in memory and writes it only after every line succeeded, so an error
    ''' or cancel returns before Caminho is touched. Header and trailer are formatted from the first
    ''' slip row.
    ''' </summary>
    Public Function GeraArquivo(ContaCorrenteID As Integer, Caminho As String) As RespostaGeracaoBoleto
        ' Resets the state shared with FazLinha and Formata from any previous run.
        cancelou = False
        resultado = RespostaGeracaoBoleto.OK
        Dim banco As IDBConnection = Cria_Database(minhaSESSAO)

        Dim nome_layout As String = ""
        ' carrega layouts
        Dim historico As New stuHISTORICO

        Dim dtLayout As DataTable = banco.RetornaTabela("select layout_boleto from contas_correntes where id = " & ContaCorrenteID, 0)

        ' Only a missing account row stops here; an empty layout name continues and just finds no
        ' layout rows.
        If dtLayout.Rows.Count > 0 Then
            nome_layout = dtLayout.Rows(0)(0).ToString
        Else
            Return RespostaGeracaoBoleto.LayoutNaoExiste
        End If

        ' Single quotes are doubled because the name is concatenated into the SQL below.
        Dim nomeLayoutSql As String = nome_layout.Replace("'", "''")

        Dim result As New StringBuilder

        Dim DrBOLETOS As DataTable = banco.RetornaTabela(RetornaSQL(ContaCorrenteID, False), 0)

        ' Counter shared by header, details and trailer. With a counter field in every section and
        ' three slips, the header gets 1, the details 2 to 4 and the trailer 5; without one in the
        ' header the details start at 1.
        Dim cont As Integer = 1

        Dim DTLayout2 As DataTable = banco.RetornaTabela("select * from boletos_layouts WHERE nome = '" & nomeLayoutSql & "' and secao = 0 order by ordem", 0)

        ' The header is written only when there is at least one slip and a header layout.
        If DrBOLETOS.Rows.Count > 0 And DTLayout2.Rows.Count > 0 Then
            result.AppendLine(FazLinha(DTLayout2, DrBOLETOS.Rows(0), cont))
        End If

        Dim conta As Integer = 0
        DTLayout2 = banco.RetornaTabela("select * from boletos_layouts WHERE nome = '" & nomeLayoutSql & "' and secao = 1 order by ordem", 0)

        For Each x As DataRow In DrBOLETOS.Rows
            If cancelou Then
                Return RespostaGeracaoBoleto.CanceladoPeloUsuario
            End If

            ' Detail lines pass True so the counter advances even without a counter field.
            result.AppendLine(FazLinha(DTLayout2, x, cont, True))
            If resultado <> RespostaGeracaoBoleto.OK Then
                Return resultado
            End If

            meusIDs.Add(x.Item("boletoid").ToString)

            historico.Quantidade += 1
            historico.ValorTotal += CDbl(x("valor"))

            conta += 1
            RaiseEvent Progresso(DrBOLETOS.Rows.Count, conta)
        Next

        DTLayout2 = banco.RetornaTabela("select * from boletos_layouts WHERE nome = '" & nomeLayoutSql & "' and secao = 2 order by ordem", 0)

        ' The trailer also uses the first slip row, with the counter already past all details.
        If DrBOLETOS.Rows.Count > 0 And DTLayout2.Rows.Count > 0 Then
            result.AppendLine(FazLinha(DTLayout2, DrBOLETOS.Rows(0), cont))
            If resultado <> RespostaGeracaoBoleto.OK Then
                Return resultado
            End If
        End If

        Try
            ' Overwrites any existing file using the system default code page; any exception maps
            ' to FalhaSalvarArquivo.
            Using sw As New IO.StreamWriter(Caminho, False, System.Text.Encoding.Default)
                sw.Write(result.ToString)
            End Using
        Catch ex As Exception
            Return RespostaGeracaoBoleto.FalhaSalvarArquivo
        End Try

        ' History is written only when at least one slip was processed, and only after the file
        ' was saved.
        If historico.Quantidade > 0 Then
            historico.DataHora = Now
            historico.UsuarioID = minhaSESSAO.DadosUsuario.ID
            historico.LocalArquivo = Caminho
            historico.Arquivo = result.ToString
            AddHistorico(historico)
        End If

        Return RespostaGeracaoBoleto.OK

    End Function

#End Region

End Class
