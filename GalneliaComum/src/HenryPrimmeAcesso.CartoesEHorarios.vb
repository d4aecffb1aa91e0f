' Builds and parses the "["- and "]"-delimited text exchanged with the device through
' EnviaComandoPadrao, which fills a sDadosLeitura buffer and returns a stuRESPOSTA_OFFLINE status.
' The two receive methods send a count and a starting index, then turn the reply bytes into
' sDadosUsuario entries added to a caller-supplied list. The send methods turn cards, schedules
' and periods into a header of "count+" followed by one record per item. RetornaListaDePessoas
' builds the card list from the database, and it resolves each person's schedule to the Indice of
' an entry in the same sDadosHorario list that EnviaHorarios and EnviaPeriodos send.
#Region "Imports"

Imports Galnelia.Comum.Traducao
Imports System.Text
Imports Galnelia.Comum.Traducao.Traducao

#End Region

Partial Public Class HenryPrimmeAcesso
    Implements IEquipamentoOffline

#Region "Constantes"

#End Region

#Region "Atributos"

#End Region

#Region "Metodos Privados"

    ''' <summary>
    ''' Sends "quantidade]indice_inicial" (for example 10 and "1" give "10]1") and appends one entry
    ''' per valid reply record to lista, which is never cleared. If parsing throws, the result is
    ''' flagged as an invalid response and returned at once, and any entries already added stay in
    ''' lista.
    ''' </summary>
    Private Function RecebePessoas(ByRef lista As List(Of sDadosUsuario), ByVal quantidade As Integer, ByVal indice_inicial As String) As stuRESPOSTA_OFFLINE
        Dim dr_leitura As New sDadosLeitura
        Dim i As Integer
        Dim retorno_comunicacao As New stuRESPOSTA_OFFLINE
        Dim str_builder As New StringBuilder()

        str_builder.Append(quantidade)
        str_builder.Append("]")
        str_builder.Append(indice_inicial)

        retorno_comunicacao = EnviaComandoPadrao(Nothing, str_builder.ToString(), PC_CMD_RECEBER_USUARIO, dr_leitura, False, PC_ERRO_VAZIO)

        If retorno_comunicacao.ErroComunicacao = False Then
            Try
                str_builder.Length = 0

                ' Copies every byte except the last two as characters. A buffer of two bytes or
                ' fewer gives an empty string, so nothing is added and the communication result is
                ' returned unchanged.
                For i = 0 To dr_leitura.BufferComu.Length - 3
                    str_builder.Append(Chr(dr_leitura.BufferComu(i)))
                Next

                If str_builder.Length <> 0 Then
                    ' Drops everything up to and including the first "+". For example,
                    ' "2+1[Ana[..." becomes "1[Ana[...". A "+" at position 0 is not removed,
                    ' because the test is i > 0.
                    i = str_builder.ToString().IndexOf("+")
                    If i > 0 Then
                        str_builder = str_builder.Remove(0, i + 1)
                    End If

                    Dim vetorTelas As String() = str_builder.ToString().Split("]")
                    Dim vetorDados As String()
                    Dim dadosUsuario As sDadosUsuario
                    Dim cartaoUsuario As sCartao

                    For i = 0 To vetorTelas.Length - 1

                        vetorDados = vetorTelas(i).Split("[")
                        dadosUsuario = New sDadosUsuario()
                        ' Records with fewer than five "["-separated fields are skipped, and so is
                        ' the empty piece left by a trailing "]". Field 0 becomes Indice, field 1
                        ' becomes Nome and field 4 becomes the card number.
                        If vetorDados.Length >= 5 Then
                            dadosUsuario.Indice = vetorDados(0)
                            dadosUsuario.Nome = vetorDados(1)

                            cartaoUsuario = New sCartao()

                            'Como a Argos manda, Indice + Cartao e Cartao, aqui so usa o ultimo
                            cartaoUsuario.NumeroCartao = TiraZerosEsquerda(vetorDados(4))
                            dadosUsuario.Cartao = cartaoUsuario
                            ' With this Exclusao tag, passing these entries to EnviaCartoes with
                            ' EhArgos True writes each one with the "E[" prefix.
                            dadosUsuario.Acao = TiposAcaoUsuario.Exclusao
                            dadosUsuario.Referencias = ""

                            lista.Add(dadosUsuario)
                        End If
                    Next
                End If
            Catch ex As Exception
                retorno_comunicacao.ErroComunicacao = True
                retorno_comunicacao.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.RespostaNaComunicacaoInvalida)
                Return retorno_comunicacao
            End Try
        End If

        Return retorno_comunicacao

    End Function

    ''' <summary>
    ''' Works like RecebePessoas but uses PC_CMD_RECEBER_CARTAO and can add a card filter as a third
    ''' field. For example, 5, "0" and "123" send "5]0]123", and an empty cartao sends "5]0". Field
    ''' 0 of each reply record is ignored, and field 1 supplies the index, name and card number.
    ''' </summary>
    Private Function RecebeCartoes(ByRef lista As List(Of sDadosUsuario), ByVal quantidade As Integer, ByVal indice_inicial As String, ByVal cartao As String) As stuRESPOSTA_OFFLINE
        Dim dr_leitura As New sDadosLeitura
        Dim i As Integer
        Dim retorno_comunicacao As New stuRESPOSTA_OFFLINE
        Dim str_builder As New StringBuilder()

        str_builder.Append(quantidade)
        str_builder.Append("]")
        str_builder.Append(indice_inicial)

        ' In VB a Nothing string compares equal to String.Empty, so a Nothing cartao also leaves
        ' out the third field.
        If cartao <> String.Empty Then
            str_builder.Append("]")
            str_builder.Append(cartao)
        End If

        retorno_comunicacao = EnviaComandoPadrao(Nothing, str_builder.ToString(), PC_CMD_RECEBER_CARTAO, dr_leitura, False, PC_ERRO_VAZIO)
        If retorno_comunicacao.ErroComunicacao = False Then
            Try
                str_builder.Length = 0

                For i = 0 To dr_leitura.BufferComu.Length - 3
                    str_builder.Append(Chr(dr_leitura.BufferComu(i)))
                Next

                If str_builder.Length <> 0 Then
                    i = str_builder.ToString().IndexOf("+")
                    If i > 0 Then
                        str_builder = str_builder.Remove(0, i + 1)
                    End If

                    Dim vetorTelas As String() = str_builder.ToString().Split("]")
                    Dim vetorDados As String()
                    Dim dadosUsuario As sDadosUsuario
                    Dim cartaoUsuario As sCartao

                    For i = 0 To vetorTelas.Length - 1

                        vetorDados = vetorTelas(i).Split("[")
                        ' Records with fewer than two fields are skipped. This also discards
                        ' an empty reply or an empty piece after a trailing "]".
                        If vetorDados.Length < 2 Then Continue For
                        dadosUsuario = New sDadosUsuario()
                        ' Indice, NumeroCartao and Cartao.Indice all hold the TiraZerosEsquerda
                        ' result of field 1, while Nome keeps field 1 unchanged.
                        dadosUsuario.Indice = TiraZerosEsquerda(vetorDados(1))
                        dadosUsuario.Nome = vetorDados(1)

                        cartaoUsuario = New sCartao()
                        cartaoUsuario.NumeroCartao = dadosUsuario.Indice
                        cartaoUsuario.Indice = dadosUsuario.Indice
                        dadosUsuario.Cartao = cartaoUsuario
                        dadosUsuario.Acao = TiposAcaoUsuario.Exclusao
                        dadosUsuario.Referencias = ""

                        lista.Add(dadosUsuario)
                    Next
                End If
            Catch ex As Exception
                retorno_comunicacao.ErroComunicacao = True
                retorno_comunicacao.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.RespostaNaComunicacaoInvalida)
                Return retorno_comunicacao
            End Try
        End If

        Return retorno_comunicacao
    End Function

    Private Function RecebeCartoes(ByRef lista As List(Of sDadosUsuario), ByVal quantidade As Integer, ByVal indice_inicial As String) As stuRESPOSTA_OFFLINE
        ' Forwards String.Empty, so the request carries only the count and the starting index.
        Return RecebeCartoes(lista, quantidade, indice_inicial, String.Empty)
    End Function

    ''' <summary>
    ''' Writes "count+" and then one "]"-separated record per card. Each record has "["-separated
    ''' fields in a fixed order: action, index, number, start, end, state, type, fingerprint,
    ''' password, panic password, relays, sequence, position, schedule count and schedule
    ''' references, plus three more fields when EhArgos is False. When EhArgos is True, the
    ''' device-specific fields stay empty but keep their separators. For example, one Inclusao card
    ''' numbered 123 that is Livre, Empregado and fingerprint-verified gives
    ''' "1+I[[123[[[2[01[1[[[[[[[[".
    ''' </summary>
    Private Function EnviaCartoes(ByVal cartoes() As sDadosUsuario, ByVal EhArgos As Boolean) As stuRESPOSTA_OFFLINE
        Dim dr_leitura As New sDadosLeitura
        Dim i As Integer
        Dim retorno_comunicacao As New stuRESPOSTA_OFFLINE
        Dim str_builder As New StringBuilder()

        Dim sb As StringBuilder = str_builder
        sb.Length = 0
        sb.Append(cartoes.Length)
        sb.Append("+")

        For i = 0 To cartoes.Length - 1

            If i <> 0 Then
                sb.Append("]")
            End If

            ' An Acao that matches none of the three branches appends no prefix, so that record
            ' starts without the action field.
            If EhArgos Then
                If cartoes(i).Acao = TiposAcaoUsuario.Inclusao Then
                    sb.Append("I[")
                ElseIf cartoes(i).Acao = TiposAcaoUsuario.Alteracao Then
                    sb.Append("A[")
                ElseIf cartoes(i).Acao = TiposAcaoUsuario.Exclusao Then
                    sb.Append("E[")
                End If
            Else
                ' Without EhArgos, every record is sent as "A[" whatever its Acao is.
                sb.Append("A[")
            End If

            If Not EhArgos Then
                sb.Append(cartoes(i).Cartao.Indice)
            End If

            sb.Append("[")
            sb.Append(cartoes(i).Cartao.NumeroCartao)
            sb.Append("[")

            ' Date.MinValue means no date, and the field stays empty. Any other date is appended
            ' with Date.ToString(), so its text follows the current culture's format.
            If Not EhArgos AndAlso cartoes(i).Cartao.ValidadeInicio > Date.MinValue Then
                sb.Append(cartoes(i).Cartao.ValidadeInicio)
            End If
            sb.Append("[")

            If Not EhArgos AndAlso cartoes(i).Cartao.ValidadeFim > Date.MinValue Then
                sb.Append(cartoes(i).Cartao.ValidadeFim)
            End If

            sb.Append("[")
            ' A state outside these three cases appends nothing and leaves the state field empty.
            ' The type mapping below does the same for unlisted types.
            Select Case cartoes(i).Cartao.Estado
                Case TipoEstadoCartao.Bloqueado
                    sb.Append("0")
                Case TipoEstadoCartao.Ativo
                    sb.Append("4")
                Case TipoEstadoCartao.Livre
                    sb.Append("2")
            End Select

            sb.Append("[")
            Select Case cartoes(i).Cartao.Tipo
                Case TipoCartao.CrachMestre
                    sb.Append("06")
                Case TipoCartao.Empregado
                    sb.Append("01")
                Case TipoCartao.Visitante
                    sb.Append("07")
                Case TipoCartao.CrachMestreNivel1
                    sb.Append("03")
                Case TipoCartao.CrachMestreNivel2
                    sb.Append("05")
                Case TipoCartao.RelogiosColetores
                    sb.Append("02")
                Case TipoCartao.CrachMestreNivel3
                    sb.Append("04")
            End Select

            sb.Append("[")
            If cartoes(i).Cartao.VerificaDigital Then
                sb.Append("1")
            Else
                sb.Append("0")
            End If

            sb.Append("[")
            If Not EhArgos Then
                sb.Append(cartoes(i).Cartao.Senha)
            End If

            sb.Append("[")
            If Not EhArgos Then
                sb.Append(cartoes(i).Cartao.SenhaPanico)
            End If

            sb.Append("[")
            If Not EhArgos Then
                ' Relay digits are joined. For example, Rele1 and Rele3 give "13", and no relays
                ' give an empty field.
                If cartoes(i).Cartao.Rele1 Then sb.Append("1") 'Rele 1
                If cartoes(i).Cartao.Rele2 Then sb.Append("2") 'Rele 2
                If cartoes(i).Cartao.Rele3 Then sb.Append("3") 'Rele 3
            End If

            sb.Append("[")
            If Not EhArgos Then
                sb.Append(cartoes(i).Cartao.SequenciaDeAcesso) ' Sequencia de Acesso
            End If

            sb.Append("[")
            If Not EhArgos Then
                Select Case cartoes(i).Cartao.Posicao
                    Case PosicaoCartao.Fora
                        sb.Append("0")
                    Case PosicaoCartao.Dentro
                        sb.Append("1")
                    Case PosicaoCartao.MantemUltimoEstado
                        sb.Append("2")
                End Select
            End If

            sb.Append("[")
            If Not EhArgos Then
                sb.Append(cartoes(i).Cartao.QuantidadesDeHorariosExistentesNoCartao) ' Quantidade de Horarios Existentes no Cartao
            End If

            sb.Append("[")
            If Not EhArgos Then
                sb.Append(cartoes(i).Cartao.ReferenciasDeHorarios) ' Referencias de Horarios
            End If

            sb.Append("[")
            ' Records for EhArgos False get three more fields: a fixed "0", an empty field, and
            ' the SenhaSegura flag as "1" or "0".
            If Not EhArgos Then
                sb.Append("0") ' Modo 1:N Segurança
                sb.Append("[")
                sb.Append("[")
                If cartoes(i).Cartao.SenhaSegura Then
                    sb.Append("1")
                Else
                    sb.Append("0")
                End If
            End If
        Next i

        ' Clearing the alias does not touch str_builder, which still holds the command text sent
        ' below.
        sb = Nothing


        ' An empty array still sends the header "0+" with no records.
        Return EnviaComandoPadrao(Nothing, str_builder.ToString(), PC_CMD_ENVIAR_CARTAO, dr_leitura, False, PC_ERRO_VAZIO)

    End Function

    ''' <summary>
    ''' Each record is "action[Indice[Titulo[QtdePeriodos[" followed by the period indexes separated
    ''' by "}". For example, an Inclusao schedule 3 titled "Turno" with periods 5 and 6 gives
    ''' "1+I[3[Turno[2[5}6". QtdePeriodos is sent as stored and is not recomputed from Periodos.
    ''' </summary>
    Private Function EnviaHorarios(ByVal horarios As List(Of sDadosHorario)) As stuRESPOSTA_OFFLINE
        Dim dr_leitura As New sDadosLeitura
        Dim i As Integer
        Dim retorno_comunicacao As New stuRESPOSTA_OFFLINE
        Dim str_builder As New StringBuilder()

        Dim sb As StringBuilder = str_builder
        sb.Length = 0
        sb.Append(horarios.Count)
        sb.Append("+")

        For i = 0 To horarios.Count - 1

            If i <> 0 Then
                sb.Append("]")
            End If

            If horarios.Item(i).Acao = TipoAcao.Inclusao Then
                sb.Append("I[")
            ElseIf horarios.Item(i).Acao = TipoAcao.Alteracao Then
                sb.Append("A[")
            ElseIf horarios.Item(i).Acao = TipoAcao.Exclusao Then
                sb.Append("E[")
            ElseIf horarios.Item(i).Acao = TipoAcao.LimparLista Then
                sb.Append("L[")
            End If

            sb.Append(horarios.Item(i).Indice)
            sb.Append("[")
            sb.Append(horarios.Item(i).Titulo)
            sb.Append("[")
            sb.Append(horarios.Item(i).QtdePeriodos)
            sb.Append("[")

            For Each periodo As sDadosPeriodo In horarios.Item(i).Periodos
                sb.Append(periodo.Indice)
                sb.Append("}")
            Next
            ' Trims only the "}" left by the last period. A schedule with no periods ends in "[",
            ' so nothing is removed and the period field stays empty.
            If sb.ToString(sb.Length - 1, 1) = "}" Then
                sb.Remove(sb.Length - 1, 1)
            End If


        Next i

        sb = Nothing

        Return EnviaComandoPadrao(Nothing, str_builder.ToString(), PC_CMD_ENVIAR_HORARIO, dr_leitura, False, PC_ERRO_VAZIO)

    End Function

    ''' <summary>
    ''' The header counts periods across all schedules, so a period listed under two schedules is
    ''' counted twice and also sent twice. Each record is "action[Indice[start[end[days". For
    ''' example, period 5 from 08:00 to 12:00 on Monday and Friday gives "I[5[08:00:00[12:00:00[26".
    ''' </summary>
    Private Function EnviaPeriodos(ByVal horarios As List(Of sDadosHorario)) As stuRESPOSTA_OFFLINE
        Dim dr_leitura As New sDadosLeitura
        Dim totalDePeriodos As Integer
        Dim Primeiro As Boolean = True
        Dim retorno_comunicacao As New stuRESPOSTA_OFFLINE
        Dim str_builder As New StringBuilder()

        For Each horario As sDadosHorario In horarios
            totalDePeriodos += horario.Periodos.Count
        Next

        Dim sb As StringBuilder = str_builder
        sb.Length = 0
        sb.Append(totalDePeriodos)
        sb.Append("+")

        For Each horario As sDadosHorario In horarios

            For Each periodo As sDadosPeriodo In horario.Periodos

                ' The single Primeiro flag spans both loops, so "]" goes only between records,
                ' including records from different schedules, and never before the first one.
                If Not Primeiro Then
                    sb.Append("]")
                End If

                If Primeiro Then
                    Primeiro = Not Primeiro
                End If

                If periodo.Acao = TipoAcao.Inclusao Then
                    sb.Append("I[")
                ElseIf periodo.Acao = TipoAcao.Alteracao Then
                    sb.Append("A[")
                ElseIf periodo.Acao = TipoAcao.Exclusao Then
                    sb.Append("E[")
                ElseIf periodo.Acao = TipoAcao.LimparLista Then
                    sb.Append("L[")
                End If

                sb.Append(periodo.Indice)
                sb.Append("[")

                ' "HH" gives a 24-hour clock, so 14:30 is written as "14:30:00".
                sb.Append(periodo.HoraInicial.ToString("HH:mm:ss"))
                sb.Append("[")

                sb.Append(periodo.HoraFinal.ToString("HH:mm:ss"))
                sb.Append("[")

                ' Days are written as digits from 1 for Sunday to 7 for Saturday, with 8 for
                ' holidays. The digits are joined in that fixed order, and no days give an empty
                ' field.
                If periodo.Dias.Domingo Then sb.Append("1")
                If periodo.Dias.Segunda Then sb.Append("2")
                If periodo.Dias.Terca Then sb.Append("3")
                If periodo.Dias.Quarta Then sb.Append("4")
                If periodo.Dias.Quinta Then sb.Append("5")
                If periodo.Dias.Sexta Then sb.Append("6")
                If periodo.Dias.Sabado Then sb.Append("7")
                If periodo.Dias.Feriado Then sb.Append("8")

            Next periodo
        Next horario

        sb = Nothing

        Return EnviaComandoPadrao(Nothing, str_builder.ToString(), PC_CMD_ENVIAR_PERIODO, dr_leitura, False, PC_ERRO_VAZIO)


    End Function

    ''' <summary>
    ''' Reads the equipment's access-level rows and the people who have an n_identificador, then
    ''' maps each person to one card entry whose number, index and reference are all
    ''' n_identificador. Schedule references are resolved against Horarios, so Horarios must hold
    ''' the schedules whose Indice values the device will recognise.
    ''' </summary>
    Private Function RetornaListaDePessoas(ByVal EquipamentoID As Integer, ByVal SomenteSemDigital As Boolean, _
                                           ByVal IgnorarBloqueados As Boolean, ByVal Horarios As List(Of sDadosHorario), _
                                           ByVal EhArgos As Boolean, ByVal SomenteMasters As Boolean) As List(Of sDadosUsuario)
        Dim consultas As New Consultas(_sessao)
        Dim tabela As DataTable

        Dim numero_de_bloqueados As Integer

        ' This table is loaded once and filtered per person through DefaultView.RowFilter, so the
        ' filter in effect always belongs to the person currently being processed.
        tabela = consultas.RetornaTabela("select nivel_id, horario_id from niveis_itens where equipamento_id = " & EquipamentoID.ToString, 0, False)

        Dim sem_digital As Boolean
        Dim bloqueados As Boolean
        Dim passou_horarios_equipamento As Boolean
        Dim master As Boolean
        Dim dadosTabela As DataTable
        Dim listaPessoas As New List(Of sDadosUsuario)

        ' Buscar as pessoas 
        Dim sb As New StringBuilder()
        sb.Append("SELECT n_identificador, nome, sem_digital, horario_id, estado, classificacao_id, ")
        sb.Append("master, id FROM pessoas ")
        sb.Append("WHERE n_identificador IS NOT NULL")

        If SomenteSemDigital Then
            sb.Append(" AND sem_digital = ")
            sb.Append(consultas.BooleanSQL(True))
        End If

        ' With EhArgos, Bloqueado people are excluded in SQL even when IgnorarBloqueados is False.
        If EhArgos Or IgnorarBloqueados Then
            sb.Append(" AND estado <> ")
            sb.Append(TipoEstadoPessoa.Bloqueado)
        End If

        If SomenteMasters Then
            sb.Append(" AND master = ")
            sb.Append(consultas.BooleanSQL(True))
        End If

        ' Casting to bigint sorts numerically, so "10" comes after "9", as it would not in a text
        ' sort.
        sb.Append(" ORDER BY cast(n_identificador as bigint)")  'O campo n_identificador é texto, e se comporta em ordenação com texto
        dadosTabela = consultas.RetornaTabela(sb.ToString(), 0, False)

        For Each dr As DataRow In dadosTabela.Rows
            Dim dadosUsuario As New sDadosUsuario()
            ' Date.MinValue makes EnviaCartoes leave both validity fields empty.
            dadosUsuario.Cartao.ValidadeInicio = Date.MinValue
            dadosUsuario.Cartao.ValidadeFim = Date.MinValue

            Select Case CType(dr("estado"), TipoEstadoPessoa)
                Case TipoEstadoPessoa.Ativo
                    dadosUsuario.Cartao.Estado = TipoEstadoCartao.Ativo

                    'Verificação da configuração de horários
                    If CInt(dr("horario_id")) = 1 Then
                        ' A person horario_id of 1 makes the schedule come from the person's
                        ' access level on this equipment. The level's niveis_itens row is selected
                        ' by nivel_id.
                        tabela.DefaultView.RowFilter = "nivel_id = " & RetornaNivelIDPorPessoaEquipamento(dr("id"), EquipamentoID, _sessao)

                        ' No row for the level means the card is blocked. A level horario_id of 1
                        ' makes the card Livre. Any other value is looked up in Horarios by
                        ' ID_Interno.
                        If tabela.DefaultView.Count = 0 Then
                            dadosUsuario.Cartao.Estado = TipoEstadoCartao.Bloqueado
                        Else
                            If CInt(tabela.DefaultView.Item(0).Item("horario_id")) = 1 Then
                                dadosUsuario.Cartao.Estado = TipoEstadoCartao.Livre
                            Else
                                'Resolvendo o histórico de horários do funcionário para evitar divergências
                                For Each horario As sDadosHorario In Horarios
                                    ' If no schedule matches, ReferenciasDeHorarios keeps its
                                    ' default, and the card is still Ativo.
                                    If CInt(tabela.DefaultView.Item(0).Item("horario_id")) = horario.ID_Interno Then
                                        dadosUsuario.Cartao.ReferenciasDeHorarios = horario.Indice.ToString()
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    Else
                        'Resolvendo o histórico de horários do funcionário para evitar divergências
                        For Each horario As sDadosHorario In Horarios
                            ' For any other horario_id, the person's own schedule is matched
                            ' against Horarios by ID_Interno in the same way.
                            If CInt(dr("horario_id")) = horario.ID_Interno Then
                                dadosUsuario.Cartao.ReferenciasDeHorarios = horario.Indice.ToString()
                                Exit For
                            End If
                        Next
                    End If

                Case TipoEstadoPessoa.Livre
                    dadosUsuario.Cartao.Estado = TipoEstadoCartao.Livre

                Case Else
                    ' Any state other than Ativo or Livre, including Bloqueado, gives a blocked
                    ' card.
                    dadosUsuario.Cartao.Estado = TipoEstadoCartao.Bloqueado

            End Select

            ' The local is the negation of the column. It is True when the person is not flagged
            ' sem_digital, and it drives VerificaDigital below.
            sem_digital = Not CBool(dr("sem_digital"))
            master = CBool(dr("master"))
            If CInt(dr("classificacao_id")) = 1 Then
                passou_horarios_equipamento = True
            Else
                passou_horarios_equipamento = False
            End If

            ' With IgnorarBloqueados, every blocked card is counted and left out of the list,
            ' including one blocked because its access level had no row for this equipment.
            If IgnorarBloqueados And dadosUsuario.Cartao.Estado = TipoEstadoCartao.Bloqueado Then
                bloqueados = True
            Else
                bloqueados = False
            End If


            If bloqueados Then
                numero_de_bloqueados += 1
            Else
                ' With EhArgos, Ativo becomes Livre here. So the schedule count below stays "0"
                ' for those cards.
                If EhArgos And dadosUsuario.Cartao.Estado = TipoEstadoCartao.Ativo Then dadosUsuario.Cartao.Estado = TipoEstadoCartao.Livre

                dadosUsuario.Indice = dr("n_identificador").ToString()
                dadosUsuario.Cartao.Indice = dr("n_identificador").ToString()

                dadosUsuario.Cartao.QuantidadesDeHorariosExistentesNoCartao = "0"

                ' Only Ativo cards declare one schedule. Livre and Bloqueado cards send "0".
                If dadosUsuario.Cartao.Estado = TipoEstadoCartao.Ativo Then dadosUsuario.Cartao.QuantidadesDeHorariosExistentesNoCartao = "1"

                If master Then
                    dadosUsuario.Cartao.Tipo = TipoCartao.CrachMestre
                Else
                    dadosUsuario.Cartao.Tipo = TipoCartao.Empregado
                End If

                ' VerificaDigital is set only when the value is True. Otherwise the default from
                ' New sDadosUsuario stays in place.
                If sem_digital Then dadosUsuario.Cartao.VerificaDigital = sem_digital

                dadosUsuario.Nome = dr("nome").ToString()

                ' Names longer than 52 characters are cut to their first 52.
                If dr("nome").ToString.Length > 52 Then dadosUsuario.Nome = dadosUsuario.Nome.Substring(0, 52)

                'So um cartao por usuario
                dadosUsuario.QuantReferencias = 1
                ' Each person gets exactly one card, and the card number equals n_identificador.
                ' QuantReferencias and Referencias describe that single card.
                dadosUsuario.Cartao.NumeroCartao = dr("n_identificador").ToString()
                dadosUsuario.Referencias = dadosUsuario.Cartao.NumeroCartao
                listaPessoas.Add(dadosUsuario)

            End If

        Next

        ' People are returned in numeric n_identificador order, minus any skipped as blocked.
        Return listaPessoas

    End Function

#End Region

End Class
