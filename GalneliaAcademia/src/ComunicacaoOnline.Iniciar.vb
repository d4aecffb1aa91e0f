Imports System.ServiceModel
Imports Galnelia.Comum
Imports Galnelia.Comum.Equipamentos

Partial Public Class ComunicacaoOnline

#Region "Iniciar"

    ' Names of the online messages (configs) in the order of the settings screen
    Private Shared ReadOnly MENSAGENS_ONLINE() As String = {"MSG_Acesso_Limit", "MSG_Acesso_Restr", "MSG_Aguardar_Rev", "MSG_Amb_Lotado",
                                                          "MSG_Entrada_Neg", "MSG_Equip_N_Existe", "MSG_Fora_Rota", "MSG_Fora_Validade",
                                                          "MSG_Fora_Horario", "MSG_Liberado", "MSG_N_Prov_Bloq", "MSG_Nao_encontrado",
                                                          "MSG_Pessoa_Bloq", "MSG_Saida_Neg", "MSG_Saldo_Indisp", "MSG_Senha_Incorreta",
                                                          "MSG_Consultar_Finan", "MSG_Pessoa_Deslig", "MSG_Feliz_Aniver", "MSG_Interv_curto",
                                                          "MSG_Tempo_esgotado"}

    ''' <summary>
    ''' IDEquipamento 0 loads the equipment marked online, starts each one, the controller boards of
    ''' equips_especiais, the timers and the WCF service (IWCFServicoOnline over net.tcp at config
    ''' IPServidorOnline). Any other value starts only that equipment again (after Finalizar of the
    ''' same ID). Returns False when an equipment could not be started or an exception was raised.
    ''' </summary>
    Public Function Iniciar(Optional ByVal IDEquipamento As Integer = 0) As Boolean
        ' boRET starts True and turns False only when an equipment fails to start or an exception
        ' is caught. A failing equipment does not stop the loop from starting the ones after it.
        Dim boRET As Boolean = True

        Try
            ' Zero runs the full start. Any other value restarts only the equipment with that ID,
            ' at its existing position in lstEQUIPAMENTOS or at a new position added at the end.
            If IDEquipamento = 0 Then
                ' Messages load first, then the equipment list and arrCONFIGS. IniciaEquipamento
                ' reads both of these by position.
                CarregaMensagensOnline()
                CarregaEquipamentosOnline()

                ' The per-brand lists are rebuilt empty on every full start. IniciaEquipamento
                ' appends one object per equipment of these brands, and handlers such as
                ' objMCANET_RegistroOnline search these lists by equipment ID.
                objPRIMME = New List(Of HenryPrimmeAcesso)
                objHENRY6x = New List(Of Henry6x)
                objMCANET = New List(Of DigiconMCANet)
                objTEC = New List(Of TecnibraTCAIHM)
                objIR = New List(Of IRHandKey)
                objMAXTEL = New List(Of MaxtelUTRM)

                ' The loop passes positions, not IDs, so arrCONFIGS and lstEQUIPAMENTOS stay
                ' aligned. Inicial True makes the shared Topdata, Trix and Galnelia objects only
                ' collect their equipment here.
                For indice As Integer = 0 To lstEQUIPAMENTOS.Count - 1
                    If Not IniciaEquipamento(indice, True) Then
                        boRET = False
                    End If
                Next

                ' Objects that serve several equipments start once, after receiving all of them
                If objTOPDATA IsNot Nothing Then
                    ' An error in the thread (EasyInner.dll missing) becomes GerouException instead of ending the program
                    Dim thrTOPDATA As New System.Threading.Thread(Sub()
                                                                      Try
                                                                          objTOPDATA.IniciarOnline()
                                                                      Catch ex As Exception
                                                                          RaiseEvent GerouException(ex)
                                                                      End Try
                                                                  End Sub)
                    ' Because the thread is a background thread, it does not keep the process
                    ' alive. Iniciar does not wait for the Topdata start to finish.
                    thrTOPDATA.IsBackground = True
                    thrTOPDATA.Start()
                End If
                ' Trix and Galnelia start on the calling thread once all of their equipment has
                ' been added. If either one throws, the Catch below skips the special boards, the
                ' timers and the WCF service.
                If objTRIX IsNot Nothing Then objTRIX.IniciarOnline()
                If objSECBIO IsNot Nothing Then objSECBIO.IniciarOnline()

                IniciaEquipamentosEspeciais()

                ' mKernel exists only after IniciaHenry7x has run for at least one 7x equipment.
                ' These timers are therefore created only in that case, with intervals of 30 s and
                ' 60 s.
                If mKernel IsNot Nothing Then
                    tmrTESTA_CONEXAO = New System.Timers.Timer(30000)
                    tmrTESTA_CONEXAO.Enabled = True
                    tmrREGS_OFF = New System.Timers.Timer(60000)
                    tmrREGS_OFF.Enabled = True
                End If

                ' IniciaHenry7x and IniciaEquipamento set both flags while equipment starts, so
                ' this check has to come after the loop.
                If bioOnlineHenry7x Or bioOnlineTecnibraIHM Then
                    CarregarDigitais()
                    tmrDIGITAIS = New System.Timers.Timer(60000)
                    tmrDIGITAIS.Enabled = True
                End If

                ' This is the last step. If no port is configured or Open fails, the exception
                ' reaches the Catch and Iniciar returns False, even though the equipment is
                ' already running.
                IniciaServicoWCF()
            Else
                ' This is a linear search by ID. An index of -1 means the equipment is not in
                ' lstEQUIPAMENTOS yet.
                Dim indice As Integer = -1
                For i As Integer = 0 To lstEQUIPAMENTOS.Count - 1
                    If lstEQUIPAMENTOS(i).ID = IDEquipamento Then
                        indice = i
                        Exit For
                    End If
                Next

                ' Equipment not loaded yet: it goes at the end of both lists
                If indice = -1 Then
                    Dim objEQP As New Equipamentos(minhaSESSAO)
                    Dim stuEQP As stuEQUIPAMENTO = Nothing
                    ' An ID that cannot be located makes Iniciar return False directly, without
                    ' raising GerouException.
                    If Not objEQP.LocalizarEquipamento(IDEquipamento, stuEQP) Then Return False
                    lstEQUIPAMENTOS.Add(stuEQP)
                    indice = lstEQUIPAMENTOS.Count - 1
                    ' ReDim Preserve keeps the existing entries and grows the array to match the
                    ' list. For example, with 3 equipment loaded, indice is 3 and arrCONFIGS grows
                    ' to 4 entries.
                    ReDim Preserve arrCONFIGS(indice)
                    ' An H7xIndice of -1 matches no kernel thread index in ProcessaOnline7x or
                    ' RetornaPosicaoIndiceKernel until IniciaHenry7x stores a real one.
                    arrCONFIGS(indice).H7xIndice = -1
                End If

                ' Inicial False means Topdata only resumes this equipment by ID, while Trix and
                ' Galnelia are started again right away.
                boRET = IniciaEquipamento(indice, False)
            End If

        Catch ex As Exception
            ' The exception is reported through GerouException and is not rethrown to the caller.
            RaiseEvent GerouException(ex)
            boRET = False
        End Try

        Return boRET
    End Function

    ''' <summary>
    ''' Fills dtMSG_ONLINE (nome, valor) from the configs. An empty config gets the display text
    ''' the equipment shows by default: two 16-character lines, "ACESSO NEGADO" and the reason.
    ''' </summary>
    Private Sub CarregaMensagensOnline()
        ' The first line is ACESSO and NEGADO, each uppercased, joined by two spaces and passed to
        ' CentralizaTexto with width 16. Each denial message appends the reason as a second line
        ' of the same width.
        Dim strNEGADO As String = Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("ACESSO", False, False).ToUpper & "  " & minhaSESSAO.TraduzPalavra("NEGADO", False, False).ToUpper, 16)
        Dim dtMSG As New DataTable("mensagens_online")
        dtMSG.Columns.Add("nome", GetType(String))
        dtMSG.Columns.Add("valor", GetType(String))

        ' Rows follow the order of MENSAGENS_ONLINE. A config that has a value is used exactly as
        ' stored, with no centring and no added first line.
        For Each nome As String In MENSAGENS_ONLINE
            Dim valor As String = minhaSESSAO.LerConfig(nome)
            If String.IsNullOrEmpty(valor) Then
                Select Case nome
                    Case "MSG_Liberado"
                        valor = Comum.modPUBLICO.CentralizaTexto("** " & minhaSESSAO.TraduzPalavra("LIBERADO").ToUpper() & " **", 16)
                    Case "MSG_Feliz_Aniver"
                        valor = Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Feliz aniversário"), 16)
                    ' Every name in MENSAGENS_ONLINE except MSG_Liberado and MSG_Feliz_Aniver has
                    ' an entry in TextoMensagemOnline, so each denial gets its own reason line.
                    Case Else
                        valor = strNEGADO & Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra(TextoMensagemOnline(nome)), 16)
                End Select
            End If
            dtMSG.Rows.Add(nome, valor)
        Next

        ' dtMSG_ONLINE is assigned only after every row has been added.
        dtMSG_ONLINE = dtMSG
    End Sub

    ''' <summary>
    ''' Maps a denial config name to its untranslated reason, which the caller then translates. Any
    ''' name that is not listed returns "".
    ''' </summary>
    Private Function TextoMensagemOnline(ByVal nome As String) As String
        Select Case nome
            Case "MSG_Acesso_Limit" : Return "Acesso limitado"
            Case "MSG_Acesso_Restr" : Return "Acesso restrito"
            Case "MSG_Aguardar_Rev" : Return "Aguardar revista"
            Case "MSG_Amb_Lotado" : Return "Ambiente lotado"
            Case "MSG_Entrada_Neg" : Return "Entrada negada"
            Case "MSG_Equip_N_Existe" : Return "Equipamento não existe"
            Case "MSG_Fora_Rota" : Return "Fora da rota"
            Case "MSG_Fora_Validade" : Return "Fora da validade"
            Case "MSG_Fora_Horario" : Return "Fora do horário"
            Case "MSG_N_Prov_Bloq" : Return "Nº Provisório bloqueado"
            Case "MSG_Nao_encontrado" : Return "Não encontrado"
            Case "MSG_Pessoa_Bloq" : Return "Pessoa bloqueada"
            Case "MSG_Saida_Neg" : Return "Saída negada"
            Case "MSG_Saldo_Indisp" : Return "Saldo indisponível"
            Case "MSG_Senha_Incorreta" : Return "Senha incorreta"
            Case "MSG_Consultar_Finan" : Return "Consultar Financeiro"
            Case "MSG_Pessoa_Deslig" : Return "Pessoa desligada"
            Case "MSG_Interv_curto" : Return "Intervalo curto"
            Case "MSG_Tempo_esgotado" : Return "Tempo esgotado"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' lstEQUIPAMENTOS gets every equipment with on_line set, and arrCONFIGS one entry per
    ''' equipment in the same order.
    ''' </summary>
    Private Sub CarregaEquipamentosOnline()
        Dim objCONSULTA As New Consultas(minhaSESSAO)
        Dim objEQP As New Equipamentos(minhaSESSAO)

        lstEQUIPAMENTOS = New List(Of stuEQUIPAMENTO)

        ' Rows are ordered by id, so lstEQUIPAMENTOS is in ascending ID order. An id that
        ' LocalizarEquipamento cannot find is skipped, so list positions need not match query
        ' rows.
        Using dtEQP As DataTable = objCONSULTA.RetornaTabela("select id from equipamentos where on_line = " & objCONSULTA.BooleanSQL(True) & " order by id", 0, False)
            For Each drEQP As DataRow In dtEQP.Rows
                Dim stuEQP As stuEQUIPAMENTO = Nothing
                If objEQP.LocalizarEquipamento(CInt(drEQP("id")), stuEQP) Then
                    lstEQUIPAMENTOS.Add(stuEQP)
                End If
            Next
        End Using

        ' With no equipment, the upper bound is -1, which gives an empty array, and the loop below
        ' does nothing.
        ReDim arrCONFIGS(lstEQUIPAMENTOS.Count - 1)
        For i As Integer = 0 To arrCONFIGS.Length - 1
            ' No card in the 7x kernel
            arrCONFIGS(i).H7xIndice = -1
        Next
    End Sub

    ''' <summary>
    ''' Starts the equipment at this position through the object of its brand. Inicial is True
    ''' while Iniciar(0) loads everything; the brands whose one object serves several equipments
    ''' (Topdata, Trix, Galnelia) only receive the equipment then and are started afterwards.
    ''' </summary>
    Private Function IniciaEquipamento(ByVal indice As Integer, ByVal Inicial As Boolean) As Boolean
        Dim stuEQP As stuEQUIPAMENTO = lstEQUIPAMENTOS(indice)
        Dim objLISTA As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        ' Brand comparisons below use ToUpper, except "Henry", which must match exactly.
        Dim marca As String = objLISTA.RetornaMarca(stuEQP.Tipo, False, False)

        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Inicia", False, False) & " - " & minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & stuEQP.ID.ToString("00000"))

        ' Conectado is reset on every start or restart. Status handlers such as mKernel_OnStatus
        ' and objMCANET_MudouEstadoOnline set it again later.
        arrCONFIGS(indice).Conectado = False
        arrCONFIGS(indice).TentouConectar = True

        ' HenryClock fails this test and matches no other brand, so it reaches the final Else and
        ' returns False. A Henry equipment that is not Primme and has a VersaoEpron other than 6
        ' or 7 returns True without starting anything.
        If marca = "Henry" And stuEQP.Tipo <> Comum.Equipamentos.Equipamento.HenryClock Then
            If stuEQP.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                ' Handlers are attached before IniciaOnline, so events raised during the start are
                ' received.
                Dim objP As New HenryPrimmeAcesso(minhaSESSAO)
                AddHandler objP.RegistroOnline, AddressOf objPRIMME_RegistroOnline
                AddHandler objP.EventoOnline, AddressOf objPRIMME_EventoOnline
                AddHandler objP.MudouEstadoOnline, AddressOf objPRIMME_MudouEstadoOnline
                AddHandler objP.ExistemRegistrosOffline, AddressOf objPRIMME_ExistemRegistrosOffline
                AddHandler objP.GerouException, AddressOf objPRIMME_GerouException
                objPRIMME.Add(objP)
                objP.IniciaOnline(stuEQP)
            ElseIf stuEQP.VersaoEpron = 7 Then
                ' 7x equipment goes through the shared kernel, and its result becomes this
                ' function's result.
                Return IniciaHenry7x(indice)
            ElseIf stuEQP.VersaoEpron = 6 Then
                Dim objH As New Henry6x(minhaSESSAO)
                AddHandler objH.RegistroOnline, AddressOf objHENRY6x_RegistroOnline
                AddHandler objH.ExistemRegistrosOff, AddressOf objHENRY6x_ExistemRegistrosOff
                AddHandler objH.MudouEstado, AddressOf objHENRY6x_MudouEstado
                AddHandler objH.GirouBraço, AddressOf objHENRY6x_GirouBraco
                objHENRY6x.Add(objH)
                objH.IniciarPoolingOnline(stuEQP)
            End If
        ElseIf marca.ToUpper = "TOPDATA" Then
            ' One Inner object serves every Topdata equipment. The full start inserts each one
            ' here, and Iniciar starts the object once afterwards. A single restart only resumes
            ' the ID with DespausarComunicacao.
            If Inicial Then
                If objTOPDATA Is Nothing Then objTOPDATA = New Inner(minhaSESSAO)
                objTOPDATA.InsereInnerOnline(stuEQP)
            Else
                objTOPDATA.DespausarComunicacao(stuEQP.ID)
            End If
        ElseIf marca.ToUpper = "DIGICON" Then
            Dim objD As New DigiconMCANet(minhaSESSAO)
            AddHandler objD.RegistroOnline, AddressOf objMCANET_RegistroOnline
            AddHandler objD.SensorGiroCatraca, AddressOf objMCANET_SensorGiroCatraca
            AddHandler objD.MudouEstadoOnline, AddressOf objMCANET_MudouEstadoOnline
            AddHandler objD.GerouException, AddressOf objMCANET_GerouException
            AddHandler objD.LogComunicacao, AddressOf objMCANET_LogComunicacao
            AddHandler objD.ReceberRegistrosOff, AddressOf objMCANET_ReceberRegistrosOff
            objMCANET.Add(objD)
            objD.LigaOnline(stuEQP)
        ElseIf marca.ToUpper = "TECNIBRA" Then
            Dim objT As New TecnibraTCAIHM(minhaSESSAO)
            AddHandler objT.ErroOcorrido, AddressOf objTEC_Erro
            AddHandler objT.MudouEstadoComunicacao, AddressOf objTEC_MudouEstadoComunicacao
            AddHandler objT.HouveReconexao, AddressOf objTEC_HouveReconexao
            AddHandler objT.GirouBraco, AddressOf objTEC_Girou
            AddHandler objT.DepositouCartaoCofre, AddressOf objTEC_DepositouCartao
            objT.InformaEquipamento(stuEQP)
            ' A Config of Nothing is parsed as "". This method only sets bioOnlineTecnibraIHM and
            ' never clears it.
            objT.ParametrosConfiguracao = TecnibraTCAIHM.RetornaConfig(If(stuEQP.Config, ""))
            objTEC.Add(objT)
            If objT.ParametrosConfiguracao.BiometriaOnline <> TecnibraTCAIHM.tBiometriaOnline.Desativada Then
                bioOnlineTecnibraIHM = True
            End If
            ' Tecnibra returns the result of Conectar, so a failed connection makes Iniciar return
            ' False. The other started brands return True.
            Return objT.Conectar()
        ElseIf marca.ToUpper = "TRIX" Then
            If objTRIX Is Nothing Then objTRIX = New TrixXTM(minhaSESSAO)
            ' On a restart, the shared Trix object receives the equipment again before
            ' IniciarOnline runs.
            objTRIX.AdicionaEquipamento(stuEQP)
            If Not Inicial Then objTRIX.IniciarOnline()
        ElseIf marca.ToUpper = "IR/Schlage".ToUpper Then
            Dim objI As New IRHandKey(minhaSESSAO)
            AddHandler objI.RegistroOn, AddressOf objIR_RegistroOn
            objIR.Add(objI)
            objI.IniciarPooling(stuEQP)
        ElseIf marca.ToUpper = "MAXTEL" Then
            Dim objM As New MaxtelUTRM(minhaSESSAO)
            AddHandler objM.RegistroOn, AddressOf objMAXTEL_RegistroOn
            objMAXTEL.Add(objM)
            objM.IniciarOnline(stuEQP)
        ElseIf marca.ToUpper = "PROVEU" Then
            ' One Proveu object is created on first use. LigaOnline runs for each equipment
            ' whatever the value of Inicial.
            If objPROVEU Is Nothing Then objPROVEU = New ProveuAcesso(minhaSESSAO)
            objPROVEU.LigaOnline(stuEQP)
        ElseIf marca.ToUpper = "GALNELIA" Then
            If objSECBIO Is Nothing Then objSECBIO = New BiometriaGalnelia(minhaSESSAO)
            objSECBIO.AdicionarEquipamentoOnline(stuEQP)
            If Not Inicial Then objSECBIO.IniciarOnline()
        Else
            ' Brand without online communication
            arrCONFIGS(indice).TentouConectar = False
            ' An unhandled brand, including HenryClock, returns False, which makes Iniciar(0)
            ' return False too.
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Adds the equipment's card to the 7x kernel in online mode; the kernel is created with the
    ''' first 7x equipment.
    ''' </summary>
    Private Function IniciaHenry7x(ByVal indice As Integer) As Boolean
        Dim stuEQP As stuEQUIPAMENTO = lstEQUIPAMENTOS(indice)
        Dim objH7 As New Henry7x(minhaSESSAO)
        ' Any Velocidade other than 19200, 57600 or 115200 keeps 9600.
        Dim Velocidade As Kernel7x.SVelocidade = Kernel7x.SVelocidade.cv9600
        Dim modo As Kernel7x.SModoComunicacao = Kernel7x.SModoComunicacao.mcOnline
        Dim H7xIndice As Integer = -1

        ' The config is parsed first because the card calls below read .PortaTCPIP and .Serial485
        ' from it.
        arrCONFIGS(indice).H7xConfig = objH7.RetornaConfigEquipamento(stuEQP.Config)

        ' One kernel serves all 7x equipment. The OnStatus handler is attached only once, when the
        ' kernel is created.
        If mKernel Is Nothing Then
            mKernel = New Kernel7x.AlternativoClass()
            AddHandler mKernel.OnStatus, AddressOf mKernel_OnStatus
        End If

        Select Case stuEQP.Velocidade
            Case 19200 : Velocidade = Kernel7x.SVelocidade.cv19200
            Case 57600 : Velocidade = Kernel7x.SVelocidade.cv57600
            Case 115200 : Velocidade = Kernel7x.SVelocidade.cv115200
        End Select

        With arrCONFIGS(indice).H7xConfig
            Select Case stuEQP.TipoComunicacao
                Case TipoComunicacao.TcpIP
                    ' The kernel returns the card index. It is stored below and later matched
                    ' against kernel thread indexes to find this equipment's position.
                    H7xIndice = mKernel.AdicionaCardTcpIp(stuEQP.IP, "", .PortaTCPIP, stuEQP.Catraca, modo)
                Case TipoComunicacao.Serial
                    If .Serial485 Then
                        ' CByte throws for a code outside 0–255. The port name is built from the
                        ' number, for example 3 gives "COM3".
                        H7xIndice = mKernel.AdicionaCardSerial485(CByte(stuEQP.Codigo), "COM" & CInt(stuEQP.PortaCOM).ToString, Velocidade, stuEQP.Catraca, modo)
                    Else
                        H7xIndice = mKernel.AdicionaCardSerial(CByte(stuEQP.Codigo), "COM" & CInt(stuEQP.PortaCOM).ToString, Velocidade, stuEQP.Catraca, modo)
                    End If
                Case TipoComunicacao.USB
                    ' A communication type not listed here leaves H7xIndice at -1, so the check
                    ' below returns False.
                    H7xIndice = mKernel.AdicionaCardUsb(stuEQP.Catraca)
                Case TipoComunicacao.GPRS
                    H7xIndice = mKernel.AdicionaCardGPRS(stuEQP.Catraca, .PortaTCPIP, modo)
            End Select

            arrCONFIGS(indice).H7xIndice = H7xIndice
            ' The negative index is still stored, so this equipment matches no kernel thread
            ' index.
            If H7xIndice < 0 Then Return False

            mKernel.SetConectado(H7xIndice, True)
            ' bioOnlineHenry7x becomes True once any 7x card with BiometriaOnline has been added.
            If .BiometriaOnline Then bioOnlineHenry7x = True
        End With

        Return True
    End Function

    ''' <summary>
    ''' Connects the controller boards of equips_especiais: tipo 1 Henry P controller, tipo 2
    ''' Commbox MIO.
    ''' </summary>
    Private Sub IniciaEquipamentosEspeciais()
        Dim objCONSULTA As New Consultas(minhaSESSAO)
        Dim objESP As New EquipamentosEspeciais(minhaSESSAO)
        Dim lstPLACAS As New List(Of HenryPControladora)
        Dim lstMIO As New List(Of CommboxMIO)

        ' Rows that LocalizarEquipEsp cannot find are skipped, and any tipo other than 1 or 2 is
        ' ignored.
        Using dtESP As DataTable = objCONSULTA.RetornaTabela("select id from equips_especiais order by id", 0, False)
            For Each drESP As DataRow In dtESP.Rows
                Dim stuESP As EquipamentosEspeciais.stuEQUIPESP = Nothing
                If Not objESP.LocalizarEquipEsp(CInt(drESP("id")), stuESP) Then Continue For

                If stuESP.Tipo = 1 Then
                    Dim objPLACA As New HenryPControladora()
                    objPLACA.IPRemoto = stuESP.IP
                    objPLACA.IDEquipEspecial = stuESP.ID
                    objPLACA.ConfigPlaca = objPLACA.RetornaEstruturaConfig(stuESP.Config)
                    AddHandler objPLACA.MudouEstadoSensor, AddressOf mHPlaca_MudouEstadoSensor
                    ' Conectar runs after the IP, config and handler are set, so the first sensor
                    ' events already reach the handler.
                    objPLACA.Conectar()
                    lstPLACAS.Add(objPLACA)
                ElseIf stuESP.Tipo = 2 Then
                    Dim objMIO As New CommboxMIO()
                    ' Val reads the leading number of Codigo, and text with no leading number
                    ' gives 0.
                    objMIO.DadosEquipamento = New CommboxMIO.stuEquipamento With {.ID = CInt(Val(stuESP.Codigo)), .IDEquipEspecial = stuESP.ID, .IP = stuESP.IP}
                    objMIO.ConfigPlaca = objMIO.RetornaEstruturaConfig(stuESP.Config)
                    AddHandler objMIO.MudouEstadoSensor, AddressOf mMIOSeries_MudouEstadoSensor
                    objMIO.Conectar()
                    lstMIO.Add(objMIO)
                End If
            Next
        End Using

        ' Each array is replaced only when at least one board of that type was found. Otherwise
        ' the earlier mHPlaca or mMIOSeries stays as it was.
        If lstPLACAS.Count > 0 Then mHPlaca = lstPLACAS.ToArray()
        If lstMIO.Count > 0 Then mMIOSeries = lstMIO.ToArray()
    End Sub

    ''' <summary>
    ''' Hosts this instance as the IWCFServicoOnline service over net.tcp at config
    ''' IPServidorOnline ("ip:porta"), with the binding the clients use, and records
    ''' ServidorOnline_Ativo. Without a port in the config no service is hosted.
    ''' </summary>
    Private Sub IniciaServicoWCF()
        Dim ip As String = ""
        Dim porta As String = ""

        ' RetornaIPePortaServidorOnline fills ip and porta by reference.
        Comum.modPUBLICO.RetornaIPePortaServidorOnline(ip, porta, minhaSESSAO)
        If String.IsNullOrEmpty(porta) Then
            ' Instead of skipping the host, a missing port throws. The message shows the config
            ' name and the ip value that was read, and the exception reaches the Catch in Iniciar.
            Throw New Exception(Comum.modPUBLICO.CONFIG_IPServidorOnline & " = """ & ip & """: ip:porta")
        End If

        ' 1048576 is 1024 × 1024. The same value limits the buffer, the message size and array
        ' lengths.
        Dim binding As New NetTcpBinding()
        With binding
            .Security.Mode = SecurityMode.None
            .ReceiveTimeout = New TimeSpan(0, 1, 0)
            .SendTimeout = New TimeSpan(0, 1, 0)
            .MaxBufferSize = 1048576
            .MaxReceivedMessageSize = .MaxBufferSize
            .ReaderQuotas.MaxArrayLength = .MaxBufferSize
        End With

        ' Passing Me sends every service call to this same ComunicacaoOnline instance.
        mSERVICE_HOST = New ServiceHost(Me)
        mSERVICE_HOST.AddServiceEndpoint(GetType(IWCFServicoOnline), binding, "net.tcp://" & ip & ":" & porta)

        ' Under Mono, ServiceHost.Open leaves a TransactionScope current on the thread that opens
        ' it, and the database connections opened later on that thread enlist in it and are never
        ' committed; so the host is opened on a thread of its own.
        Dim erroABERTURA As Exception = Nothing
        Dim thrABRE As New System.Threading.Thread(Sub()
                                                       Try
                                                           mSERVICE_HOST.Open()
                                                       Catch ex As Exception
                                                           erroABERTURA = ex
                                                       End Try
                                                   End Sub)
        thrABRE.Start()
        ' Join makes the caller wait until Open finishes. Any exception captured on the other
        ' thread is then thrown here on the caller's thread.
        thrABRE.Join()
        If erroABERTURA IsNot Nothing Then Throw erroABERTURA

        ' ServidorOnline_Ativo is saved only after Open has succeeded.
        minhaSESSAO.SalvarConfig(Comum.modPUBLICO.CONFIG_ServidorOnline_Ativo, "True")
    End Sub

#End Region

#Region "Apoio"

    ''' <summary>
    ''' Thread of BeginCapturarUmaDigital: captures and hands the result to the client's callback.
    ''' </summary>
    Private Sub Capturar_UmaDigitalAsyncTh(ByVal tipoScanner As ScannersDigitais.TiposBiometrias, ByVal templateComparar() As Byte, ByVal callback As AsyncCallback, ByVal servidor As ComunicacaoOnline)
        ' If the capture throws, resultado keeps its default ResultadoCaptura. The callback still
        ' runs with it whenever one was given.
        Dim resultado As New ResultadoCapturarDigitalAsync
        Try
            ' The capture runs on the servidor argument, not on Me.
            resultado.ResultadoCaptura = servidor.CapturarUmaDigital(tipoScanner, templateComparar)
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
        If callback IsNot Nothing Then callback(resultado)
    End Sub

    ''' <summary>
    ''' Thread started by an allowed access when automatic printing is on: prints the person's next
    ''' training sheet as configured (type and printer).
    ''' </summary>
    Private Sub ImprimirFichaTreino(ByVal PessoaID As Object)
        ' PessoaID arrives as an Object thread parameter and is converted with CInt. Any error,
        ' including a failed conversion, is raised through GerouException instead of ending the
        ' thread with an exception.
        Try
            Dim objREL As New Relatorios(minhaSESSAO)
            objREL.ImprimirFichaTreino(stCONFIGIMPRESSAO.Impressao, True, 0, stCONFIGIMPRESSAO.NomeImpressora, 1, CInt(PessoaID))
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
    End Sub

#End Region

End Class
