' Manages receivable charges: it decides whether a person may get access based on overdue unpaid
' charges, generates recurring charges from the services assigned to people, and inserts, updates,
' settles, unsettles, deletes and loads single charges. GerarContas walks the eligible people and
' asks RetornaContasGerar which due dates each one still lacks. It creates a boleto when needed
' and stores each charge through IncluirContaReceber, which validates with ChecaDados and writes
' either through a stored procedure or a plain insert depending on the database type. All database
' work goes through the session kept in minhaSESSAO. The Cancelou flag, set by
' CancelaGeracaoContas and reset by GerarContas, stops a generation run between people.
' ChecaDataGeracaoContasReceber combines the reminder settings kept in the session configuration
' with the last-generation date that a full GerarContas run saves.
Imports Galnelia.DBA
Imports Comunicador.Classes
Imports System.Text
Imports Galnelia.Comum.Traducao

''' <summary>
''' Keeps only the session and the cancel flag as state. Each method builds its own Consultas or
''' IDBConnection from the session instead of holding one in a field.
''' </summary>
Public Class ContasReceber

#Region "Enums"
    ''' <summary>
    ''' Members without explicit values continue the count, so UsuarioSemPermissaoParaContaCorrente
    ''' is 2 and UsuarioNaoEncontrado is 3. Callers that compare the numbers depend on this order.
    ''' </summary>
    Public Enum ResultadoExclusaoContaReceber As Integer
        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioSemPermissaoParaContaCorrente
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Values run from 0 to 6 in declaration order. ChecaDados returns every code except
    ''' RegistroNaoEncontrado, which no method in this class returns.
    ''' </summary>
    Public Enum ResultadoGravacaoContaReceber As Integer
        OK = 0
        PessoaIDVazio
        VencimentoVazio
        ValorDeveSerPositivo
        ObservacoesCaracteresInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum
#End Region

#Region "Eventos"
    ''' <summary>
    ''' GerarContas raises this once per person, before that person's charges are created. It passes
    ''' the full person count and the 1-based position, for example (40, 1) through (40, 40).
    ''' </summary>
    Public Event Progresso(Total As Integer, Passo As Integer)
#End Region

#Region "Variaveis Privadas"
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Shared between CancelaGeracaoContas and GerarContas. It is checked only at the top of each
    ''' person iteration, so the person being processed is finished before the run stops.
    ''' </summary>
    Private Cancelou As Boolean = False
#End Region

#Region "Constantes"
    ''' <summary>
    ''' Configuration keys read by CarregaConfigsAvisoGerar and written by SalvarConfigsAvisoGerar.
    ''' Changing the strings would orphan values already stored.
    ''' </summary>
    Private Const CONFIG_Gerar_Contas_Aviso_Meses As String = "Gerar_Contas_Aviso_Meses"
    Private Const CONFIG_Nao_Avisar_Gerar_Contas As String = "Nao_Avisar_Gerar_Contas"
#End Region

#Region "Construtores"
    Public Sub New(DLLSessao As Sessao)
        MyBase.New()

        minhaSESSAO = DLLSessao
    End Sub
#End Region

#Region "Rotinas Publicas"
    ''' <summary>
    ''' Takes effect before the next person in a GerarContas run. It also keeps that run from saving
    ''' the last-generation date.
    ''' </summary>
    Public Sub CancelaGeracaoContas()
        Cancelou = True
    End Sub

    ''' <summary>
    ''' Returns False as soon as any unpaid charge with blocking enabled is past its due date plus
    ''' the tolerance days. Service charges are checked first, then product charges. It returns True
    ''' otherwise, including when the person has no unpaid charges.
    ''' </summary>
    Public Function ConsultarAcesso(PessoaID As Integer) As Boolean
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim strSQL As New StringBuilder

        Dim _bloquear_acesso As Boolean
        Dim _bloquear_tolerancia As Byte

        ' Outside the two listed system types, a dependent is judged by the account holder's
        ' charges. When PessoaID appears as dependente_id, it is replaced by the first matching
        ' pessoa_id.
        If minhaSESSAO.TipoSistema <> TiposSistema.AcademiaNet _
        And minhaSESSAO.TipoSistema <> TiposSistema.ServicodeComunicacaoOnlineAcademiaNet Then
            strSQL.Append("select pessoa_id from pessoas_dependentes where dependente_id = @dependente_id")
            Consultas.PreparaSelectComando(strSQL.ToString, 0)
            Consultas.Insere_Parametro("@dependente_id", PessoaID, TiposCampos.Inteiro)

            Using Tabela As DataTable = Consultas.RetornaSelectComando()
                If Tabela.Rows.Count > 0 Then PessoaID = CInt(Tabela.Rows(0)("pessoa_id"))
            End Using
        End If

        ' Clearing the builder lets the same Consultas be prepared again, so the parameters must
        ' be inserted again after each PreparaSelectComando.
        strSQL.Length = 0
        strSQL.Append("select cr.vencimento, ps.usa_valores_especiais, ps.bloquear_acesso, ps.bloquear_tolerancia, ")
        strSQL.Append("s.bloquear_acesso as sbloquear_acesso, s.bloquear_tolerancia as sbloquear_tolerancia ")
        strSQL.Append("from contas_receber cr ")
        ' The left join keeps charges that have no matching person-service row. Their
        ' usa_valores_especiais comes back as DBNull, so the service's own sbloquear_* settings
        ' are used.
        strSQL.Append("left join pessoas_servicos ps on cr.pessoa_id = ps.pessoa_id and cr.servico_id = ps.servico_id ")
        strSQL.Append("inner join servicos s on cr.servico_id = s.id ")
        strSQL.Append("where cr.pessoa_id = @pessoa_id and cr.quitado = @quitado")
        Consultas.PreparaSelectComando(strSQL.ToString(), 0)

        Consultas.Insere_Parametro("@pessoa_id", PessoaID, TiposCampos.Inteiro)
        Consultas.Insere_Parametro("@quitado", False, TiposCampos.Logico)

        Dim vencimento As Date
        Using Tabela As DataTable = Consultas.RetornaSelectComando
            For Each DR As DataRow In Tabela.Rows

                ' With special values turned on, the person-service flag and tolerance replace the
                ' service's. A null tolerance counts as 0 days.
                If Not DR("usa_valores_especiais") Is DBNull.Value AndAlso CBool(DR("usa_valores_especiais")) Then
                    _bloquear_acesso = DR("bloquear_acesso")
                    _bloquear_tolerancia = CByte(IIf(DR("bloquear_tolerancia") Is DBNull.Value, 0, DR("bloquear_tolerancia")))
                Else
                    _bloquear_acesso = DR("sbloquear_acesso")
                    _bloquear_tolerancia = CByte(IIf(DR("sbloquear_tolerancia") Is DBNull.Value, 0, DR("sbloquear_tolerancia")))
                End If

                ' The comparison is strictly later than the due date plus tolerance. Example: due
                ' on the 10th with tolerance 5 gives the 15th, so access is still allowed on the
                ' 15th and refused from the 16th.
                If _bloquear_acesso = True Then
                    vencimento = CDate(DR("vencimento"))
                    vencimento = vencimento.AddDays(_bloquear_tolerancia)

                    If Now.Date > vencimento Then
                        Return False
                    End If
                End If

            Next
        End Using

        ' Product charges use the product's own blocking settings. The inner join limits this
        ' query to charges that have a produto_id.
        strSQL.Length = 0
        strSQL.Append("select cr.vencimento, ")
        strSQL.Append("pr.bloquear_acesso as bloquear_acesso, pr.bloquear_tolerancia as bloquear_tolerancia ")
        strSQL.Append("from contas_receber cr ")
        strSQL.Append("inner join produtos pr on cr.produto_id = pr.id ")
        strSQL.Append("where cr.pessoa_id = @pessoa_id and cr.quitado = @quitado")
        Consultas.PreparaSelectComando(strSQL.ToString(), 0)

        Consultas.Insere_Parametro("@pessoa_id", PessoaID, TiposCampos.Inteiro)
        Consultas.Insere_Parametro("@quitado", False, TiposCampos.Logico)

        Using Tabela As DataTable = Consultas.RetornaSelectComando
            For Each DR As DataRow In Tabela.Rows
                _bloquear_acesso = DR("bloquear_acesso")
                _bloquear_tolerancia = CByte(IIf(DR("bloquear_tolerancia") Is DBNull.Value, 0, DR("bloquear_tolerancia")))

                If _bloquear_acesso = True Then
                    vencimento = CDate(DR("vencimento"))
                    vencimento = vencimento.AddDays(_bloquear_tolerancia)

                    If Now.Date > vencimento Then
                        Return False
                    End If
                End If

            Next
        End Using

        ' Reached only when no unpaid service or product charge triggered a block.
        Return True
    End Function

    ''' <summary>
    ''' Mirrors one contas_receber row. IncluirContaReceber and AlterarContaReceber write a zero
    ''' ServicoID, ProdutoID, BoletoID, ValorUnitario or Quantidade as NULL, and LoadData reads
    ''' those NULLs back as zero.
    ''' </summary>
    Public Structure stuCONTA_RECEBER
        Public ID As Int32
        Public ServicoID As Int32
        Public ProdutoID As Int32
        Public PessoaID As Int32
        Public Vencimento As Date
        Public Valor As Double
        Public Observacao As String
        Public Quitado As Boolean
        Public BoletoID As Integer
        Public ControleReg As ControleDeRegistro
        Public ValorUnitario As Double
        Public Quantidade As Double
    End Structure

    ''' <summary>
    ''' One charge proposed by RetornaContasGerar, together with whether a boleto should be made,
    ''' the account for it and the service's generation type. It also carries the blocking settings
    ''' in effect for that person and service.
    ''' </summary>
    Public Structure stuCONTA_GERAR
        Public ContaReceber As stuCONTA_RECEBER
        Public GerarBoleto As Boolean
        Public ContaBoletoID As Integer
        Public Geracao As Servicos.TipoGeracao
        Public BloquearAcesso As Boolean
        Public BloquearTolerancia As Byte

    End Structure

    ''' <summary>
    ''' Integer.MinValue is not positive, so every eligible person is processed and, if the run is
    ''' not cancelled, the last-generation date is saved.
    ''' </summary>
    Public Function GerarContas() As Boolean
        Return GerarContas(Integer.MinValue)
    End Function

    ''' <summary>
    ''' Passes today as both DataInicial and DataFinal, so RetornaContasGerar looks only at the
    ''' current month for each service. With a positive PessoaID only that person is handled, and
    ''' services generated on inclusion are included as well as periodic ones.
    ''' </summary>
    Public Function GerarContas(PessoaID As Integer) As Boolean
        Dim Consultas As New Consultas(minhaSESSAO)

        Dim strSQL As New StringBuilder
        Dim Boleto As New Boletos(minhaSESSAO)
        ' One stuBoleto is reused for every charge. Only Data, Valor, ContaCorrenteID and Status
        ' are set each time; any other field keeps whatever an earlier iteration left.
        Dim stuBoleto As New Boletos.stuBoleto
        Dim total As Integer = 0

        Cancelou = False

        ' Skips classificacao_id 1 and people in the Desligado state. The enum is appended as its
        ' numeric value.
        strSQL.Append("select id from pessoas where classificacao_id <> 1 ")
        strSQL.Append(" and estado <> ")
        strSQL.Append(CByte(TipoEstadoPessoa.Desligado))
        If PessoaID > 0 Then
            strSQL.Append(" and id = ")
            strSQL.Append(PessoaID)
        End If

        ' The person list is loaded in full before the loop, which is why Rows.Count can serve as
        ' the progress total.
        Using TabelaPessoas As DataTable = Consultas.RetornaTabela(strSQL.ToString, 0, False)

            For Each DRPES As DataRow In TabelaPessoas.Rows
                If Cancelou = True Then Exit For

                total = total + 1
                RaiseEvent Progresso(TabelaPessoas.Rows.Count, total)

                ' GerarAoIncluirNaPessoa is True only when a single person was requested.
                Dim result() As stuCONTA_GERAR = RetornaContasGerar(CInt(DRPES("id")), PessoaID > 0, Now.Date, Now.Date)

                For Each itemGerar As stuCONTA_GERAR In result
                    ' The boleto is inserted first and its new ID read back with RetornaUltimoID,
                    ' so the charge stored next can reference it. The two steps must stay in this
                    ' order.
                    If itemGerar.GerarBoleto Then
                        stuBoleto.Data = itemGerar.ContaReceber.Vencimento
                        stuBoleto.Valor = itemGerar.ContaReceber.Valor
                        stuBoleto.ContaCorrenteID = itemGerar.ContaBoletoID
                        stuBoleto.Status = Boletos.TipoStatus.AEnviar
                        Boleto.IncluirBoleto(stuBoleto, Not itemGerar.Geracao = Servicos.TipoGeracao.Periodica)
                        itemGerar.ContaReceber.BoletoID = Boleto.RetornaUltimoID()
                    End If

                    ' Both this call and IncluirBoleto get True for any generation type other than
                    ' Periodica; here that flag turns on the inclusion log. The result code is not
                    ' checked, so a charge rejected by ChecaDados is not stored and the loop moves
                    ' on.
                    Call IncluirContaReceber(itemGerar.ContaReceber, Not itemGerar.Geracao = Servicos.TipoGeracao.Periodica)
                Next
            Next
        End Using

        ' The last-generation date is saved only after a complete, uncancelled run over all
        ' persons. ChecaDataGeracaoContasReceber reads it back with this day-first format, so this
        ' format and that parse must stay compatible.
        If Cancelou = False And PessoaID <= 0 Then
            minhaSESSAO.SalvarConfig("Data_Ult_Geracao_Contas_Receber", Now.Date.ToString("dd/MM/yyyy"))
        End If

        ' The return value is True on every path. Cancellation and per-charge rejections are not
        ' reported through it.
        Return True
    End Function

    ''' <summary>
    ''' Collects the cheque IDs from a charge's payment rows and skips rows without a cheque. There
    ''' is no de-duplication, so a cheque used by two payments appears twice. ExcluirContaReceber
    ''' calls this before deleting those payment rows.
    ''' </summary>
    Public Function RetornaIDsDosChequesDaConta(xCONTA_RECEBER_ID As Integer) As List(Of Integer)
        Dim IDsCheques As New List(Of Integer)
        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)
        Dim Tabela As DataTable = BD.RetornaTabela("SELECT cheque_id FROM contas_receber_pagtos WHERE conta_receber_id = " & xCONTA_RECEBER_ID, 0)

        For Each DR As DataRow In Tabela.Rows
            If Not IsDBNull(DR("cheque_id")) Then IDsCheques.Add(CInt(DR("cheque_id")))
        Next

        Tabela.Dispose()

        Return IDsCheques
    End Function

    ''' <summary>
    ''' Builds, without writing anything, the charges one person still needs between the months of
    ''' DataInicial and DataFinal. For each of the person's services it computes a due date per
    ''' month and moves it off ignored days. It then drops dates before the service start date,
    ''' dates already charged, dates previously deleted into contas_excluidas, and months that fall
    ''' off the service interval.
    ''' </summary>
    Public Function RetornaContasGerar(PessoaID As Integer, GerarAoIncluirNaPessoa As Boolean, DataInicial As Date, DataFinal As Date) As stuCONTA_GERAR()
        Dim stuRet As New List(Of stuCONTA_GERAR)
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim Servicos As New Servicos(minhaSESSAO)
        Dim strSQL As New StringBuilder

        Dim itemGerar As stuCONTA_GERAR

        Dim DadosServico As New Servicos.stuSERVICO
        Dim PessoaServ As New PessoasServicos.stuPESSOAS_SERVICOS
        Dim Vencimento As Date

        strSQL.Append("select ps.pessoa_id, ps.servico_id, ps.data_inicio, ps.valor, ps.dia_vencimento, ")
        strSQL.Append("ps.usa_valores_especiais, p.empresa_id, p.gerar_boleto_auto, ")
        strSQL.Append("cr.gera_boletos, p.conta_boleto_id, ")
        strSQL.Append("ps.bloquear_acesso, ps.bloquear_tolerancia ")
        strSQL.Append("from pessoas_servicos ps ")
        ' Repeats the classificacao_id filter of GerarContas, so a direct call also skips those
        ' people.
        strSQL.Append("inner join pessoas p on p.id = ps.pessoa_id and p.classificacao_id <> 1 ")
        strSQL.Append("inner join servicos s on s.id = ps.servico_id ")
        ' The left join leaves gera_boletos NULL when the person has no boleto account or the
        ' account row is missing.
        strSQL.Append("left join contas_correntes cr on cr.id = p.conta_boleto_id ")
        strSQL.Append("where ")
        'Mudamos o modo de gerar para o padrão de criar todas as contas nas datas previstas mesmo que o sistema não veja a inclusao
        If GerarAoIncluirNaPessoa Then
            ' With GerarAoIncluirNaPessoa, services of both generation types are returned;
            ' otherwise only periodic ones are.
            strSQL.Append("s.geracao in (")
            strSQL.Append(CByte(Servicos.TipoGeracao.AoIncluirNaPessoa).ToString)
            strSQL.Append(", ")
            strSQL.Append(CByte(Servicos.TipoGeracao.Periodica).ToString)
            strSQL.Append(")")
        Else
            strSQL.Append("s.geracao = ")
            strSQL.Append(CByte(Servicos.TipoGeracao.Periodica).ToString)
        End If
        strSQL.Append(" and ps.pessoa_id = ")
        strSQL.Append(PessoaID.ToString)
        Using TabelaPessoaServ As DataTable = Consultas.RetornaTabela(strSQL.ToString, 0, False)

            ' PessoaServ and DadosServico are reused across rows. Every PessoaServ field is
            ' assigned on each row, so no value from the previous service remains.
            For Each DRP As DataRow In TabelaPessoaServ.Rows
                ' Separa dados da pessoaservico
                PessoaServ.PessoaID = CInt(DRP("pessoa_id"))
                PessoaServ.ServicoID = CInt(DRP("servico_id"))
                PessoaServ.UsaValoresEspeciais = CBool(DRP("usa_valores_especiais"))
                If Not DRP("data_inicio") Is DBNull.Value Then
                    PessoaServ.DataInicio = CDate(DRP("data_inicio"))
                Else
                    PessoaServ.DataInicio = Nothing
                End If
                If Not DRP("valor") Is DBNull.Value Then
                    PessoaServ.Valor = CDbl(DRP("valor"))
                Else
                    PessoaServ.Valor = 0
                End If
                If Not DRP("dia_vencimento") Is DBNull.Value Then
                    PessoaServ.DiaVencimento = CByte(DRP("dia_vencimento"))
                Else
                    ' A missing due day defaults to today's day of the month; a run on the 17th
                    ' gives 17.
                    PessoaServ.DiaVencimento = CByte(Now.Day)
                End If

                If Not DRP("bloquear_acesso") Is DBNull.Value Then
                    PessoaServ.BloquearAcesso = DRP("bloquear_acesso")
                Else
                    PessoaServ.BloquearAcesso = False
                End If
                If Not DRP("bloquear_tolerancia") Is DBNull.Value Then
                    PessoaServ.BloquearTolerancia = DRP("bloquear_tolerancia")
                Else
                    PessoaServ.BloquearTolerancia = 0
                End If

                ' Carrega dados do servico
                Servicos.LocalizarServico(PessoaServ.ServicoID, DadosServico)
                ' Special values replace the service's value, due day and blocking settings. A
                ' null data_inicio stays Nothing, which is the earliest possible date, so the
                ' start-date check never skips such a service.
                If PessoaServ.UsaValoresEspeciais Then
                    DadosServico.Valor = PessoaServ.Valor
                    DadosServico.DiaVencimento = PessoaServ.DiaVencimento
                    DadosServico.BloquearAcesso = PessoaServ.BloquearAcesso
                    DadosServico.BloquearTolerancia = PessoaServ.BloquearTolerancia
                End If

                ' Runs NumeroMeses plus one times. From 15 Jan to 2 Mar that is 2, giving Jan, Feb
                ' and Mar; when DataFinal is earlier the result is -1 and nothing runs. AddMonths
                ' clamps the day, so 31 Jan plus one month is the last day of February.
                For intCount As Integer = 0 To NumeroMeses(DataInicial, DataFinal)
                    Vencimento = DataInicial.AddMonths(intCount)

                    ' Verifica se o dia do vencimento passou do dia limite
                    Dim DiaVenc As Integer = DadosServico.DiaVencimento
                    ' Clamps the due day to the month length: a due day of 31 becomes 30 in April
                    ' and 28 in a non-leap February.
                    If DiaVenc > Date.DaysInMonth(Vencimento.Year, Vencimento.Month) Then
                        DiaVenc = Date.DaysInMonth(Vencimento.Year, Vencimento.Month)
                    End If

                    ' A due day of 0, or a service generated on inclusion when a real PessoaID is
                    ' given, keeps the day taken from DataInicial; the New Date call only drops
                    ' the time part. Example: DataInicial 17 Mar with due day 5 gives 5 Mar for a
                    ' periodic service and 17 Mar for an on-inclusion one.
                    If DadosServico.DiaVencimento = 0 Or (PessoaID > Integer.MinValue And DadosServico.Geracao = Servicos.TipoGeracao.AoIncluirNaPessoa) Then
                        Vencimento = New Date(Vencimento.Year, Vencimento.Month, Vencimento.Day)
                    Else
                        Vencimento = New Date(Vencimento.Year, Vencimento.Month, DiaVenc)
                    End If


                    ' Verifica se o vencimento é um dia ignorado
                    Dim intQtdDias As Integer = 0
                    ' Returns how many days the due date must move to leave ignored weekdays and
                    ' holidays. The direction is applied below: backward when IgnorarAntes is set,
                    ' otherwise forward.
                    intQtdDias = RetornaQtdDiasIgnorado(DadosServico.IgnorarAntes, DadosServico.IgnorarSeg,
                                           DadosServico.IgnorarTer, DadosServico.IgnorarQua,
                                           DadosServico.IgnorarQui, DadosServico.IgnorarSex,
                                           DadosServico.IgnorarSab, DadosServico.IgnorarDom,
                                           DadosServico.IgnorarFer, CInt(DRP("empresa_id")), Vencimento)

                    ' Example: a Saturday due date with Saturday and Sunday ignored gives 2 when
                    ' moving forward, so Monday, and 1 when moving backward, so Friday.
                    If intQtdDias <> 0 Then
                        If DadosServico.IgnorarAntes Then
                            Vencimento = Vencimento.AddDays(intQtdDias * (-1))
                        Else
                            Vencimento = Vencimento.AddDays(intQtdDias)
                        End If
                    End If

                    ' Verifica se vencimento é um dia em que a pessoa não estava cadastrada
                    If PessoaServ.DataInicio.Date > Vencimento Then Continue For

                    ' Verifica se ainda existe a conta a receber
                    If Consultas.TemRegistros("select id from contas_receber where vencimento = " & Consultas.DataSQL(Vencimento) &
                                               " and servico_id = " & CInt(DRP("servico_id")) &
                                               " and pessoa_id = " & CInt(DRP("pessoa_id")), 0) Then Continue For

                    ' Verifica se a conta existe na tabela de contas excluidas
                    If Consultas.TemRegistros("select pessoa_id from contas_excluidas where data = " & Consultas.DataSQL(Vencimento) &
                                              " and servico_id = " & CInt(DRP("servico_id")) &
                                              " and pessoa_id = " & CInt(DRP("pessoa_id")), 0) Then Continue For

                    ' Checa se gera a conta no periodo informado
                    If DadosServico.Intervalo > 1 Then
                        ' Meses counts months from the start month to the due month, using the
                        ' configured due day rather than the shifted date. When the due day is
                        ' earlier than the start day, the first charge falls in the following
                        ' month, hence the -1. Example with interval 3, start on day 20 and due
                        ' day 10: one month after the start month gives 0 and four months after
                        ' gives 3, so both are generated. Two months after gives 1 and is skipped.
                        ' A due day of 0 stands for DataInicial's day here too.
                        Dim Meses As Integer = NumeroMeses(PessoaServ.DataInicio.Date, New Date(DataInicial.AddMonths(intCount).Year, DataInicial.AddMonths(intCount).Month, If(DiaVenc = 0, DataInicial.AddMonths(intCount).Day, DiaVenc)))
                        ' The test uses the configured due day, not the clamped DiaVenc. With due
                        ' day 31 and a start on the 30th there is no decrement, even in a 30-day
                        ' month.
                        If If(DiaVenc = 0, DataInicial.AddMonths(intCount).Day, DadosServico.DiaVencimento) < PessoaServ.DataInicio.Date.Day Then
                            Meses -= 1
                        End If
                        ' A month is kept when Meses is 0 or a multiple of the interval. With
                        ' interval 2, Meses 0, 2 and 4 generate charges while 1 and 3 are skipped.
                        If (Meses Mod DadosServico.Intervalo <> 0 Or Meses = -1) And Meses <> 0 Then Continue For
                    End If

                    ' Resetting the whole structure keeps values such as ContaBoletoID and
                    ' GerarBoleto from carrying over from the previous month or service.
                    itemGerar = Nothing
                    itemGerar.Geracao = DadosServico.Geracao

                    itemGerar.BloquearAcesso = DadosServico.BloquearAcesso
                    itemGerar.BloquearTolerancia = DadosServico.BloquearTolerancia

                    itemGerar.ContaBoletoID = 0
                    itemGerar.GerarBoleto = False
                    ' A non-null gera_boletos means the left join found the slip account, so
                    ' conta_boleto_id is also set. A slip is made when that account generates
                    ' slips and either the person has gerar_boleto_auto or GerarAoIncluirNaPessoa is set.
                    If Not DRP("gera_boletos") Is DBNull.Value AndAlso CBool(DRP("gera_boletos")) Then
                        ' Slips are made automatically only for people flagged gerar_boleto_auto,
                        ' except on a single-person run, where every service charge gets one if
                        ' the account generates slips.
                        If CBool(DRP("gerar_boleto_auto")) Or GerarAoIncluirNaPessoa Then
                            itemGerar.ContaBoletoID = CInt(DRP("conta_boleto_id"))
                            itemGerar.GerarBoleto = True
                        End If
                    End If

                    ' Fields not set below keep their defaults: ProdutoID 0, Quitado False, and no
                    ' observation, unit value or quantity. They are stored as NULL or False.
                    itemGerar.ContaReceber = Nothing
                    itemGerar.ContaReceber.Vencimento = Vencimento
                    itemGerar.ContaReceber.Valor = DadosServico.Valor
                    itemGerar.ContaReceber.ServicoID = DadosServico.ID
                    itemGerar.ContaReceber.PessoaID = CInt(DRP("pessoa_id"))
                    itemGerar.ContaReceber.BoletoID = 0

                    stuRet.Add(itemGerar)
                Next
            Next
        End Using

        ' Empty when the person has no matching services or every date was filtered out.
        Return stuRet.ToArray
    End Function

    ''' <summary>
    ''' True when the payments add up to at least the charge value. Example: value 100 with payments
    ''' 60 and 40 gives True, and 60 alone gives False. Without payments the sum is 0, so only a
    ''' charge of 0 counts as paid.
    ''' </summary>
    Public Function VerificaEstadoConta(xID_CONTA_RECEBER As Int32) As Boolean
        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)
        Dim soma As Double = 0

        Dim Tabela As DataTable = BD.RetornaTabela("select sum(pagto_valor) from contas_receber_pagtos where conta_receber_id = " & (xID_CONTA_RECEBER).ToString, 0)
        ' SUM over no rows returns a single NULL row, which is read as 0.
        If Not Tabela.Rows(0).Item(0) Is DBNull.Value Then
            soma = CDbl(Tabela.Rows(0).Item(0))
        End If

        Tabela = BD.RetornaTabela("select valor from contas_receber where id =" & (xID_CONTA_RECEBER).ToString, 0)

        ' Rows(0) requires the charge to exist; an unknown ID raises an exception here.
        If soma < CDbl(Tabela.Rows(0).Item(0)) Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sets the settled flag directly, without looking at payments and without writing a log. It
    ''' returns False only when no row has that ID.
    ''' </summary>
    Public Function QuitarConta(xCONTA_ID As Integer) As Boolean
        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)

        BD.Inicia_Update("contas_receber")
        BD.Insere_Campo("quitado", True, TiposCampos.Logico)
        BD.Insere_Where("id", xCONTA_ID, TiposCampos.Inteiro, "=")

        If BD.Atualiza > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Dados is passed by value, so the trimming done by ChecaDados applies to this copy and is
    ''' what gets stored, while the caller's structure is left unchanged. A validation failure
    ''' returns its code without touching the database.
    ''' </summary>
    Public Function IncluirContaReceber(Dados As stuCONTA_RECEBER, Optional ComLog As Boolean = False) As ResultadoGravacaoContaReceber
        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)

        Dim retChecagem As ResultadoGravacaoContaReceber = ChecaDados(Dados, BD)

        If retChecagem <> ResultadoGravacaoContaReceber.OK Then
            Return retChecagem
        Else

            ' SQL Server and the two Oracle types write through a stored procedure with
            ' @V-prefixed parameters; any other type uses a direct insert. Both branches must
            ' carry the same fields and NULL rules.
            If minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.SQLServer Or _
                minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.NativeOracle10 Or _
                minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.OracleMS Then

                BD.Inicia_StoredProcedure("spo_incluir_conta")

                ' An ID of zero or less is stored as NULL. For example, a service charge has
                ' ProdutoID 0 and therefore a NULL produto_id.
                If Dados.ServicoID > 0 Then
                    BD.Insere_Parametro("@Vservico_id", Dados.ServicoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Parametro("@Vservico_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                If Dados.ProdutoID > 0 Then
                    BD.Insere_Parametro("@Vproduto_id", Dados.ProdutoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Parametro("@Vproduto_id", DBNull.Value, TiposCampos.Inteiro)
                End If
                BD.Insere_Parametro("@Vpessoa_id", Dados.PessoaID, TiposCampos.Inteiro)
                BD.Insere_Parametro("@Vvencimento", Dados.Vencimento, TiposCampos.Data)
                BD.Insere_Parametro("@Vvalor", Dados.Valor, TiposCampos.Cifrao)

                If Dados.ValorUnitario > 0 Then
                    BD.Insere_Parametro("@Vvalor_unitario", Dados.ValorUnitario, TiposCampos.Cifrao)
                Else
                    BD.Insere_Parametro("@Vvalor_unitario", DBNull.Value, TiposCampos.Cifrao)
                End If

                If Dados.Quantidade > 0 Then
                    BD.Insere_Parametro("@Vquantidade", Dados.Quantidade, TiposCampos.Cifrao)
                Else
                    BD.Insere_Parametro("@Vquantidade", DBNull.Value, TiposCampos.Cifrao)
                End If

                ' An empty observation is stored as NULL. LoadData turns NULL back into an empty
                ' string, so an empty value round-trips.
                If Not String.IsNullOrEmpty(Dados.Observacao) Then
                    BD.Insere_Parametro("@Vobservacao", Dados.Observacao, TiposCampos.Texto)
                Else
                    BD.Insere_Parametro("@Vobservacao", DBNull.Value, TiposCampos.Texto)
                End If

                BD.Insere_Parametro("@Vquitado", Dados.Quitado, TiposCampos.Logico)

                If Dados.BoletoID > 0 Then
                    BD.Insere_Parametro("@Vboleto_id", Dados.BoletoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Parametro("@Vboleto_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                ' The change user and time always come from the session and the clock;
                ' Dados.ControleReg is not used when writing.
                BD.Insere_Parametro("@Valteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                BD.Insere_Parametro("@Valteracao_data", Now, TiposCampos.Data)

            Else

                BD.Inicia_Insert("contas_receber")

                If Dados.ServicoID > 0 Then
                    BD.Insere_Campo("servico_id", Dados.ServicoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Campo("servico_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                If Dados.ProdutoID > 0 Then
                    BD.Insere_Campo("produto_id", Dados.ProdutoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Campo("produto_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                BD.Insere_Campo("pessoa_id", Dados.PessoaID, TiposCampos.Inteiro)
                BD.Insere_Campo("vencimento", Dados.Vencimento, TiposCampos.Data)
                BD.Insere_Campo("valor", Dados.Valor, TiposCampos.Cifrao)

                If Dados.ValorUnitario > 0 Then
                    BD.Insere_Campo("valor_unitario", Dados.ValorUnitario, TiposCampos.Cifrao)
                Else
                    BD.Insere_Campo("valor_unitario", DBNull.Value, TiposCampos.Cifrao)
                End If

                If Dados.Quantidade > 0 Then
                    BD.Insere_Campo("quantidade", Dados.Quantidade, TiposCampos.Cifrao)
                Else
                    BD.Insere_Campo("quantidade", DBNull.Value, TiposCampos.Cifrao)
                End If

                If Not String.IsNullOrEmpty(Dados.Observacao) Then
                    BD.Insere_Campo("observacao", Dados.Observacao, TiposCampos.Texto)
                Else
                    BD.Insere_Campo("observacao", DBNull.Value, TiposCampos.Texto)
                End If

                BD.Insere_Campo("quitado", Dados.Quitado, TiposCampos.Logico)

                If Dados.BoletoID > 0 Then
                    BD.Insere_Campo("boleto_id", Dados.BoletoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Campo("boleto_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                BD.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                BD.Insere_Campo("alteracao_data", Now, TiposCampos.Data)

            End If
            ' The affected-row count is not checked, so OK is returned once the command has run.
            BD.Atualiza()

            If ComLog = True Then
                ' RetornaUltimoID must run after Atualiza so the log names the row just inserted.
                GeraLog(minhaSESSAO, TiposLog.ContasReceberInclusao, "ID " & BD.RetornaUltimoID("contas_receber", "").ToString)
            End If

            Return ResultadoGravacaoContaReceber.OK

        End If

    End Function


    ''' <summary>
    ''' Uses the same validation and field mapping as IncluirContaReceber, aimed at row xID. It
    ''' always logs, and because the row count from Atualiza is ignored it returns OK even when no
    ''' row matched.
    ''' </summary>
    Public Function AlterarContaReceber(xID As Int32, Dados As stuCONTA_RECEBER) As ResultadoGravacaoContaReceber
        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)

        Dim retChecagem As ResultadoGravacaoContaReceber = ChecaDados(Dados, BD)

        If retChecagem <> ResultadoGravacaoContaReceber.OK Then
            Return retChecagem
        Else

            If minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.SQLServer Or _
                minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.NativeOracle10 Or _
                minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.OracleMS Then

                ' spo_atualizar_conta gets the same parameters as the insert procedure plus the
                ' target row as @Vid.
                BD.Inicia_StoredProcedure("spo_atualizar_conta")

                If Dados.ServicoID > 0 Then
                    BD.Insere_Parametro("@Vservico_id", Dados.ServicoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Parametro("@Vservico_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                If Dados.ProdutoID > 0 Then
                    BD.Insere_Parametro("@Vproduto_id", Dados.ProdutoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Parametro("@Vproduto_id", DBNull.Value, TiposCampos.Inteiro)
                End If
                BD.Insere_Parametro("@Vpessoa_id", Dados.PessoaID, TiposCampos.Inteiro)
                BD.Insere_Parametro("@Vvencimento", Dados.Vencimento, TiposCampos.Data)
                BD.Insere_Parametro("@Vvalor", Dados.Valor, TiposCampos.Cifrao)

                If Dados.ValorUnitario > 0 Then
                    BD.Insere_Parametro("@Vvalor_unitario", Dados.ValorUnitario, TiposCampos.Cifrao)
                Else
                    BD.Insere_Parametro("@Vvalor_unitario", DBNull.Value, TiposCampos.Cifrao)
                End If

                If Dados.Quantidade > 0 Then
                    BD.Insere_Parametro("@Vquantidade", Dados.Quantidade, TiposCampos.Cifrao)
                Else
                    BD.Insere_Parametro("@Vquantidade", DBNull.Value, TiposCampos.Cifrao)
                End If

                If Not String.IsNullOrEmpty(Dados.Observacao) Then
                    BD.Insere_Parametro("@Vobservacao", Dados.Observacao, TiposCampos.Texto)
                Else
                    BD.Insere_Parametro("@Vobservacao", DBNull.Value, TiposCampos.Texto)
                End If

                BD.Insere_Parametro("@Vquitado", Dados.Quitado, TiposCampos.Logico)

                If Dados.BoletoID > 0 Then
                    BD.Insere_Parametro("@Vboleto_id", Dados.BoletoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Parametro("@Vboleto_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                BD.Insere_Parametro("@Valteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                BD.Insere_Parametro("@Valteracao_data", Now, TiposCampos.Data)
                BD.Insere_Parametro("@Vid", xID, TiposCampos.Inteiro)

            Else

                BD.Inicia_Update("contas_receber")

                If Dados.ServicoID > 0 Then
                    BD.Insere_Campo("servico_id", Dados.ServicoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Campo("servico_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                If Dados.ProdutoID > 0 Then
                    BD.Insere_Campo("produto_id", Dados.ProdutoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Campo("produto_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                BD.Insere_Campo("pessoa_id", Dados.PessoaID, TiposCampos.Inteiro)
                BD.Insere_Campo("vencimento", Dados.Vencimento, TiposCampos.Data)
                BD.Insere_Campo("valor", Dados.Valor, TiposCampos.Cifrao)

                If Dados.ValorUnitario > 0 Then
                    BD.Insere_Campo("valor_unitario", Dados.ValorUnitario, TiposCampos.Cifrao)
                Else
                    BD.Insere_Campo("valor_unitario", DBNull.Value, TiposCampos.Cifrao)
                End If

                If Dados.Quantidade > 0 Then
                    BD.Insere_Campo("quantidade", Dados.Quantidade, TiposCampos.Cifrao)
                Else
                    BD.Insere_Campo("quantidade", DBNull.Value, TiposCampos.Cifrao)
                End If

                If Not String.IsNullOrEmpty(Dados.Observacao) Then
                    BD.Insere_Campo("observacao", Dados.Observacao, TiposCampos.Texto)
                Else
                    BD.Insere_Campo("observacao", DBNull.Value, TiposCampos.Texto)
                End If

                BD.Insere_Campo("quitado", Dados.Quitado, TiposCampos.Logico)

                If Dados.BoletoID > 0 Then
                    BD.Insere_Campo("boleto_id", Dados.BoletoID, TiposCampos.Inteiro)
                Else
                    BD.Insere_Campo("boleto_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                BD.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                BD.Insere_Campo("alteracao_data", Now, TiposCampos.Data)

                ' Without this condition the update would apply to every row in contas_receber.
                BD.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

            End If
            BD.Atualiza()

            GeraLog(minhaSESSAO, TiposLog.ContasReceberAlteracao, "ID " & xID.ToString())

            Return ResultadoGravacaoContaReceber.OK

        End If

    End Function

    'METODO PARA PASSAR PARAMETRO, E SALVAR EM CONTAS EXCLUIDAS
    Public Function ExcluirContaReceber(xID As Int32, SalvarEmContasExcluidas As Boolean) As ResultadoExclusaoContaReceber
        ' Order: check the user, check for payments into another account, read the row, delete its
        ' payments, delete their cheques, delete the charge, and only then clean up the boleto and
        ' record the deleted due date.
        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)

        'verificar permissao de conta corrente

        Dim Usuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario

        ' An ID of 0 in the session user data means no user is logged in.
        If Usuario.ID = 0 Then
            Return ResultadoExclusaoContaReceber.UsuarioNaoEncontrado
        Else
            ' Refuses the deletion when the user is tied to a current account and some payment on
            ' this charge went into a different account.
            If TemPagamentoContaCorrente(xID) Then
                Return ResultadoExclusaoContaReceber.UsuarioSemPermissaoParaContaCorrente
            Else

                ' The row is read before deletion because its boleto, person, service and due date
                ' are needed after it is gone.
                Dim Tabela As DataTable = BD.RetornaTabela("select boleto_id, pessoa_id, servico_id, vencimento from contas_receber where id = " & (xID).ToString, 0)
                ' The cheque IDs can only be found through the payment rows, so they must be
                ' collected before those rows are deleted just below.
                Dim Cheques_IDs As List(Of Integer) = RetornaIDsDosChequesDaConta(xID)
                BD.Inicia_Delete("contas_receber_pagtos")
                BD.Insere_Where("conta_receber_id", xID, TiposCampos.Inteiro, "=")
                BD.Atualiza()

                Dim ObjectCheques = New Cheques(minhaSESSAO)

                ' Each cheque is removed through the Cheques class instead of a direct delete.
                For intCount As Integer = 0 To Cheques_IDs.Count - 1
                    ObjectCheques.ExcluirCheque(Cheques_IDs(intCount))
                Next

                BD.Inicia_Delete("contas_receber")
                BD.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

                ' RegistroNaoEncontrado is returned when no charge row was deleted, even though
                ' payments and cheques tied to that ID have already been removed above.
                If BD.Atualiza() > 0 Then
                    GeraLog(minhaSESSAO, TiposLog.ContasReceberExclusao, "ID " & (xID).ToString)

                    If Tabela.Rows.Count > 0 Then

                        If Not Tabela.Rows(0)("boleto_id") Is DBNull.Value Then
                            ' The boleto is deleted only when no other charge references it. A
                            ' boleto shared by two charges survives the first deletion and goes
                            ' with the second.
                            If BD.TemRegistros("select id from contas_receber where boleto_id = " & CInt(Tabela.Rows(0)("boleto_id")).ToString & " and id <> " & xID.ToString, 0) = False Then
                                BD.Inicia_Delete("boletos")
                                BD.Insere_Where("id", CInt(Tabela.Rows(0)("boleto_id")), TiposCampos.Inteiro, "=")
                                BD.Atualiza()
                            End If
                        End If
                    End If

                    ' Only service charges are recorded. RetornaContasGerar checks
                    ' contas_excluidas, so a recorded due date is never generated again for that
                    ' person and service, and the existence check avoids a duplicate row.
                    If SalvarEmContasExcluidas = True AndAlso Not Tabela.Rows(0)("servico_id") Is DBNull.Value Then
                        If BD.TemRegistros("select pessoa_id from contas_excluidas where pessoa_id = " & CInt(Tabela.Rows(0)("pessoa_id").ToString) &
                                           " and servico_id = " & CInt(Tabela.Rows(0)("servico_id")).ToString &
                                           " and data = " & BD.DataSQL(CDate(Tabela.Rows(0)("vencimento"))), 0) = False Then

                            BD.Inicia_Insert("contas_excluidas")
                            BD.Insere_Campo("pessoa_id", CInt(Tabela.Rows(0)("pessoa_id")), TiposCampos.Inteiro)
                            BD.Insere_Campo("servico_id", CInt(Tabela.Rows(0)("servico_id")), TiposCampos.Inteiro)
                            BD.Insere_Campo("data", CDate(Tabela.Rows(0)("vencimento")), TiposCampos.Data)
                            BD.Atualiza()
                        End If
                    End If

                    Return ResultadoExclusaoContaReceber.OK
                Else
                    Return ResultadoExclusaoContaReceber.RegistroNaoEncontrado
                End If

            End If
        End If
    End Function

    ''' <summary>
    ''' Deletes without recording the due date, so a later generation run may create that charge
    ''' again.
    ''' </summary>
    Public Function ExcluirContaReceber(xID As Int32) As ResultadoExclusaoContaReceber
        Return ExcluirContaReceber(xID, False)
    End Function

    ''' <summary>
    ''' When no row matches, it returns False and leaves Dados untouched.
    ''' </summary>
    Public Function LocalizarContaReceber(xID As Int32, ByRef Dados As stuCONTA_RECEBER) As Boolean
        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)

        Using Tabela As DataTable = BD.RetornaTabela("select * from contas_receber where id = " & xID.ToString, 0)
            If Tabela.Rows.Count = 0 Then
                Return False
            End If

            ' The select * query provides every column LoadData reads by name.
            LoadData(Tabela.Rows(0), Dados)

            Return True
        End Using

    End Function

    ''' <summary>
    ''' Meses is how many months after the last generation the reminder comes back; NaoAvisar turns
    ''' the reminder off.
    ''' </summary>
    Public Structure stuCONFIG_AVISO_GERAR_CONTAS
        Public Meses As Byte
        Public NaoAvisar As Boolean
    End Structure

    ''' <summary>
    ''' Returns a translated error message, or an empty string on success. Zero months is rejected
    ''' only when the reminder is on. When it is off, Meses is not saved and the previously stored
    ''' value remains.
    ''' </summary>
    Public Function SalvarConfigsAvisoGerar(Dados As stuCONFIG_AVISO_GERAR_CONTAS) As String

        If Not Dados.NaoAvisar Then
            If Dados.Meses = 0 Then
                Return minhaSESSAO.TraduzPalavra("Preencha a quantidade de meses corretamente", False, False)
            End If
        End If

        ' Boolean.ToString produces True or False, which Boolean.TryParse in
        ' CarregaConfigsAvisoGerar reads back.
        minhaSESSAO.SalvarConfig(CONFIG_Nao_Avisar_Gerar_Contas, Dados.NaoAvisar.ToString)

        If Not Dados.NaoAvisar Then
            minhaSESSAO.SalvarConfig(CONFIG_Gerar_Contas_Aviso_Meses, Dados.Meses.ToString)
        End If

        Return String.Empty
    End Function

    Public Function CarregaConfigsAvisoGerar() As stuCONFIG_AVISO_GERAR_CONTAS
        Dim Retorno As New stuCONFIG_AVISO_GERAR_CONTAS

        ' A missing or unparseable value, including anything above 255, falls back to 1 month.
        If Byte.TryParse(minhaSESSAO.LerConfig(CONFIG_Gerar_Contas_Aviso_Meses), Retorno.Meses) = False Then
            Retorno.Meses = 1
        End If

        If Boolean.TryParse(minhaSESSAO.LerConfig(CONFIG_Nao_Avisar_Gerar_Contas), Retorno.NaoAvisar) = False Then
            Retorno.NaoAvisar = False
        End If

        Return Retorno
    End Function

    ''' <summary>
    ''' Verifica se deve gerar as contas de um determinado online a partir dos parametros
    ''' de verificação de data
    ''' </summary>
    ''' <returns>Verdadeiro se OK a geração</returns>
    Public Function ChecaDataGeracaoContasReceber() As Boolean
        ' With no people at all, generation is never suggested.
        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)
        Using Tabela As DataTable = BD.RetornaTabela("select count(id) as c from pessoas", 0)
            If CInt(Tabela.Rows(0)("c")) = 0 Then
                Return False
            End If
        End Using

        Dim DadosBD As stuCONFIG_AVISO_GERAR_CONTAS = CarregaConfigsAvisoGerar()

        ' This is the date GerarContas saves after a full, uncancelled run.
        Dim strDataUltimaGeracao As String = minhaSESSAO.LerConfig("Data_Ult_Geracao_Contas_Receber")

        ' Only applies when the reminder is on. No saved date means generation is due; otherwise
        ' it is due once today reaches the saved date plus Meses months. Example: last run 31/01
        ' with Meses 1 becomes due on the last day of February.
        If DadosBD.NaoAvisar = False Then
            If String.IsNullOrEmpty(strDataUltimaGeracao) Then
                Return True
            Else
                ' Under the current culture, the unquoted slash in the first format stands for the
                ' culture's date separator, matching how GerarContas wrote the date. The quoted
                ' form accepts a literal slash. A string matching neither raises FormatException.
                If Now.Date >= Date.ParseExact(strDataUltimaGeracao, New String() {"dd/MM/yyyy", "dd'/'MM'/'yyyy"}, System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None).AddMonths(DadosBD.Meses) Then
                    Return True
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Clears the settled flag and logs the change as an alteration. It does not check whether the
    ''' row exists.
    ''' </summary>
    Public Sub DesquitarConta(ContaReceberID As Integer)

        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)

        BD.Inicia_Update("contas_receber")

        BD.Insere_Campo("quitado", False, TiposCampos.Logico)

        BD.Insere_Where("id", ContaReceberID, TiposCampos.Inteiro, "=")

        BD.Atualiza()

        GeraLog(minhaSESSAO, TiposLog.ContasReceberAlteracao, "ID " & ContaReceberID.ToString)

    End Sub
#End Region

#Region "Rotinas Privadas"
    ''' <summary>
    ''' Turns NULL optional columns into 0 or an empty string. alteracao_usu_id and alteracao_data
    ''' must be non-null, because CInt and CDate fail on DBNull.
    ''' </summary>
    Private Sub LoadData(dr As DataRow, ByRef Data As stuCONTA_RECEBER)

        Data.ID = CInt(dr("id"))

        If Not dr("servico_id") Is DBNull.Value Then
            Data.ServicoID = CInt(dr("servico_id"))
        Else
            Data.ServicoID = 0
        End If

        If Not dr("produto_id") Is DBNull.Value Then
            Data.ProdutoID = CInt(dr("produto_id"))
        Else
            Data.ProdutoID = 0
        End If

        Data.PessoaID = CInt(dr("pessoa_id"))
        Data.Vencimento = CDate(dr("vencimento"))
        Data.Valor = CDbl(dr("valor"))

        If Not dr("valor_unitario") Is DBNull.Value Then
            Data.ValorUnitario = CDbl(dr("valor_unitario"))
        Else
            Data.ValorUnitario = 0
        End If

        If Not dr("quantidade") Is DBNull.Value Then
            Data.Quantidade = CDbl(dr("quantidade"))
        Else
            Data.Quantidade = 0
        End If

        If Not dr("observacao") Is DBNull.Value Then
            Data.Observacao = dr("observacao").ToString
        Else
            Data.Observacao = ""
        End If
        Data.Quitado = CBool(dr("quitado"))
        ' The default is set first so a NULL boleto_id leaves 0.
        Data.BoletoID = 0
        If Not dr("boleto_id") Is DBNull.Value Then
            Data.BoletoID = CInt(dr("boleto_id"))
        End If
        Data.ControleReg.AlteracaoIDUsuario = CInt(dr("alteracao_usu_id"))
        Data.ControleReg.AlteracaoData = CDate(dr("alteracao_data"))

    End Sub

    ''' <summary>
    ''' The order of the checks decides which code comes back when several fail; for example,
    ''' PessoaID 0 together with a negative value gives PessoaIDVazio. A value of exactly 0 is
    ''' accepted, and the observation is trimmed in place.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuCONTA_RECEBER, xDB As IDBConnection) As ResultadoGravacaoContaReceber

        If Not String.IsNullOrEmpty(Dados.Observacao) Then
            Dados.Observacao = Dados.Observacao.Trim
        End If

        If Dados.PessoaID = 0 Then
            Return ResultadoGravacaoContaReceber.PessoaIDVazio
        End If

        ' Nothing for a Date is its minimum value, so an unset due date is caught here.
        If Dados.Vencimento = Nothing Then
            Return ResultadoGravacaoContaReceber.VencimentoVazio
        End If

        ' A date rejected by TestaPeriodoSmallDate is reported with the same VencimentoVazio code
        ' as a missing one.
        If TestaPeriodoSmallDate(Dados.Vencimento) = False Then
            Return ResultadoGravacaoContaReceber.VencimentoVazio
        End If

        If Dados.Valor < 0 Then
            Return ResultadoGravacaoContaReceber.ValorDeveSerPositivo
        End If

        ' Runs even when Observacao is Nothing; a True result rejects the record.
        If xDB.AntiSQLIn(Dados.Observacao) Then
            Return ResultadoGravacaoContaReceber.ObservacoesCaracteresInvalidos
        End If

        Dim Usuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario
        If Usuario.ID = 0 Then
            Return ResultadoGravacaoContaReceber.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoContaReceber.OK
    End Function

    ''' <summary>
    ''' Counts calendar months between the two dates and ignores the days. From 10 Nov 2023 to 5 Feb
    ''' 2024 it gives 12 + (2 - 11) = 3, and from 31 Jan to 1 Feb it gives 1.
    ''' </summary>
    Private Function NumeroMeses(DataInicial As Date, DataFinal As Date) As Integer
        ' The -1 comes from comparing full dates, so from the 10th back to the 5th of the same
        ' month also gives -1, not 0.
        If DataFinal < DataInicial Then Return -1

        Dim intResultado As Integer = 0

        intResultado = (DataFinal.Year - DataInicial.Year) * 12
        intResultado += DataFinal.Month - DataInicial.Month

        Return intResultado
    End Function

    ''' <summary>
    ''' Counts the one-day steps needed to move data_vencimento off holidays and ignored weekdays.
    ''' The step goes forward, or backward when i_antes is set. The count is returned unsigned, and
    ''' RetornaContasGerar applies the direction.
    ''' </summary>
    Private Function RetornaQtdDiasIgnorado(i_antes As Boolean, i_seg As Boolean, i_ter As Boolean, _
                                         i_qua As Boolean, i_qui As Boolean, i_sex As Boolean, _
                                         i_sab As Boolean, i_dom As Boolean, i_fer As Boolean, _
                                         id_empresa As Integer, data_vencimento As Date) As Integer
        Dim data_ignorada As Boolean = False
        Dim continua_procura As Boolean = False
        Dim intRetorno As Integer = 1
        Dim intCont As Integer = 0
        If i_antes Then
            intRetorno = -1
        End If

        ' When all seven weekdays are ignored, the search is skipped and 0 is returned, because no
        ' day could ever be accepted.
        If Not (i_dom And i_seg And i_ter And i_qua And i_qui And i_sex And i_sab) Then
            data_ignorada = True
            continua_procura = True
            ' Each pass checks for a holiday first, then the weekday, moving at most one day per
            ' check. Example, moving forward with holidays, Saturday and Sunday ignored and a
            ' holiday on Friday: the holiday moves it to Saturday, Saturday moves it to Sunday,
            ' the next pass moves Sunday to Monday, and the third pass finds Monday acceptable.
            ' The result is 3.
            Do While (data_ignorada Or continua_procura)
                continua_procura = True
                ' A holiday moves the date and keeps the loop going. Without the holiday option,
                ' only the weekday check decides when to stop.
                If i_fer Then
                    Dim feriados As New Feriados(minhaSESSAO)
                    If feriados.EFeriado(data_vencimento, id_empresa) Then
                        data_vencimento = data_vencimento.AddDays(intRetorno)
                        data_ignorada = True
                        intCont = intCont + 1
                    Else
                        continua_procura = False
                        ' No holiday, and the previous weekday check already accepted the date, so
                        ' the search ends here.
                        If Not data_ignorada Then
                            Exit Do
                        End If
                    End If
                Else
                    continua_procura = False
                End If

                ' An ignored weekday moves the date and leaves data_ignorada set, so the loop
                ' checks the new day. An accepted weekday clears it, which ends the loop unless a
                ' holiday was just found.
                Select Case data_vencimento.DayOfWeek
                    Case DayOfWeek.Sunday
                        If i_dom Then
                            data_vencimento = data_vencimento.AddDays(intRetorno)
                            intCont = intCont + 1
                        Else
                            data_ignorada = False
                        End If
                    Case DayOfWeek.Monday
                        If i_seg Then
                            data_vencimento = data_vencimento.AddDays(intRetorno)
                            intCont = intCont + 1
                        Else
                            data_ignorada = False
                        End If
                    Case DayOfWeek.Tuesday
                        If i_ter Then
                            data_vencimento = data_vencimento.AddDays(intRetorno)
                            intCont = intCont + 1
                        Else
                            data_ignorada = False
                        End If
                    Case DayOfWeek.Wednesday
                        If i_qua Then
                            data_vencimento = data_vencimento.AddDays(intRetorno)
                            intCont = intCont + 1
                        Else
                            data_ignorada = False
                        End If
                    Case DayOfWeek.Thursday
                        If i_qui Then
                            data_vencimento = data_vencimento.AddDays(intRetorno)
                            intCont = intCont + 1
                        Else
                            data_ignorada = False
                        End If
                    Case DayOfWeek.Friday
                        If i_sex Then
                            data_vencimento = data_vencimento.AddDays(intRetorno)
                            intCont = intCont + 1
                        Else
                            data_ignorada = False
                        End If
                    Case DayOfWeek.Saturday
                        If i_sab Then
                            data_vencimento = data_vencimento.AddDays(intRetorno)
                            intCont = intCont + 1
                        Else
                            data_ignorada = False
                        End If
                End Select
            Loop
        End If

        Return intCont
    End Function

    ''' <summary>
    ''' Users without a current account, stored as 0, are never restricted. Otherwise it returns
    ''' True when any payment on the charge was recorded against a different account.
    ''' </summary>
    Private Function TemPagamentoContaCorrente(idContaReceber As Integer) As Boolean

        Dim Usuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario

        If Usuario.ContaCorrente = 0 Then
            Return False
        End If

        Dim strSQL As New System.Text.StringBuilder
        Dim BD As IDBConnection = Cria_Database(minhaSESSAO)

        ' Only payments outside the user's own account are looked for, so payments into that
        ' account do not block the deletion.
        strSQL.Append("SELECT id from contas_receber_pagtos ")
        strSQL.Append("where conta_corrente_id <> ")
        strSQL.Append(minhaSESSAO.DadosUsuario.ContaCorrente)
        strSQL.Append(" and conta_receber_id = ")
        strSQL.Append(idContaReceber.ToString)

        If BD.TemRegistros(strSQL.ToString, 0) Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

End Class
