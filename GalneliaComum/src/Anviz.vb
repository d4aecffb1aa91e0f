''' <summary>
''' Driver for Anviz terminals through the Anviz SDK (AnvizSDK.CKT_DLL). The equipment code is the
''' terminal's number and the IP its address. Each public operation registers the terminal,
''' works and unregisters it again. Fingerprints are kept per person and finger (FPID 0 to 9);
''' their template code is "Anviz-" &amp; identifier &amp; "-" &amp; finger.
''' </summary>
Public Class Anviz
    Implements IEquipamentoOffline

    ''' <summary>
    ''' Fingers are addressed by number in every SDK call. The loops in RecebeListaDigitais and
    ''' ApagarTodasDigitais try each of the ten for every person. The list letter is Chr(finger +
    ''' 65), so finger 0 is "A" and finger 9 is "J".
    ''' </summary>
    Private Const QUANTIDADE_DEDOS As Integer = 10

    ''' <summary>
    ''' Raised only for progress texts. RaiseEvent runs the handlers on the calling thread before
    ''' the loop goes on, so a slow handler slows the transfer.
    ''' </summary>
    Public Event Mensagem(ByVal Texto As String) Implements IEquipamentoOffline.Mensagem

    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Only RecebeRegistrosOffline adds to this list, and only ApagaListaDadosOffline empties it.
    ''' Two downloads without a clear in between therefore hold the records of both.
    ''' </summary>
    Private lstDadosOff As New List(Of stuDADOSOFFLINE)

    Public Sub New(ByVal DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

#Region "Conexão"

    ''' <summary>
    ''' A code that is not a number cannot address a terminal and gives the same error as a
    ''' terminal that does not answer.
    ''' </summary>
    Private Function Conecta(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByRef Terminal As Integer) As stuRESPOSTA_OFFLINE
        ' This value starts with ErroComunicacao False. On success callers keep it as their own
        ' result, so it is the base that counters such as RegistrosProcessados are added to.
        Dim resp As New stuRESPOSTA_OFFLINE

        ' OrElse stops before CKT_RegisterNet when the code is not a number, so no registration is
        ' tried. Terminal is then 0 from TryParse, and callers return before their Finally, so
        ' Desconecta is not called.
        If Not Integer.TryParse(DadosEquip.Codigo, Terminal) OrElse
           AnvizSDK.CKT_DLL.CKT_RegisterNet(Terminal, DadosEquip.IP) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
            resp.ErroComunicacao = True
            resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
        End If

        Return resp
    End Function

    Private Sub Desconecta(ByVal Terminal As Integer)
        ' Every Finally calls this after a Conecta that worked, so the terminal is unregistered
        ' whether the operation succeeded, failed or threw. The SDK result is ignored.
        AnvizSDK.CKT_DLL.CKT_UnregisterSnoNet(Terminal)
    End Sub

    ''' <summary>
    ''' Builds a new result, so a caller that swaps resp for this one drops what resp held, such as
    ''' a record count already reached. The message goes through the session's translation.
    ''' </summary>
    Private Function Falha(ByVal Mensagem As String) As stuRESPOSTA_OFFLINE
        Dim resp As New stuRESPOSTA_OFFLINE
        resp.ErroComunicacao = True
        resp.MensagemErro = minhaSESSAO.TraduzPalavra(Mensagem, False, False)
        Return resp
    End Function

#End Region

#Region "IEquipamentoOffline"

    ''' <summary>
    ''' The terminal keeps no configuration the program sets or reads; both are refused.
    ''' </summary>
    Public Function EnviaConfiguracoes(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
        Return Falha("Operação não suportada por este equipamento")
    End Function

    Public Function RecebeConfiguracoes(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        Return Falha("Operação não suportada por este equipamento")
    End Function

    Public Function EnviaDataHora(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
        Dim Terminal As Integer
        Dim resp As stuRESPOSTA_OFFLINE = Conecta(DadosEquip, Terminal)
        If resp.ErroComunicacao Then Return resp

        Try
            ' Sends the local clock of the machine running the program, as Now gives it.
            If AnvizSDK.CKT_DLL.CKT_SetDeviceClock(Terminal, Now) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                resp = Falha("Não foi possível atualizar data e hora no equipamento")
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp = Falha("Houve um erro ao atualizar data e hora no equipamento")
        Finally
            Desconecta(Terminal)
        End Try

        Return resp
    End Function

    ''' <summary>
    ''' Records go both to the punch file and to the list RetornaListaDadosOffline returns. With
    ''' NaoConectar the terminal is taken as already registered by the caller.
    ''' </summary>
    Public Function RecebeRegistrosOffline(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, Optional ByVal NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
        Dim Terminal As Integer
        Dim resp As New stuRESPOSTA_OFFLINE

        If NaoConectar Then
            ' Only the number is parsed here, with no registration. A code that is not a number
            ' leaves Terminal at 0, and the calls below are made with 0. The Finally also skips
            ' Desconecta in this mode.
            Integer.TryParse(DadosEquip.Codigo, Terminal)
        Else
            resp = Conecta(DadosEquip, Terminal)
            If resp.ErroComunicacao Then Return resp
        End If

        Try
            ' Shown before the download starts, so the user sees activity while the SDK returns
            ' the records.
            RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Recebendo registros", False, False) & "...")

            Dim Registros As List(Of AnvizSDK.ClockingRecord) = Nothing
            If AnvizSDK.CKT_DLL.CKT_GetClockingRecords(Terminal, Registros) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                resp = Falha("Não foi possível receber registros do equipamento")
            Else
                ' One file object gathers every record of this call and is saved once after the
                ' loop. If a record throws, SalvarArquivo is not reached, but the records already
                ' added to lstDadosOff stay there, so the list and the file can differ.
                Dim ArquivoAFD As New ArquivoDeBatidas(minhaSESSAO)

                For Each Registro As AnvizSDK.ClockingRecord In Registros
                    Dim dadosOff As New stuDADOSOFFLINE
                    dadosOff.Matricula = Registro.PersonID.ToString
                    dadosOff.Data = Registro.Time.Date
                    ' Seconds are dropped, so a punch at 08:15:59 is stored as "08:15".
                    dadosOff.Hora = Registro.Time.ToString("HH:mm")
                    dadosOff.EquipamentoID = DadosEquip.ID
                    dadosOff.EquipamentoCodigo = DadosEquip.Codigo
                    ' Only Stat 1 counts as an exit. Any other value, 0 or 2 for example, becomes
                    ' an entry. The same test goes to InsereRegistro as a Boolean.
                    dadosOff.TipoRegistro = If(Registro.Stat = 1, TiposRegistroAcesso.Saida, TiposRegistroAcesso.Entrada)
                    ' &HFF is 255, which fits in a byte, so the CByte in the InsereRegistro call
                    ' cannot overflow.
                    dadosOff.Funcao = &HFF
                    dadosOff.Confirmado = True
                    dadosOff.TipoPeriferico = TiposPerifericos.Biometria
                    dadosOff.TipoEvento = TiposEventoRegsOffline.RegistroOffline
                    lstDadosOff.Add(dadosOff)

                    ArquivoAFD.InsereRegistro(dadosOff.Matricula, dadosOff.Data, dadosOff.Hora, Registro.Stat = 1, Terminal, CByte(dadosOff.Funcao), False, False, True, dadosOff.TipoPeriferico)
                    ' Counts the records of this call only. If an exception follows, resp is
                    ' replaced by Falha and the count is lost.
                    resp.RegistrosProcessados += 1
                Next

                ArquivoAFD.SalvarArquivo()
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp = Falha("Houve um erro ao receber registros do equipamento")
        Finally
            ' A registration the caller made is left in place when NaoConectar is set.
            If Not NaoConectar Then Desconecta(Terminal)
        End Try

        Return resp
    End Function

    ''' <summary>
    ''' Returns the live list, not a copy.
    ''' </summary>
    Public Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
        Return lstDadosOff
    End Function

    Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
        ' RetornaListaDadosOffline hands out this same object, so any list a caller already holds
        ' becomes empty too.
        lstDadosOff.Clear()
    End Sub

#End Region

#Region "Pessoas"

    ''' <summary>
    ''' Sends every person with an identifier that is not switched off (and, with
    ''' IgnorarBloqueados, not blocked; with SomenteSemDigital, only those marked as without
    ''' fingerprint), and removes from the terminal the people no longer in that list. The
    ''' identifier must be a number, as the terminal keeps people by number.
    ''' </summary>
    Public Function EnviarPessoas(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean) As stuRESPOSTA_OFFLINE
        Dim Terminal As Integer
        Dim resp As stuRESPOSTA_OFFLINE = Conecta(DadosEquip, Terminal)
        If resp.ErroComunicacao Then Return resp

        Try
            Dim consulta As New Consultas(minhaSESSAO)
            Dim sql As New Text.StringBuilder
            ' The state values are written into the SQL text as integers, so the filter follows
            ' the numeric values of TipoEstadoPessoa.
            sql.Append("select n_identificador, nome from pessoas where n_identificador is not null and estado <> ")
            sql.Append(CInt(TipoEstadoPessoa.Desligado).ToString)
            If IgnorarBloqueados Then sql.Append(" and estado <> " & CInt(TipoEstadoPessoa.Bloqueado).ToString)
            If SomenteSemDigital Then sql.Append(" and sem_digital = " & consulta.BooleanSQL(True))
            Dim Pessoas As DataTable = consulta.RetornaTabela(sql.ToString)

            ' Keys are numbers, so "0042" and "42" both become 42 and the later row's name wins.
            ' Identifiers that are not numbers are skipped without notice. They are neither sent
            ' nor kept from deletion.
            Dim Enviar As New Dictionary(Of Long, String)
            For Each Linha As DataRow In Pessoas.Rows
                Dim Numero As Long
                If Long.TryParse(Linha("n_identificador").ToString, Numero) Then Enviar(Numero) = Linha("nome").ToString
            Next

            Dim NoTerminal As List(Of AnvizSDK.PersonInfo) = Nothing
            ' The Return still passes through Finally, so the terminal is unregistered before
            ' Falha's result reaches the caller.
            If AnvizSDK.CKT_DLL.CKT_ListPersonInfo(Terminal, NoTerminal) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                Return Falha("Não foi possível receber a lista de pessoas do equipamento")
            End If

            ' Deletions come before sending. If one fails, the loop stops, and the people already
            ' deleted stay deleted.
            For Each Pessoa As AnvizSDK.PersonInfo In NoTerminal
                If Not Enviar.ContainsKey(Pessoa.PersonID) AndAlso
                   AnvizSDK.CKT_DLL.CKT_DeletePersonInfo(Terminal, Pessoa.PersonID) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                    Return Falha("Não foi possível apagar a pessoa do equipamento")
                End If
            Next

            ' Counts people attempted for the progress text, such as "Enviando 3 de 120".
            Dim Contador As Integer = 0
            For Each Pessoa As KeyValuePair(Of Long, String) In Enviar
                Contador += 1
                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando", False, False) & " " & Contador.ToString & " " &
                                    minhaSESSAO.TraduzPalavra("de", False, False) & " " & Enviar.Count.ToString)

                ' CKT_ModifyPersonInfo is called for every person, whether or not the person is
                ' already on the terminal. The card number is the identifier as text, the password
                ' is empty and the name goes through Tira_Acentos.
                Dim Info As New AnvizSDK.PersonInfo With {.PersonID = Pessoa.Key, .Name = Tira_Acentos(Pessoa.Value), .Password = "", .CardNo = Pessoa.Key.ToString}
                If AnvizSDK.CKT_DLL.CKT_ModifyPersonInfo(Terminal, Info) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                    Return Falha("Não foi possível enviar a pessoa para o equipamento")
                End If
            Next
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp = Falha("Houve um erro ao enviar pessoas para o equipamento")
        Finally
            Desconecta(Terminal)
        End Try

        Return resp
    End Function

    ''' <summary>
    ''' Fills Tabela with the terminal's firmware and its counts of people, fingerprints and
    ''' records, one "Item"/"Valor" row each.
    ''' </summary>
    Public Function RecebeStatusEquipamento(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal Tabela As DataTable) As stuRESPOSTA_OFFLINE
        Dim Terminal As Integer
        Dim resp As stuRESPOSTA_OFFLINE = Conecta(DadosEquip, Terminal)
        If resp.ErroComunicacao Then Return resp

        Try
            Dim Info As AnvizSDK.DeviceInfo = Nothing
            If AnvizSDK.CKT_DLL.CKT_GetDeviceInfo(Terminal, Info) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                resp = Falha("Não foi possível receber o status do equipamento")
            Else
                ' Columns are added only when missing, so the same table can be passed again. Rows
                ' are appended, so a second call adds four more rows instead of replacing the
                ' first four.
                If Not Tabela.Columns.Contains("Item") Then Tabela.Columns.Add("Item", GetType(String))
                If Not Tabela.Columns.Contains("Valor") Then Tabela.Columns.Add("Valor", GetType(String))
                ' Rows.Add fills columns in their order, so Item and Valor must be the table's
                ' first two columns for the values to land in them.
                Tabela.Rows.Add(minhaSESSAO.TraduzPalavra("Versão do firmware", False, False), Info.Firmware)
                Tabela.Rows.Add(minhaSESSAO.TraduzPalavra("Pessoas", False, False), Info.PersonCount.ToString)
                Tabela.Rows.Add(minhaSESSAO.TraduzPalavra("Digitais", False, False), Info.FPCount.ToString)
                Tabela.Rows.Add(minhaSESSAO.TraduzPalavra("Registros", False, False), Info.RecordCount.ToString)
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp = Falha("Houve um erro ao receber o status do equipamento")
        Finally
            Desconecta(Terminal)
        End Try

        Return resp
    End Function

#End Region

#Region "Digitais"

    Private Function CodigoTemplate(ByVal Pessoa As Long, ByVal Dedo As Integer) As String
        ' Person 42, finger 3 gives "Anviz-42-3". LeCodigoTemplate reads this format back.
        Return "Anviz-" & Pessoa.ToString & "-" & Dedo.ToString
    End Function

    ''' <summary>
    ''' Reads "Anviz-identifier-finger" back into its parts; False for any other code.
    ''' </summary>
    Private Function LeCodigoTemplate(ByVal Codigo As String, ByRef Pessoa As Long, ByRef Dedo As Integer) As Boolean
        ' Split on '-' gives four parts for a negative person, so such a code is rejected. The
        ' first part is not compared, so any three-part code with numbers in the last two places
        ' is accepted. The finger is not range-checked.
        Dim Partes As String() = Codigo.Split("-"c)
        Return Partes.Length = 3 AndAlso Long.TryParse(Partes(1), Pessoa) AndAlso Integer.TryParse(Partes(2), Dedo)
    End Function

    ''' <summary>
    ''' Adds to Lista one row per fingerprint the terminal holds, finger as a letter from "A".
    ''' </summary>
    Public Function RecebeListaDigitais(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim Terminal As Integer
        Dim resp As stuRESPOSTA_OFFLINE = Conecta(DadosEquip, Terminal)
        If resp.ErroComunicacao Then Return resp

        Try
            Dim Pessoas As List(Of AnvizSDK.PersonInfo) = Nothing
            If AnvizSDK.CKT_DLL.CKT_ListPersonInfo(Terminal, Pessoas) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                resp = Falha("Não foi possível receber a lista de biometrias")
            Else
                ' The list's own session is kept when it already has one.
                If Lista.minhaSESSAO Is Nothing Then Lista.minhaSESSAO = minhaSESSAO
                For Each Pessoa As AnvizSDK.PersonInfo In Pessoas
                    For Dedo As Integer = 0 To QUANTIDADE_DEDOS - 1
                        Dim Template As Byte() = Nothing
                        ' A finger whose read fails or returns no template is taken as empty and
                        ' skipped, not reported. Each person costs ten SDK calls.
                        If AnvizSDK.CKT_DLL.CKT_GetFPTemplate(Terminal, Pessoa.PersonID, Dedo, Template) = AnvizSDK.CKT_DLL.CKT_RESULT_OK AndAlso Template IsNot Nothing Then
                            Lista.IncluirLinha(Pessoa.PersonID.ToString, Chr(Dedo + 65), False, False, CodigoTemplate(Pessoa.PersonID, Dedo), ScannersDigitais.TiposBiometrias.Anviz)
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp = Falha("Houve um erro ao receber a lista de biometrias")
        Finally
            Desconecta(Terminal)
        End Try

        Return resp
    End Function

    ''' <summary>
    ''' Reads the fingerprints listed in Lista from the terminal and stores each one, replacing
    ''' the stored fingerprint with the same template code.
    ''' </summary>
    Public Function RecebeDigitais(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim Terminal As Integer
        Dim resp As stuRESPOSTA_OFFLINE = Conecta(DadosEquip, Terminal)
        If resp.ErroComunicacao Then Return resp

        Try
            Dim Digitais As New PessoasDigitais(minhaSESSAO)

            For i As Integer = 0 To Lista.Rows.Count - 1
                Dim Linha As DataRow = Lista.Rows(i)
                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Recebendo", False, False) & " " & (i + 1).ToString & " " &
                                    minhaSESSAO.TraduzPalavra("de", False, False) & " " & Lista.Rows.Count.ToString)

                Dim Pessoa As Long
                ' The reverse of the letter code: "D" gives 3. An empty dedo makes Asc throw, and
                ' the Catch turns that into the general error.
                Dim Dedo As Integer = Asc(Linha("dedo").ToString) - 65
                Dim Template As Byte() = Nothing
                ' One bad row ends the whole loop. Fingerprints stored for earlier rows remain.
                If Not Long.TryParse(Linha("n_identificador").ToString, Pessoa) OrElse
                   AnvizSDK.CKT_DLL.CKT_GetFPTemplate(Terminal, Pessoa, Dedo, Template) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                    Return Falha("Houve uma falha ao receber digitais")
                End If

                ' The old copy is removed before the new one is included, so receiving the same
                ' finger again replaces it. If the include throws, the old copy is already gone.
                Digitais.ExcluirDigital(Linha("template_codigo").ToString)

                Dim Digital As New PessoasDigitais.stuDIGITAL
                ' A null pessoa_id leaves PessoaID at its default.
                If Linha("pessoa_id") IsNot DBNull.Value Then Digital.PessoaID = CInt(Linha("pessoa_id"))
                Digital.MatriculaDigital = Linha("n_identificador").ToString
                Digital.TemplateCodigo = Linha("template_codigo").ToString
                Digital.Master = CBool(Linha("master"))
                Digital.Panico = CBool(Linha("panico"))
                Digital.TipoBiometria = ScannersDigitais.TiposBiometrias.Anviz
                ' The enum value is the SDK finger number itself, with no mapping.
                Digital.Dedo = CType(Dedo, TiposDeDedos)
                Digital.Template = Template
                Digitais.IncluirDigital(Digital)
            Next
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp = Falha("Houve um erro ao receber digitais")
        Finally
            Desconecta(Terminal)
        End Try

        Return resp
    End Function

    ''' <summary>
    ''' Sends the stored template of every row of Lista to its person and finger.
    ''' </summary>
    Public Function EnviaDigitais(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim Terminal As Integer
        Dim resp As stuRESPOSTA_OFFLINE = Conecta(DadosEquip, Terminal)
        If resp.ErroComunicacao Then Return resp

        Try
            ' One connection serves all rows. Each row prepares a new parameterized select on it.
            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            For i As Integer = 0 To Lista.Rows.Count - 1
                Dim Linha As DataRow = Lista.Rows(i)
                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando", False, False) & " " & (i + 1).ToString & " " &
                                    minhaSESSAO.TraduzPalavra("de", False, False) & " " & Lista.Rows.Count.ToString)

                xDB.PreparaSelectComando("select template from pessoas_digitais where template_codigo = @codigo", 0)
                xDB.Insere_Parametro("@codigo", Linha("template_codigo").ToString, Galnelia.DBA.TiposCampos.Texto)
                Dim Tabela As DataTable = xDB.RetornaSelectComando
                ' Rows with no stored template, or a null one, are skipped without counting as
                ' errors, so the loop goes on to the next row.
                If Tabela.Rows.Count = 0 OrElse IsDBNull(Tabela.Rows(0)("template")) Then Continue For

                Dim Pessoa As Long
                Dim Dedo As Integer = Asc(Linha("dedo").ToString) - 65
                ' The finger comes from the letter, as in RecebeDigitais. A row that is not a
                ' number, or a rejected send, stops the loop, and earlier rows stay sent.
                If Not Long.TryParse(Linha("n_identificador").ToString, Pessoa) OrElse
                   AnvizSDK.CKT_DLL.CKT_PutFPTemplate(Terminal, Pessoa, Dedo, CType(Tabela.Rows(0)("template"), Byte())) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                    Return Falha("Não foi possível enviar a biometria para o equipamento")
                End If
            Next
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp = Falha("Houve um erro ao enviar digitais")
        Finally
            Desconecta(Terminal)
        End Try

        Return resp
    End Function

    Public Function ApagarTodasDigitais(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim Terminal As Integer
        Dim resp As stuRESPOSTA_OFFLINE = Conecta(DadosEquip, Terminal)
        If resp.ErroComunicacao Then Return resp

        Try
            Dim Pessoas As List(Of AnvizSDK.PersonInfo) = Nothing
            If AnvizSDK.CKT_DLL.CKT_ListPersonInfo(Terminal, Pessoas) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                resp = Falha("Não foi possível apagar as digitais do equipamento")
            Else
                ' A finger that holds no template is not an error here.
                For Each Pessoa As AnvizSDK.PersonInfo In Pessoas
                    For Dedo As Integer = 0 To QUANTIDADE_DEDOS - 1
                        ' Only the templates are removed. The people stay on the terminal, and
                        ' every SDK result is ignored.
                        AnvizSDK.CKT_DLL.CKT_DeleteFPTemplate(Terminal, Pessoa.PersonID, Dedo)
                    Next
                Next
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp = Falha("Houve um erro ao apagar as digitais do equipamento")
        Finally
            Desconecta(Terminal)
        End Try

        Return resp
    End Function

    ''' <summary>
    ''' ArrayDigitais holds template codes; codes not made by this class are skipped.
    ''' </summary>
    Public Function ApagarDigitais(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal ArrayDigitais() As String) As stuRESPOSTA_OFFLINE
        Dim Terminal As Integer
        Dim resp As stuRESPOSTA_OFFLINE = Conecta(DadosEquip, Terminal)
        If resp.ErroComunicacao Then Return resp

        Try
            For Each Codigo As String In ArrayDigitais
                Dim Pessoa As Long
                Dim Dedo As Integer
                If Not LeCodigoTemplate(Codigo, Pessoa, Dedo) Then Continue For

                ' The first rejected delete stops the loop. Templates deleted before it stay
                ' deleted.
                If AnvizSDK.CKT_DLL.CKT_DeleteFPTemplate(Terminal, Pessoa, Dedo) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                    Return Falha("Não foi possível apagar a digital do equipamento")
                End If
            Next
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp = Falha("Houve um erro ao apagar as digitais do equipamento")
        Finally
            Desconecta(Terminal)
        End Try

        Return resp
    End Function

    ''' <summary>
    ''' Captures one finger on the Anviz USB reader. With TemplateComparar the capture must match
    ''' it. Failures come back in Falha and MensagemFalha.
    ''' </summary>
    Public Function CapturaScanner(ByVal TemplateComparar As Byte()) As ScannersDigitais.TemplateScanner
        Dim Captura As New ScannersDigitais.TemplateScanner
        Dim Template As Byte() = Nothing
        Dim Qualidade As Integer

        Try
            ' The reader is called without Conecta or Desconecta, because no terminal number is
            ' involved. The quality is kept as the SDK reports it.
            If AnvizSDK.CKT_DLL.CKT_CaptureFP(Template, Qualidade) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK OrElse Template Is Nothing Then
                Captura.Falha = True
                Captura.MensagemFalha = minhaSESSAO.TraduzPalavra("Não foi possível capturar a digital", False, False)
            ElseIf TemplateComparar IsNot Nothing AndAlso AnvizSDK.CKT_DLL.CKT_VerifyFP(TemplateComparar, Template) <> AnvizSDK.CKT_DLL.CKT_RESULT_OK Then
                Captura.Falha = True
                Captura.MensagemFalha = minhaSESSAO.TraduzPalavra("Digital não é semelhante à última informada", False, False)
            Else
                Captura.Template = Template
                Captura.Qualidade = Qualidade
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Captura.Falha = True
            ' Captura.Falha here is the member of the returned object, not the class's private
            ' Falha function, which is never called in this method.
            Captura.MensagemFalha = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("ao comunicar com o scanner", False, False)
        End Try

        Return Captura
    End Function

#End Region

End Class
