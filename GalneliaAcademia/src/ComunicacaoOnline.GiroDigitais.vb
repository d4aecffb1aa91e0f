' Handles turnstile turn events, periodic timers and fingerprint template loading for online
' access equipment. When an equipment reports a turn, GravaGiro takes the pending access held in
' that equipment's config slot and labels it as entry or exit. It then either records an
' unconfirmed access looked up by card number, or confirms the pending one and updates visitor
' status, the person's last side and room occupancy. Timers reload fingerprint templates
' incrementally into Henry 7x and Tecnibra IHM devices, restart equipment found disconnected on
' two consecutive checks, and start threads that collect offline records. lstEQUIPAMENTOS and
' arrCONFIGS are read with the same index, so each position must describe the same equipment in
' both.
Partial Public Class ComunicacaoOnline
    Implements Galnelia.Comum.IWCFServicoOnline


#Region "Giro"
    ''' <summary>
    ''' Lado "E" makes the access an entry and "S" an exit; any other character keeps the
    ''' description and type captured earlier. Matricula is only used when the pending access
    ''' carries no person.
    ''' </summary>
    Private Sub GravaGiro(ByVal IDEquipamento As Integer, Optional ByVal Lado As Char = " "c, Optional ByVal Matricula As String = "")
        Dim x As Integer
        Dim y As Integer
        Dim dt As System.Data.DataTable
        Dim strTmp As System.Text.StringBuilder
        Dim utbAcesso As Academia.Acessos.stuACESSO
        Dim cAcessos As Academia.Acessos
        Dim cAmbientes As Galnelia.Comum.Ambientes
        Dim cPessoas As Academia.Pessoas
        Dim cConsultas As Galnelia.Comum.Consultas


        Try
            strTmp = New System.Text.StringBuilder
            cConsultas = New Galnelia.Comum.Consultas(minhaSESSAO)

            cAcessos = New Academia.Acessos(minhaSESSAO, True)
            cPessoas = New Academia.Pessoas(minhaSESSAO)
            cAmbientes = New Galnelia.Comum.Ambientes(minhaSESSAO)

            utbAcesso = Nothing

            ' Linear search by equipment ID. The pending access is taken and its slot cleared in
            ' one step, so a second turn event for the same equipment finds Nothing instead of the
            ' same access again.
            For x = 0 To lstEQUIPAMENTOS.Count - 1
                If IDEquipamento = lstEQUIPAMENTOS.Item(x).ID Then
                    'Atualiza data/hora do último acesso
                    arrCONFIGS(x).UltimoAcesso = Now

                    utbAcesso = arrCONFIGS(x).AcessoGiro
                    arrCONFIGS(x).AcessoGiro = Nothing
                    Exit For
                End If
            Next
            ' When no ID matches, the loop finishes with x equal to Count, and the turn is dropped
            ' without recording anything.
            If x = lstEQUIPAMENTOS.Count Then Exit Sub

            ' y is the index of the first hyphen; IndexOf gives -1 when there is none, and both -1
            ' and 0 fall into the branches that replace the whole description.
            If utbAcesso.Descricao <> Nothing Then
                y = utbAcesso.Descricao.IndexOf("-"c)
            Else
                y = 0
            End If

            If Lado = "E"c Then
                If y > 0 Then
                    ' Substring(y - 1) keeps the text from one character before the hyphen.
                    ' Example: "Saída - Ana" has its hyphen at 6, Substring(5) is " - Ana", and
                    ' the result is "Entrada - Ana".
                    utbAcesso.Descricao = minhaSESSAO.TraduzPalavra("Entrada", False, False) & utbAcesso.Descricao.Substring(y - 1)
                Else
                    utbAcesso.Descricao = minhaSESSAO.TraduzPalavra("Entrada", False, False)
                End If
                utbAcesso.TipoAcesso = Galnelia.Comum.TiposRegistroAcesso.Entrada

            ElseIf Lado = "S"c Then
                If y > 0 Then
                    utbAcesso.Descricao = minhaSESSAO.TraduzPalavra("Saída", False, False) & utbAcesso.Descricao.Substring(y - 1)
                Else
                    utbAcesso.Descricao = minhaSESSAO.TraduzPalavra("Saída", False, False)
                End If
                utbAcesso.TipoAcesso = Galnelia.Comum.TiposRegistroAcesso.Saida
            End If

            ' PessoaID 0 means the device held no identified person. Only equipment with
            ' ControlarGiro stores an unconfirmed access in that case, and the method returns
            ' early either way, skipping confirmation, visitor and occupancy handling.
            If utbAcesso.PessoaID = 0 Then
                If lstEQUIPAMENTOS.Item(x).ControlarGiro Then
                    utbAcesso.Confirmado = False
                    utbAcesso.Data = Date.Now.Date
                    utbAcesso.EquipamentoID = IDEquipamento
                    ' Hora is whole seconds since midnight; for example 13:05:30.7 gives 47130
                    ' once Fix drops the fraction.
                    utbAcesso.Hora = Fix(Date.Now.TimeOfDay.TotalSeconds)
                    ' Leading zeros are removed so that a card read as "000123" matches the number
                    ' stored as "123".
                    Matricula = Galnelia.Comum.modPUBLICO.TiraZerosEsquerda(Matricula)

                    ' The identifier number is tried first and the provisional number second. If
                    ' both miss, PessoaID stays 0 and the access is still inserted.
                    utbAcesso.PessoaID = cPessoas.RetornaID(Galnelia.Academia.Pessoas.CamposPesquisa.NIdentificador, Matricula)
                    If utbAcesso.PessoaID = 0 Then
                        utbAcesso.PessoaID = cPessoas.RetornaID(Galnelia.Academia.Pessoas.CamposPesquisa.NProvisorio, Matricula)
                    End If

                    cAcessos.IncluirAcessos(utbAcesso)
                End If
                Exit Sub
            End If

            ' Visitor deactivation only runs on exits through equipment configured with
            ' DesativarVisitantes.
            If utbAcesso.TipoAcesso = Galnelia.Comum.TiposRegistroAcesso.Saida And lstEQUIPAMENTOS.Item(x).DesativarVisitantes Then
                'Vamos verificar se a pessoa é visitante e definir como inativo se ele já era visitante antes de sair (nao passou de um dia)
                dt = cConsultas.RetornaTabela("SELECT pessoas.ID, validade_data_fim, validade_data_fim, classificacoes.descricao as classif " & _
                                    "FROM pessoas , classificacoes " & _
                                    "WHERE pessoas.classificacao_id = classificacoes.id AND pessoas.id = " & utbAcesso.PessoaID, 0, False)

                ' The match is a case-insensitive substring test on the classification name, so
                ' any classification containing "visitante" qualifies.
                If CStr(dt.Rows(0).Item("classif")).ToLower.IndexOf("visitante") <> -1 Then
                    ' CASO A PESSOA SEJA DE UMA CLASSIFICAÇÃO QUE TENHA "VISITANTE" NO NOME
                    'Vamos desativar esta pessoa, caso ela seja visitante

                    'A validade antes da mudança no cadastro era maior que a data de hoje, se não era visitante e o scan quem a cadastrou 
                    ' não deveria ser inativada.
                    Dim bVisitante As Boolean = True

                    ' CASO O USUÁRIO POSSUA UMA DATA DE VALIDADE
                    If Not IsDBNull(dt.Rows(0).Item("validade_data_fim")) Then
                        ' Validity must end today or earlier to deactivate. Example: today the
                        ' 10th with an end date of the 10th deactivates; an end date of the 11th
                        ' keeps the person.
                        If CDate(dt.Rows(0).Item("validade_data_fim")) > Now.Date Then
                            bVisitante = False
                        End If
                        ' CASO O USUÁRIO NÃO POSSUA DATA DE VALIDADE
                    Else
                        ' A person with no end date is treated as a regular member and is left
                        ' active.
                        bVisitante = False
                    End If

                    ' SE A PESSOA DEVER SER MARCADA COMO INATIVA
                    If bVisitante Then
                        ' Clearing the identifier number with empty validity dates is how the
                        ' visitor is made inactive here.
                        cPessoas.AlterarNumero(dt.Rows(0).Item("id"), Galnelia.Comum.TiposNumero.NIdentificador, "", Date.MinValue, Date.MinValue, False)
                    End If
                End If
            End If

            ' Confirmation uses the description and type rewritten above, so the stored record
            ' shows the side actually taken.
            cAcessos.ConfirmarAcesso(IDEquipamento, True, utbAcesso.Descricao, utbAcesso.TipoAcesso)

            If lstEQUIPAMENTOS.Item(x).LadoAutomatico Then
                ' Stores True for an entry and False for anything else, including an access whose
                ' type was left unchanged because Lado was blank.
                cPessoas.SalvaUltimoAcessoEntrada(utbAcesso.PessoaID, utbAcesso.TipoAcesso = Galnelia.Comum.TiposRegistroAcesso.Entrada)
            End If

            ' A non-zero AmbienteID counts as True, so equipment with no room skips the occupancy
            ' update.
            If lstEQUIPAMENTOS.Item(x).AmbienteID Then
                dt = cConsultas.RetornaTabela("select lotacao_maxima, quantidade_atual from ambientes where id = " & lstEQUIPAMENTOS.Item(x).AmbienteID, 0, False)
                If dt.Rows.Count Then
                    y = 0
                    ' A null current quantity counts as zero people.
                    If Not IsDBNull(dt.Rows(0).Item("quantidade_atual")) Then y = dt.Rows(0).Item("quantidade_atual")

                    If utbAcesso.TipoAcesso = Galnelia.Comum.TiposRegistroAcesso.Saida Then
                        ' Exits decrement only while the count is non-zero, so a room already at 0
                        ' stays at 0.
                        If y Then cAmbientes.SalvaQuantidadeAtual(lstEQUIPAMENTOS.Item(x).AmbienteID, y - 1)
                    Else
                        If Not IsDBNull(dt.Rows(0).Item("lotacao_maxima")) Then
                            ' Any type other than exit counts as an entry here. It increments only
                            ' below the capacity, and a null capacity blocks the increment
                            ' entirely. Example: capacity 50 with 49 present goes to 50; with 50
                            ' present it stays 50.
                            If y < CInt(dt.Rows(0).Item("lotacao_maxima")) Then
                                cAmbientes.SalvaQuantidadeAtual(lstEQUIPAMENTOS.Item(x).AmbienteID, y + 1)
                            End If
                        End If
                    End If
                End If
                dt.Dispose()
            End If

        Catch ex As Exception
            ' Errors are passed to listeners through the event rather than thrown back to the
            ' device callback.
            RaiseEvent GerouException(ex)
        End Try
    End Sub

#End Region

#Region "Recarrega Digitais"

    Private Sub tmrDIGITAIS_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrDIGITAIS.Elapsed
        ' The timer is stopped while templates load so that elapsed events cannot overlap; Finally
        ' restarts it even after a failure.
        tmrDIGITAIS.Enabled = False

        Try
            CarregarDigitais()
        Finally
            tmrDIGITAIS.Enabled = True
        End Try
    End Sub

    Private Sub tmrTESTA_CONEXAO_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrTESTA_CONEXAO.Elapsed
        tmrTESTA_CONEXAO.Enabled = False

        Try
            Dim x As Integer
            Dim bFazerReconexao As Boolean
            ' Only configs with a non-negative H7xIndice that are not on RS-485 serial are
            ' checked; the equipment ID comes from lstEQUIPAMENTOS at the same index.
            For x = 0 To arrCONFIGS.Length - 1

                bFazerReconexao = False

                ' SE COMEÇARMOS COM INDICE 0
                If arrCONFIGS(x).H7xIndice >= 0 And _
                    Not arrCONFIGS(x).H7xConfig.Serial485 Then

                    ' SE JÁ FOI CONECTADO ALGUMA VEZ E CONTINUA DESCONECTADO, TENTA RECONECTAR
                    If Not arrCONFIGS(x).Conectado And arrCONFIGS(x).TentouConectar Then
                        ' Each tick that finds the equipment disconnected after an earlier
                        ' connection attempt adds one to the counter. Example: the first miss sets
                        ' it to 1 with no action; the second sets it to 2 and triggers a restart.
                        arrCONFIGS(x).NumTesteReconexao += 1
                        If arrCONFIGS(x).NumTesteReconexao >= 2 Then
                            bFazerReconexao = True
                        End If

                    Else
                        ' Any tick where the equipment is connected, or was never tried, resets
                        ' the counter, so only consecutive misses lead to a restart.
                        If arrCONFIGS(x).NumTesteReconexao Then arrCONFIGS(x).NumTesteReconexao = 0
                    End If

                    ' EXECUTA RECONEXAO
                    If bFazerReconexao Then
                        ' The equipment ID is logged zero-padded to five digits, e.g. 42 becomes
                        ' "00042".
                        log_comu.SalvarLinha(Galnelia.Comum.TipoPacoteRegistro.Evento, _
                        minhaSESSAO.TraduzPalavra("RECONEXÃO AUTOMÁTICA", False, False).ToUpper & " - " & _
                            minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & lstEQUIPAMENTOS.Item(x).ID.ToString("00000"))

                        ' The counter is reset before restarting, so a restart that fails needs
                        ' two more missed ticks before it is retried.
                        arrCONFIGS(x).NumTesteReconexao = 0
                        ' Finalizar runs before Iniciar so that the connection is fully torn down
                        ' before it is opened again.
                        Finalizar(lstEQUIPAMENTOS.Item(x).ID)
                        Iniciar(lstEQUIPAMENTOS.Item(x).ID)
                    End If

                End If
            Next

        Catch ex As Exception
            ' Errors are only logged, and the timer is re-enabled after the Try so that checking
            ' continues.
            Galnelia.Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
        End Try

        tmrTESTA_CONEXAO.Enabled = True
    End Sub

    Private Sub tmrREGS_OFF_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrREGS_OFF.Elapsed
        tmrREGS_OFF.Enabled = False

        Dim x As Integer
        Dim thrTemp As System.Threading.Thread
        For x = 0 To arrCONFIGS.Length - 1
            If arrCONFIGS(x).ColetarRegsOffline And arrCONFIGS(x).Conectado Then
                ' Collection starts once more than 3 minutes have passed since the last access
                ' GravaGiro stamped. The flag is cleared before the thread starts so later ticks
                ' do not start a second collector, and the thread receives the config index.
                If Now.Subtract(arrCONFIGS(x).UltimoAcesso).TotalMinutes > 3 Then
                    arrCONFIGS(x).ColetarRegsOffline = False
                    thrTemp = New System.Threading.Thread(AddressOf ProcessaRegistroOff)
                    thrTemp.Start(x)
                End If
            End If
        Next

        tmrREGS_OFF.Enabled = True
    End Sub

    ''' <summary>
    ''' Both device families can be loaded on the same tick; each has its own last-ID and count
    ''' state.
    ''' </summary>
    Private Sub CarregarDigitais()

        ' CARREGA PARA HENRY
        If bioOnlineHenry7x Then
            CarregarDigitaisHenry7x()
        End If

        If bioOnlineTecnibraIHM Then
            CarregarDigitaisTecnibra()
        End If

    End Sub


    ''' <summary>
    ''' Filters out Desligado people and keeps only Tecnibra IHM templates. It loads rows newer than
    ''' IHMDigUltimoId, or reloads everything when the bank count no longer matches
    ''' IHMDigTotalBanco.
    ''' </summary>
    Private Sub CarregarDigitaisTecnibra()

        Dim cConsultas As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim strTmp As New System.Text.StringBuilder
        Dim bAtivarBiometria As Boolean = False
        Dim lstTec_ComBiometria As New List(Of Galnelia.Comum.TecnibraTCAIHM)
        Dim iCarregadas As Int32 = 0

        Try
            For Each IHM In objTEC
                ' Only IHMs whose online biometry is not disabled receive templates or template
                ' wipes.
                If IHM.ParametrosConfiguracao.BiometriaOnline <> Galnelia.Comum.TecnibraTCAIHM.tBiometriaOnline.Desativada Then
                    lstTec_ComBiometria.Add(IHM)
                End If
            Next

            strTmp.Append("from pessoas_digitais d ")
            strTmp.Append("inner join pessoas p on d.pessoa_id = p.id ")
            strTmp.Append("where " & _
                          "p.estado <> " & Convert.ToInt32(Galnelia.Comum.TipoEstadoPessoa.Desligado) & " and " & _
                          "d.tipo_biometria = " & Convert.ToInt32(Galnelia.Comum.ScannersDigitais.TiposBiometrias.TecnibraIhm))


#Region "PARA LICENCA REMOTA"

            ' SE UMA DIGITAL FOI INCLUÍDA NO BANCO
            If cConsultas.TemRegistros("select d.id " & strTmp.ToString & _
                                     " and d.id > " & CStr(IHMDigUltimoId), 0) Then

                ' A row with an ID above the last one loaded means new templates exist, so only
                ' those are fetched below.
                bAtivarBiometria = True
            Else

                ' PARA VER SE UM DELES FOI EXCLUÍDO
                Using rsTmp As System.Data.DataTable = cConsultas.RetornaTabela("select count(d.id) as c " & strTmp.ToString, 0, False)
                    ' A null count is read as zero.
                    iCarregadas = If(rsTmp.Rows(0).Item("c") Is DBNull.Value, 0, CInt(rsTmp.Rows(0).Item("c")))
                End Using

                ' A count that differs from the loaded total means rows were removed (or changed
                ' without raising the ID). Every IHM is wiped and both counters reset, forcing a
                ' full reload from ID 0. Example: 120 loaded with 119 now in the bank triggers a
                ' reload of all 119.
                If iCarregadas <> IHMDigTotalBanco Then

                    ' LIMPA TODAS AS BIOMETRIAS
                    For Each IHM In lstTec_ComBiometria
                        IHM.BioOn_LimpaTemplates()
                    Next

                    bAtivarBiometria = True
                    IHMDigUltimoId = 0
                    IHMDigTotalBanco = 0
                End If
            End If

#End Region

            ' SE DEVEMOS ATUALIZAR BIOMETRIA COM O BANCO.
            If bAtivarBiometria Then

                ' Ordering by ID leaves IHMDigUltimoId at the highest ID loaded, so the next tick
                ' only asks for newer rows.
                Using rsTmp As System.Data.DataTable = cConsultas.RetornaTabela("select d.id, d.matricula_digital, d.template " & _
                                                 strTmp.ToString & " and d.id > " & CStr(IHMDigUltimoId) & " order by d.id", 0, False)
                    For Each line As System.Data.DataRow In rsTmp.Rows
                        For Each IHM In lstTec_ComBiometria
                            IHM.BioOn_CarregaTemplate(line("matricula_digital").ToString, line("template"))
                        Next
                        ' Counters advance once per row, not once per IHM, so IHMDigTotalBanco
                        ' stays comparable with the bank count.
                        IHMDigUltimoId = line("id")
                        IHMDigTotalBanco += 1
                    Next
                End Using
            End If

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

    End Sub

#End Region

#Region "HENRY"

    ''' <summary>
    ''' Uses the same incremental scheme for the Henry kernel through Dig_UltimoID and
    ''' Dig_Total_Banco. Dig_Total_Carregada counts only templates the kernel accepted, and a null
    ''' tipo_biometria is treated as Henry.
    ''' </summary>
    Private Sub CarregarDigitaisHenry7x()

        Dim KernelDigError As Integer


        Dim bAtivarBiometria As Boolean
        Dim bBiometriaLotada As Boolean

        Dim cConsultas As Galnelia.Comum.Consultas = New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim objWHamster As Kernel7x.Hamster
        Dim rsTmp As System.Data.DataTable
        Dim iQtdTotalBanco As Integer
        Dim strTmp As New System.Text.StringBuilder
        Dim strTmp2, strTmp3 As String
        Dim bTemp As Boolean
        Dim sTMP As System.Text.StringBuilder

        strTmp.Append(" FROM pessoas_digitais d, pessoas p")
        strTmp.Append(" WHERE d.pessoa_id = p.id ")
        strTmp.Append(" AND p.estado <> " & Galnelia.Comum.TipoEstadoPessoa.Desligado)
        strTmp.Append(" and (d.tipo_biometria is null or d.tipo_biometria = " & Galnelia.Comum.ScannersDigitais.TiposBiometrias.Henry7x & ") ")

#Region "PARA LICENCA REMOTA"

        ' SE UMA DIGITAL FOI INCLUÍDA NO BANCO
        If cConsultas.TemRegistros("SELECT d.id " & strTmp.ToString & _
                                 " AND d.id > " & CStr(Dig_UltimoID), 0) Then

            bAtivarBiometria = True
        Else

            ' PARA VER SE UM DELES FOI EXCLUÍDO
            iQtdTotalBanco = cConsultas.RetornaTabela("select count(d.id) " & strTmp.ToString, 0, False).Rows(0).Item(0)
            ' A mismatch drops every template in the kernel and resets all three counters, so the
            ' rows are loaded again from ID 0.
            If iQtdTotalBanco <> Dig_Total_Banco Then

                ' LIMPA TODAS AS BIOMETRIAS
                mKernel.Bio_DropTemplates()

                bAtivarBiometria = True
                Dig_UltimoID = 0
                Dig_Total_Banco = 0
                Dig_Total_Carregada = 0
            End If
        End If

#End Region

        If bAtivarBiometria Then

            sTMP = New System.Text.StringBuilder
            ' The Hamster object turns each raw template, matricula and master flag into the
            ' string the kernel loads.
            objWHamster = New Kernel7x.HamsterClass

            rsTmp = cConsultas.RetornaTabela("SELECT d.matricula_digital, d.template, d.master, d.id " & _
                                        strTmp.ToString & " and d.ID > " & CStr(Dig_UltimoID) & " order by d.id", 0, False)
            Dim byteTemplate() As Byte
            Dim x, y As Integer
            For x = 0 To rsTmp.Rows.Count - 1
                byteTemplate = rsTmp.Rows(x).Item("template")

                sTMP.Length = 0
                ' Each byte becomes one character via Chr, so a template of n bytes becomes a
                ' string of n characters.
                For y = 0 To byteTemplate.Length - 1
                    sTMP.Append(Microsoft.VisualBasic.Chr(byteTemplate(y)))
                Next
                strTmp2 = sTMP.ToString

                Try
                    strTmp3 = objWHamster.SetUser(strTmp2, rsTmp.Rows(x).Item("matricula_digital"), _
                                                  rsTmp.Rows(x).Item("master"))

                    ' Loading is tried up to three times. A sleep of 100 ms follows each failure,
                    ' including the last, so a template that never loads costs about 300 ms.
                    Dim t As Integer = 1
                    bTemp = False
                    Do
                        bTemp = mKernel.Bio_CarregaTemplate(strTmp3)
                        If bTemp Then Exit Do

                        System.Threading.Thread.Sleep(100)
                        t += 1
                    Loop While t <= 3


                    If Not bTemp Then

                        ' KernelLastError is read only after the final attempt, so it reflects
                        ' that attempt.
                        KernelDigError = mKernel.KernelLastError
                        If KernelDigError = CARD7X_ERRO_BIO_KEY_OVERLIMIT Then
                            ' Overflow is only flagged here and reported once after the loop,
                            ' instead of once per person.
                            bBiometriaLotada = True

                        ElseIf KernelDigError = CARD7X_ERRO_INVALID_TEMPLATE Then
                            ' NESTE CASO PASSOU AO TESTE DO GALNELIA E NAO AO TESTE DO HENRY

                            ' CASO PASSARA AO TESTE DO HENRY, JÁ NÃO TERIA PASSADO AO ANTERIOR, DO GALNELIA
                            ' ENTÃO MOSTRAREMOS UM MENSAGEM PARA ELE PODER CONSULTAR A ASSISTÊNCIA
                            RaiseEvent GerouException(New Exception(minhaSESSAO.TraduzPalavra("Houve um erro ao carregar digitais da pessoa", False, False) & ": " & _
                                    rsTmp.Rows(x).Item("matricula_digital").ToString))

                        Else
                            ' Other kernel errors are reported per person, with the kernel's own
                            ' description of the error code.
                            RaiseEvent GerouException(New Exception(minhaSESSAO.TraduzPalavra("Houve um erro ao carregar template", False, False) & ": " & _
                                    mKernel.ErrorDescription(KernelDigError) & vbCrLf & minhaSESSAO.TraduzPalavra("Pessoa", False, False) & ": " & rsTmp.Rows(x).Item("matricula_digital").ToString))
                        End If

                    Else
                        Dig_Total_Carregada += 1
                    End If

                Catch ex As Exception
                    ' SE TEMPLATE INVÁLIDO CASO IMPOSSÍVEL, NÃO MOSTRAVA MAIS A MENSAGEM DO KERNEL
                    RaiseEvent GerouException(New Exception(minhaSESSAO.TraduzPalavra("Erro inesperado ao carregar digitais da pessoa", False, False) & ": " & rsTmp.Rows(x).Item("matricula_digital").ToString))
                End Try

                ' TROCOU O ID CONFORME OS ITENS VÃO SENDO PEGOS, POIS CASO TENHA UMA DIGITAL COM DEFEITO, E NÃO
                ' RETORNE OS ITENS DEPOIS DA QUEBRA, VAMOS CONTINAR COM OS OUTROS
                Dig_UltimoID = rsTmp.Rows(x).Item("id")
            Next

            ' Every fetched row is added, loaded or not, so the next count comparison matches the
            ' bank. Dig_Total_Carregada can therefore be lower than Dig_Total_Banco.
            Dig_Total_Banco += rsTmp.Rows.Count
            rsTmp.Dispose()

            objWHamster = Nothing
        End If


        ' MENSAGEM CASO TENHA EXCEDIDO O LIMITE, AO FINAL DO LOOP
        If bBiometriaLotada Then
            ' Example message: "... (Banco: 500 - Carregadas:480)" when 20 templates were refused.
            RaiseEvent GerouException(New Exception(minhaSESSAO.TraduzPalavra("Chave de biometria excedeu o limite", False, False) & _
                                  " (" & minhaSESSAO.TraduzPalavra("Banco", False, False) & ": " & Dig_Total_Banco.ToString & _
                                  " - " & minhaSESSAO.TraduzPalavra("Carregadas", False, False) & ":" & Dig_Total_Carregada.ToString & ")"))
        End If

    End Sub

    ''' <summary>
    ''' Converts the scanned bytes to a string in the same one-character-per-byte way used when
    ''' loading, then asks the kernel to identify it. Returns "" when the kernel returns Nothing;
    ''' otherwise returns the match with leading zeros removed, e.g. "000045" becomes "45".
    ''' </summary>
    Private Function ProcuraPessoaTemplate(ByVal DadosTemplate As Galnelia.Comum.ScannersDigitais.TemplateScanner) As String

        Dim idPes As String
        Dim STempRef As String


        Dim x As Integer
        Dim strTmp As New System.Text.StringBuilder
        strTmp.Length = 0

        For x = 0 To DadosTemplate.Template.Length - 1
            strTmp.Append(Microsoft.VisualBasic.Chr(DadosTemplate.Template(x)))
        Next
        STempRef = strTmp.ToString

        idPes = mKernel.Bio_ProcuraTemplate("", STempRef)

        If IsNothing(idPes) Then
            Return ""
        Else
            Return Galnelia.Comum.modPUBLICO.TiraZerosEsquerda(idPes)
        End If

    End Function

#End Region

    ''' <summary>
    ''' The process and filter IDs are Object because they may arrive as DBNull. A DBNull filter
    ''' leaves its record at default, so its process ID is 0 and is skipped.
    ''' </summary>
    Private Sub VerificaProcesso(ByRef Acesso As Galnelia.Comum.stuRESPOSTA_ONLINE, _
                                      ByVal ProcessoPessoaLiberada As Object, ByVal ProcessoPessoaNegada As Object, _
                                      ByVal ProcessoEquipLiberado As Object, ByVal ProcessoEquipNegado As Object, _
                                      ByVal PessoaID As Integer, ByVal Filtro1ID As Object, _
                                      ByVal Filtro2ID As Object, ByVal Filtro3ID As Object, ByVal Filtro4ID As Object, _
                                      ByVal Filtro5ID As Object)

        Dim clsProcesso As Galnelia.Academia.Processos = New Processos(minhaSESSAO)
        Dim clsFiltro1 As Galnelia.Comum.Filtro1 = New Galnelia.Comum.Filtro1(minhaSESSAO)
        Dim utbFiltro1 As Galnelia.Comum.Filtro1.stuFILTRO1 = Nothing
        Dim clsFiltro2 As Galnelia.Comum.Filtro2 = New Galnelia.Comum.Filtro2(minhaSESSAO)
        Dim utbFiltro2 As Galnelia.Comum.Filtro2.stuFILTRO2 = Nothing
        Dim clsFiltro3 As Galnelia.Comum.Filtro3 = New Galnelia.Comum.Filtro3(minhaSESSAO)
        Dim utbFiltro3 As Galnelia.Comum.Filtro3.stuFILTRO3 = Nothing
        Dim clsFiltro4 As Galnelia.Comum.Filtro4 = New Galnelia.Comum.Filtro4(minhaSESSAO)
        Dim utbFiltro4 As Galnelia.Comum.Filtro4.stuFILTRO4 = Nothing
        Dim clsFiltro5 As Galnelia.Comum.Filtro5 = New Galnelia.Comum.Filtro5(minhaSESSAO)
        Dim utbFiltro5 As Galnelia.Comum.Filtro5.stuFILTRO5 = Nothing


        If Filtro1ID IsNot DBNull.Value Then clsFiltro1.LocalizarFiltro1(CInt(Filtro1ID), utbFiltro1)
        If Filtro2ID IsNot DBNull.Value Then clsFiltro2.LocalizarFiltro2(CInt(Filtro2ID), utbFiltro2)
        If Filtro3ID IsNot DBNull.Value Then clsFiltro3.LocalizarFiltro3(CInt(Filtro3ID), utbFiltro3)
        If Filtro4ID IsNot DBNull.Value Then clsFiltro4.LocalizarFiltro4(CInt(Filtro4ID), utbFiltro4)
        If Filtro5ID IsNot DBNull.Value Then clsFiltro5.LocalizarFiltro5(CInt(Filtro5ID), utbFiltro5)

        ' Negado runs the denied set; any other Liberacao value runs the released set. Within each
        ' set, the person process runs first, then the equipment process, then the processes of
        ' filters 1 to 5.
        If Acesso.Liberacao = Galnelia.Comum.TiposRespostaOnline.Negado Then

            ' PROCESSO QUE DISPARA CASO A PESSOA SEJA NEGADA
            If Not IsDBNull(ProcessoPessoaNegada) Then clsProcesso.ExecutaProcesso(CInt(ProcessoPessoaNegada), PessoaID, Me)
            ' PROCESSO QUE DISPARA CASO O EQUIPAMENTO NEGUE O ACESSO
            If Not IsDBNull(ProcessoEquipNegado) Then clsProcesso.ExecutaProcesso(CInt(ProcessoEquipNegado), PessoaID, Me)


            ' Filter processes run only for positive IDs, so filters that were not found, with
            ' their default 0, are skipped.
            If utbFiltro1.ProcessoNegadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro1.ProcessoNegadoID, PessoaID, Me)
            If utbFiltro2.ProcessoNegadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro2.ProcessoNegadoID, PessoaID, Me)
            If utbFiltro3.ProcessoNegadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro3.ProcessoNegadoID, PessoaID, Me)
            If utbFiltro4.ProcessoNegadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro4.ProcessoNegadoID, PessoaID, Me)
            If utbFiltro5.ProcessoNegadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro5.ProcessoNegadoID, PessoaID, Me)

        Else
            ' PROCESSO QUE DISPARA CASO A PESSOA SEJA LIBERADA
            If Not IsDBNull(ProcessoPessoaLiberada) Then clsProcesso.ExecutaProcesso(CInt(ProcessoPessoaLiberada), PessoaID, Me)
            ' PROCESSO QUE DISPARA CASO O EQUIPAMENTO LIBERE O ACESSO
            If Not IsDBNull(ProcessoEquipLiberado) Then clsProcesso.ExecutaProcesso(CInt(ProcessoEquipLiberado), PessoaID, Me)

            If utbFiltro1.ProcessoLiberadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro1.ProcessoLiberadoID, PessoaID, Me)
            If utbFiltro2.ProcessoLiberadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro2.ProcessoLiberadoID, PessoaID, Me)
            If utbFiltro3.ProcessoLiberadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro3.ProcessoLiberadoID, PessoaID, Me)
            If utbFiltro4.ProcessoLiberadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro4.ProcessoLiberadoID, PessoaID, Me)
            If utbFiltro5.ProcessoLiberadoID > 0 Then clsProcesso.ExecutaProcesso(utbFiltro5.ProcessoLiberadoID, PessoaID, Me)

        End If

    End Sub

#Region "LEITOR IF"

    Private Sub mHPlaca_MudouEstadoSensor(ByVal Placa As Galnelia.Comum.HenryPControladora, ByVal NumSensor As Integer, ByVal NovoEstado As Boolean)

        ' ROTINA EXECUTADA QUANDO UMA PLACA HENRY-P MUDOU O ESTADO DE UM DE SEUS PINOS
        Dim dTreadPlacaHenry As sTHREAD_PLACA_HENRY
        Dim thrtTemp As System.Threading.Thread

        ' The event arguments are copied into a structure and handled on a new thread so the
        ' board's event returns at once. Each sensor change gets its own thread, so the order in
        ' which changes are handled is not guaranteed.
        dTreadPlacaHenry = New sTHREAD_PLACA_HENRY
        dTreadPlacaHenry.Placa = Placa
        dTreadPlacaHenry.NumeroSensor = NumSensor
        dTreadPlacaHenry.Estado = NovoEstado

        thrtTemp = New System.Threading.Thread(AddressOf EstadoSensor)
        thrtTemp.Start(dTreadPlacaHenry)


    End Sub

#End Region

End Class
