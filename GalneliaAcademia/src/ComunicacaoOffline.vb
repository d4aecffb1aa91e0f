Imports Galnelia.Comum
Imports System.Text
Imports Galnelia.Comum.Henry7xFuncoes
Imports Galnelia.DBA
Imports System.Data
Imports System.Drawing.Imaging
Imports System.IO
Imports System.ServiceModel
Imports Galnelia.Comum.ScannersDigitais

''' <summary>
''' Runs offline operations against access-control equipment: setting the clock, sending people and
''' schedules, collecting stored records, sending and reading configuration, and listing, reading,
''' sending and deleting fingerprint templates. Each operation picks a driver from the brand string
''' that RetornaMarca returns for the equipment's Tipo. Unless called with ComunicandoServidor, each
''' device operation looks up the equipment, takes the MarcaComunicando flag and pauses its online
''' link through the net.tcp service. It then does the work and finally resumes the link and
''' releases the flag. All operations except the two configuration ones can instead forward the
''' whole call to that service. Collected records flow into ProcessaRegistrosOffline, while generic
''' model equipment exchanges fixed-width text files with an external program, and driver events are
''' relayed through MensagemEquipamento.
''' </summary>
Public Class ComunicacaoOffline
    Implements IDisposable

    ''' <summary>
    ''' Raised with status text. The private handlers at the end of the class relay each driver's
    ''' Mensagem event through it, and RecebeRegistros raises it directly with the record count on
    ''' the objIHM path.
    ''' </summary>
    Public Event MensagemEquipamento(ByVal Texto As String)
    ''' <summary>
    ''' Raised once per record by ProcessaRegistrosOffline with a 1-based step and the list size, so
    ''' a list of 40 records reports steps 1 through 40, each with Total 40.
    ''' </summary>
    Public Event Processo(ByVal Passo As Long, ByVal Total As Long, ByVal Mensagem As String)

    ''' <summary>
    ''' Optional live driver instances a caller can assign. When set, the dispatch methods reuse
    ''' them instead of constructing new drivers and set a flag on them marking the offline use.
    ''' Dispose only clears these references.
    ''' </summary>
    Public objTOPDATA_ONLINE As Inner
    Public objHENRY7X_ONLINE As Henry7x
    Public objPROVEU_ONLINE As ProveuAcesso

    ''' <summary>
    ''' Drivers are held in WithEvents fields so their Mensagem event reaches a handler below while
    ''' a call runs. Setting a field to Nothing afterwards detaches that handler. objHENRY7x and
    ''' objANVIZ are created only when Nothing and are otherwise kept between calls. objIR and
    ''' objMAXTEL have no Mensagem handler in this class.
    ''' </summary>
    Private WithEvents objHENRY7x As Henry7x
    Private WithEvents objTOPDATA As Inner
    Private WithEvents objMCANET As DigiconMCANet
    Private WithEvents objIHM As TecnibraTCAIHM
    Private WithEvents objSF As HenrySF
    Private WithEvents objTRIX As TrixXTM
    Private WithEvents objIR As IRHandKey
    Private WithEvents objMAXTEL As MaxtelUTRM
    Private WithEvents objHENRY6x As Henry6x
    Private WithEvents objAC2100 As VirdiAC2100
    Private WithEvents objPRIMME As HenryPrimmeAcesso
    Private WithEvents objPROVEU As ProveuAcesso
    Private WithEvents objANVIZ As Anviz

    ''' <summary>
    ''' Passed to every helper and driver; supplies translations, configuration values and the
    ''' application path.
    ''' </summary>
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' When True, EnviaComandoDescontectar and EnviaComandoConectar return False without contacting
    ''' the service, so operations leave the equipment's online session as it is.
    ''' </summary>
    Private mNAO_ALTERAR_ONLINE As Boolean

    ''' <summary>
    ''' Returned in MensagemErro whenever MarcaComunicando refuses the flag; built once in the
    ''' constructor from two translated fragments joined by a space.
    ''' </summary>
    Public MSG_JA_COMUNICANDO As String

    Private ip_servidor As String = ""
    Private porta As String = ""

    Public Sub New(ByRef SessaoAtual As Comum.Sessao)
        minhaSESSAO = SessaoAtual
        ' Both fields are passed here by reference. They are the only inputs to the endpoint
        ' address that the forwarding code and the pause and resume requests build later.
        Galnelia.Comum.modPUBLICO.RetornaIPePortaServidorOnline(ip_servidor, porta, minhaSESSAO)

        MSG_JA_COMUNICANDO = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
        MSG_JA_COMUNICANDO &= " "
        MSG_JA_COMUNICANDO &= minhaSESSAO.TraduzPalavra("neste momento pois outro usuário está utilizando ele")
    End Sub

    ''' <summary>
    ''' Sets mNAO_ALTERAR_ONLINE. Call it before an operation to keep that operation from pausing
    ''' and resuming the equipment's online session.
    ''' </summary>
    Public Sub NaoAlterarComunicacaoOnline(ByVal status As Boolean)
        mNAO_ALTERAR_ONLINE = status
    End Sub

    ''' <summary>
    ''' Sends the current clock to one equipment. With ComunicandoServidor False it takes the
    ''' per-equipment flag, returning MSG_JA_COMUNICANDO if the flag is refused, and pauses the
    ''' online link; at the end it resumes the link and clears the flag. With ComunicandoServidor
    ''' True those steps are skipped and the device is always driven locally, even when
    ''' ComunicarServidor is set.
    ''' </summary>
    Public Function EnviarDataHora(ByVal IDEquipamento As Integer, Optional ByVal ComunicandoServidor As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim objEquip As New Equipamentos(minhaSESSAO)
        Dim stEQUIP As New Equipamentos.stuEQUIPAMENTO

        Dim achouMarca As ListaEquipamentosDisponiveis
        ' Starts as an empty response with no error set; a brand that matches no Case below is
        ' returned in this state.
        Dim stRESP As New stuRESPOSTA_OFFLINE

        ' RetornaMarca maps the numeric Tipo to a brand string, which the Select below upper-cases
        ' before matching it against the Case labels.
        achouMarca = New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        objEquip.LocalizarEquipamento(IDEquipamento, stEQUIP)

        If Not ComunicandoServidor Then
            ' MarcaComunicando(id, True) acts as a lock. A False result means another session
            ' holds it, so the method returns before touching the device and without clearing a
            ' flag it does not own.
            If Not objEquip.MarcaComunicando(IDEquipamento, True) Then
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = MSG_JA_COMUNICANDO
                Return stRESP
            End If

            ' An equipment that is online is paused through the service so the offline exchange
            ' does not compete with the live session; the matching EnviaComandoConectar call runs
            ' after the work.
            If stEQUIP.Online Then
                EnviaComandoDescontectar(stEQUIP.ID)
            End If
        End If

        ' Equipment marked ComunicarServidor is served by the remote service instead of a local
        ' driver, but only when this call did not itself come in with ComunicandoServidor set.
        If stEQUIP.ComunicarServidor And Not ComunicandoServidor Then
            Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
            Try
                Dim objProxy As IWCFServicoOnline, enderecoNetTcp As NetTcpBinding = New NetTcpBinding
                ' Binding for forwarded calls: no transport security, a 3-second open timeout, and
                ' unlimited send and receive timeouts, so the call waits as long as the
                ' service-side operation takes.
                enderecoNetTcp.Security.Mode = System.ServiceModel.SecurityMode.None
                enderecoNetTcp.OpenTimeout = New TimeSpan(0, 0, 3)
                enderecoNetTcp.SendTimeout = TimeSpan.MaxValue
                enderecoNetTcp.ReceiveTimeout = TimeSpan.MaxValue

                channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
                objProxy = channelFac.CreateChannel()
                ' The service's response replaces stRESP unchanged; Close releases the factory
                ' after a successful call.
                stRESP = objProxy.EnviarDataHora(IDEquipamento)
                channelFac.Close()

            Catch exPnf As EndpointNotFoundException
                If channelFac IsNot Nothing Then channelFac.Abort()
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o servidor")
            Catch ex As Exception
                If channelFac IsNot Nothing Then channelFac.Abort()
                Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao conectar com o servidor")
            End Try
        Else
            Select Case achouMarca.RetornaMarca(stEQUIP.Tipo, , True).ToUpper
                Case "HENRY"
                    ' Within this brand case the device class is chosen in order: the HenryClock
                    ' type, then the Galnelia_Primme type, then VersaoEpron 6. Anything else goes
                    ' to objHENRY7x.
                    If stEQUIP.Tipo = Comum.Equipamentos.Equipamento.HenryClock Then
                        objSF = New HenrySF(minhaSESSAO)
                        stRESP = objSF.EnviaDataHora(stEQUIP)
                        objSF = Nothing
                    ElseIf stEQUIP.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                        objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                        stRESP = objPRIMME.EnviaDataHora(stEQUIP)
                        objPRIMME = Nothing
                    ElseIf stEQUIP.VersaoEpron = 6 Then
                        objHENRY6x = New Henry6x(minhaSESSAO)
                        stRESP = objHENRY6x.EnviaDataHora(stEQUIP)
                        objHENRY6x = Nothing
                    Else
                        ' A live instance handed in through objHENRY7X_ONLINE is reused and
                        ' flagged ComunicandoServidor. objHENRY7x is not cleared afterwards, so
                        ' that instance stays in the field for later calls.
                        If objHENRY7X_ONLINE IsNot Nothing Then
                            objHENRY7x = objHENRY7X_ONLINE
                            objHENRY7x.ComunicandoServidor = True
                        End If

                        ' When no live instance was handed in, the field keeps whatever a previous
                        ' call left there and creates a driver only if it is empty.
                        If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)
                        stRESP = objHENRY7x.EnviaDataHora(stEQUIP)
                    End If

                Case "TOPDATA"
                    ' Reuses objTOPDATA_ONLINE when provided, otherwise builds a fresh Inner. The
                    ' field is cleared after the call either way, which only drops this class's
                    ' reference.
                    If objTOPDATA_ONLINE IsNot Nothing Then
                        objTOPDATA = objTOPDATA_ONLINE
                    Else
                        objTOPDATA = New Inner(minhaSESSAO)
                    End If
                    stRESP = objTOPDATA.EnviaDataHora(stEQUIP)
                    objTOPDATA = Nothing

                Case "DIGICON"
                    objMCANET = New DigiconMCANet(minhaSESSAO)
                    stRESP = objMCANET.EnviaDataHora(stEQUIP)
                    objMCANET = Nothing

                Case "TECNIBRA"
                    objIHM = New TecnibraTCAIHM(minhaSESSAO)
                    ' This driver needs the equipment informed and an explicit Conectar and
                    ' Desconectar around the call. Its send returns a Boolean, so only the error
                    ' fields of stRESP are filled, and only on failure.
                    objIHM.InformaEquipamento(stEQUIP)
                    objIHM.Conectar()
                    If Not objIHM.EnviarDataHora Then

                        stRESP.ErroComunicacao = True
                        stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                    End If

                    objIHM.Desconectar()

                Case "TRIX"
                    objTRIX = New TrixXTM(minhaSESSAO)
                    objTRIX.AdicionaEquipamento(stEQUIP)
                    stRESP = objTRIX.EnviaDataHora(stEQUIP)
                    objTRIX = Nothing

                ' "IR/Schlage".ToUpper is compared with the already upper-cased brand, so matching
                ' ignores case; this driver is disposed after each use.
                Case "IR/Schlage".ToUpper
                    objIR = New IRHandKey(minhaSESSAO)
                    stRESP = objIR.EnviaDataHora(stEQUIP)
                    objIR.Dispose()
                    objIR = Nothing

                Case "MAXTEL"
                    objMAXTEL = New MaxtelUTRM(minhaSESSAO)
                    stRESP = objMAXTEL.EnviaDataHora(stEQUIP)
                    objMAXTEL = Nothing

                Case "PROVEU"
                    ' A live objPROVEU_ONLINE is reused and its ComunicandoOffineDuranteOnline
                    ' flag is set. This class never sets that flag back to False. Desconectar runs
                    ' after the call in both cases.
                    If objPROVEU_ONLINE IsNot Nothing Then
                        objPROVEU = objPROVEU_ONLINE
                        objPROVEU_ONLINE.ComunicandoOffineDuranteOnline = True
                    Else
                        objPROVEU = New ProveuAcesso(minhaSESSAO)
                    End If
                    stRESP = objPROVEU.EnviaDataHora(stEQUIP)
                    objPROVEU.Desconectar()

                Case "ANVIZ"
                    ' Created once and kept, so later calls reuse the same instance until Dispose
                    ' clears the field.
                    If objANVIZ Is Nothing Then objANVIZ = New Anviz(minhaSESSAO)
                    stRESP = objANVIZ.EnviaDataHora(stEQUIP)

            End Select
        End If

        ' Cleanup mirrors the start: it resumes the online link if the equipment is online, then
        ' releases the flag. Every branch above, including the service error paths, falls through
        ' to here; only the refused-flag return skips it.
        If Not ComunicandoServidor Then
            If stEQUIP.Online Then
                EnviaComandoConectar(stEQUIP.ID)
            End If
            objEquip.MarcaComunicando(IDEquipamento, False)
        End If

        Return stRESP

    End Function

    ''' <summary>
    ''' Sends people and their schedules to one equipment, using the same lock, pause,
    ''' forward-or-local and cleanup frame as EnviarDataHora. In several brand cases, including the
    ''' MODELO path, only SomenteSemDigital and IgnorarBloqueados reach the driver, so
    ''' SomenteMasters has no effect there.
    ''' </summary>
    Public Function EnviarPessoas(ByVal IDEquipamento As Integer, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean, Optional ByVal ComunicandoServidor As Boolean = False, Optional ByVal SomenteMasters As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim objEquip As New Equipamentos(minhaSESSAO)
        Dim stEQUIP As New Equipamentos.stuEQUIPAMENTO

        Dim achouMarca As ListaEquipamentosDisponiveis
        Dim stRESP As New stuRESPOSTA_OFFLINE

        achouMarca = New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        objEquip.LocalizarEquipamento(IDEquipamento, stEQUIP)

        If Not ComunicandoServidor Then
            If Not objEquip.MarcaComunicando(IDEquipamento, True) Then
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = MSG_JA_COMUNICANDO
                Return stRESP
            End If

            If stEQUIP.Online Then
                EnviaComandoDescontectar(stEQUIP.ID)
            End If
        End If

        If stEQUIP.ComunicarServidor And Not ComunicandoServidor Then
            Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
            Try
                Dim objProxy As IWCFServicoOnline, enderecoNetTcp As NetTcpBinding = New NetTcpBinding
                enderecoNetTcp.Security.Mode = System.ServiceModel.SecurityMode.None
                enderecoNetTcp.OpenTimeout = New TimeSpan(0, 0, 3)
                enderecoNetTcp.SendTimeout = TimeSpan.MaxValue
                enderecoNetTcp.ReceiveTimeout = TimeSpan.MaxValue
                channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
                objProxy = channelFac.CreateChannel()
                ' All four filter flags travel to the service unchanged; the service applies them
                ' itself.
                stRESP = objProxy.EnviarPessoas(IDEquipamento, SomenteSemDigital, IgnorarBloqueados, SomenteMasters)
                channelFac.Close()
            Catch exPnf As EndpointNotFoundException
                If channelFac IsNot Nothing Then channelFac.Abort()
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o servidor")
            Catch ex As Exception
                If channelFac IsNot Nothing Then channelFac.Abort()
                Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao conectar com o servidor")
            End Try
        Else
            ' This Select has no case for the HenryClock type or for some brands handled in
            ' EnviarDataHora; such equipment falls to the VersaoEpron test or matches nothing and
            ' returns an empty response.
            Select Case achouMarca.RetornaMarca(stEQUIP.Tipo, , True).ToUpper
                Case "HENRY"
                    If stEQUIP.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                        objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                        stRESP = objPRIMME.EnviarPessoasHorarios(stEQUIP, SomenteSemDigital, IgnorarBloqueados, SomenteMasters)
                        objPRIMME = Nothing
                    ElseIf stEQUIP.VersaoEpron = 6 Then
                        objHENRY6x = New Henry6x(minhaSESSAO)
                        stRESP = objHENRY6x.EnviaListaAcesso(stEQUIP, SomenteSemDigital, IgnorarBloqueados, SomenteMasters)
                        objHENRY6x = Nothing
                    Else
                        If objHENRY7X_ONLINE IsNot Nothing Then
                            objHENRY7x = objHENRY7X_ONLINE
                            objHENRY7x.ComunicandoServidor = True
                        End If

                        If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)
                        stRESP = objHENRY7x.EnviarPessoasHorarios(stEQUIP, SomenteSemDigital, IgnorarBloqueados, SomenteMasters)
                    End If

                Case "TOPDATA"
                    If objTOPDATA_ONLINE IsNot Nothing Then
                        objTOPDATA = objTOPDATA_ONLINE
                    Else
                        objTOPDATA = New Inner(minhaSESSAO)
                    End If
                    stRESP = objTOPDATA.EnviaPessoasHorarios(stEQUIP, SomenteSemDigital, IgnorarBloqueados)
                    objTOPDATA = Nothing

                ' Generic model equipment goes through EnviaDadosModelo, which writes export files
                ' and runs the model's send program.
                Case "MODELO"
                    stRESP = EnviaDadosModelo(stEQUIP, SomenteSemDigital, IgnorarBloqueados)

                Case "TRIX"
                    ' objTRIX is not cleared after this call, so the instance and its event
                    ' handler stay attached until the next assignment or Dispose.
                    objTRIX = New TrixXTM(minhaSESSAO)
                    stRESP = objTRIX.EnviarPessoasHorarios(stEQUIP, SomenteSemDigital, IgnorarBloqueados)

                Case "MAXTEL"
                    objMAXTEL = New MaxtelUTRM(minhaSESSAO)
                    stRESP = objMAXTEL.EnviaPessoasHorarios(stEQUIP, SomenteSemDigital, IgnorarBloqueados)
                    objMAXTEL = Nothing

                Case "DIGICON"
                    objMCANET = New DigiconMCANet(minhaSESSAO)
                    stRESP = objMCANET.EnviarPessoasHorarios(stEQUIP, SomenteSemDigital, IgnorarBloqueados)
                    objMCANET = Nothing

                Case "VIRDI"
                    objAC2100 = New VirdiAC2100(minhaSESSAO)
                    stRESP = objAC2100.EnviaPessoasHorarios(stEQUIP, SomenteSemDigital, IgnorarBloqueados)
                    objAC2100 = Nothing

                Case "PROVEU"
                    If objPROVEU_ONLINE IsNot Nothing Then
                        objPROVEU = objPROVEU_ONLINE
                        objPROVEU_ONLINE.ComunicandoOffineDuranteOnline = True
                    Else
                        objPROVEU = New ProveuAcesso(minhaSESSAO)
                    End If
                    ' This driver's method also receives SomenteMasters; Desconectar then runs
                    ' whether or not a live instance was reused.
                    stRESP = objPROVEU.EnviarPessoasConfiguracoes(stEQUIP, SomenteSemDigital, IgnorarBloqueados, SomenteMasters)
                    objPROVEU.Desconectar()

                Case "ANVIZ"
                    If objANVIZ Is Nothing Then objANVIZ = New Anviz(minhaSESSAO)
                    stRESP = objANVIZ.EnviarPessoas(stEQUIP, SomenteSemDigital, IgnorarBloqueados)

            End Select
        End If

        If Not ComunicandoServidor Then
            If stEQUIP.Online Then
                EnviaComandoConectar(stEQUIP.ID)
            End If
            objEquip.MarcaComunicando(IDEquipamento, False)
        End If
        Return stRESP
    End Function

    ''' <summary>
    ''' Collects the records stored on one equipment and imports them through
    ''' ProcessaRegistrosOffline, using the shared lock, pause, forward-or-local and cleanup frame.
    ''' Rejected records are added to dtREJEITADOS, which the caller can read back through the ByRef
    ''' argument.
    ''' </summary>
    Public Function RecebeRegistros(ByVal IDEquipamento As Integer, Optional ByRef dtREJEITADOS As DataTableRejeitados = Nothing, Optional ByVal ComunicandoServidor As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim objEquip As New Equipamentos(minhaSESSAO)
        Dim stEQUIP As New Equipamentos.stuEQUIPAMENTO

        Dim achouMarca As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        Dim stRESP As New stuRESPOSTA_OFFLINE

        ' A table is always created when the caller passes none, so every import below records its
        ' rejections.
        If dtREJEITADOS Is Nothing Then dtREJEITADOS = New DataTableRejeitados
        objEquip.LocalizarEquipamento(IDEquipamento, stEQUIP)

        If Not ComunicandoServidor Then
            If Not objEquip.MarcaComunicando(IDEquipamento, True) Then
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = MSG_JA_COMUNICANDO
                Return stRESP
            End If

            If stEQUIP.Online Then
                EnviaComandoDescontectar(stEQUIP.ID)
            End If
        End If

        If stEQUIP.ComunicarServidor And Not ComunicandoServidor Then
            Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
            Try
                Dim objProxy As IWCFServicoOnline, enderecoNetTcp As NetTcpBinding = New NetTcpBinding
                enderecoNetTcp.Security.Mode = System.ServiceModel.SecurityMode.None
                enderecoNetTcp.OpenTimeout = New TimeSpan(0, 0, 3)
                enderecoNetTcp.SendTimeout = TimeSpan.MaxValue
                enderecoNetTcp.ReceiveTimeout = TimeSpan.MaxValue

                channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
                objProxy = channelFac.CreateChannel()
                stRESP = objProxy.RecebeRegistros(IDEquipamento, dtREJEITADOS)
                channelFac.Close()
            Catch exPnf As EndpointNotFoundException
                If channelFac IsNot Nothing Then channelFac.Abort()
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o servidor")
            Catch ex As Exception
                If channelFac IsNot Nothing Then channelFac.Abort()
                Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao conectar com o servidor")
            End Try
        Else


            ' Each branch follows the same pattern. The driver fills an internal list, that list
            ' is imported, and the list is then cleared with ApagaListaDadosOffline so a repeated
            ' read does not import the same records twice. The branches differ in what gates the
            ' import and where RegistrosProcessados comes from.
            Select Case achouMarca.RetornaMarca(stEQUIP.Tipo, , True).ToUpper
                Case "HENRY"
                    If stEQUIP.Tipo = Comum.Equipamentos.Equipamento.HenryClock Then
                        objSF = New HenrySF(minhaSESSAO)

                        stRESP = objSF.RecebeRegistrosOffline(stEQUIP, False)
                        ' Here the driver's own RegistrosProcessados gates the import; a count of
                        ' 0 skips both import and clearing.
                        If stRESP.RegistrosProcessados > 0 Then
                            ProcessaRegistrosOffline(objSF.RetornaListaDadosOffline, dtREJEITADOS)
                            objSF.ApagaListaDadosOffline()
                        End If
                        objSF = Nothing
                    ElseIf stEQUIP.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                        objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                        stRESP = objPRIMME.RecebeRegistrosOffline(stEQUIP, False)
                        If stRESP.RegistrosProcessados > 0 Then
                            ProcessaRegistrosOffline(objPRIMME.RetornaListaDadosOffline, dtREJEITADOS)
                            objPRIMME.ApagaListaDadosOffline()
                        End If
                        objPRIMME = Nothing
                    ElseIf stEQUIP.VersaoEpron = 6 Then
                        objHENRY6x = New Henry6x(minhaSESSAO)
                        stRESP = objHENRY6x.RecebeRegistrosOffline(stEQUIP, False)
                        If stRESP.RegistrosProcessados > 0 Then
                            ProcessaRegistrosOffline(objHENRY6x.RetornaListaDadosOffline, dtREJEITADOS)
                            objHENRY6x.ApagaListaDadosOffline()
                        End If
                        objHENRY6x = Nothing
                    Else

                        If objHENRY7X_ONLINE IsNot Nothing Then
                            objHENRY7x = objHENRY7X_ONLINE
                            objHENRY7x.ComunicandoServidor = True
                        End If

                        If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)
                        ' This driver receives the instance's own ComunicandoServidor flag, which
                        ' is True when a live instance was reused above. RegistrosProcessados is
                        ' then overwritten with the buffered list count, and objHENRY7x is cleared
                        ' afterwards, unlike in the other operations, which keep it.
                        stRESP = objHENRY7x.RecebeRegistrosOffline(stEQUIP, objHENRY7x.ComunicandoServidor)

                        stRESP.RegistrosProcessados = objHENRY7x.RetornaListaDadosOffline.Count
                        If stRESP.RegistrosProcessados > 0 Then
                            ProcessaRegistrosOffline(objHENRY7x.RetornaListaDadosOffline, dtREJEITADOS)
                            objHENRY7x.ApagaListaDadosOffline()

                        End If
                        objHENRY7x = Nothing
                    End If

                Case "TOPDATA"
                    If objTOPDATA_ONLINE IsNot Nothing Then
                        objTOPDATA = objTOPDATA_ONLINE
                    Else
                        objTOPDATA = New Inner(minhaSESSAO)
                    End If
                    stRESP = objTOPDATA.RecebeRegistrosOffline(stEQUIP, False)

                    ' Import happens only when the driver reports no communication error. The
                    ' count reported is the size of the buffered list: 12 buffered records give
                    ' RegistrosProcessados 12 even if some are later rejected.
                    If Not stRESP.ErroComunicacao Then
                        stRESP.RegistrosProcessados = objTOPDATA.RetornaListaDadosOffline.Count
                        ProcessaRegistrosOffline(objTOPDATA.RetornaListaDadosOffline, dtREJEITADOS)
                        objTOPDATA.ApagaListaDadosOffline()
                    End If
                    objTOPDATA = Nothing

                Case "TECNIBRA"
                    objIHM = New TecnibraTCAIHM(minhaSESSAO)
                    objIHM.InformaEquipamento(stEQUIP)
                    objIHM.Conectar()

                    ' RecebeRegistrosOffline returns a Boolean here, so stRESP only carries an
                    ' error or stays empty before the count is set below.
                    If Not objIHM.RecebeRegistrosOffline Then
                        stRESP.ErroComunicacao = True
                        stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                    End If

                    If Not stRESP.ErroComunicacao Then
                        ' Reports the buffered count before importing it; with 12 records the text
                        ' is the translated "Coletando", then 12, then the lower-cased translated
                        ' "registros".
                        RaiseEvent MensagemEquipamento(minhaSESSAO.TraduzPalavra("Coletando") & " " & objIHM.RetornaListaDadosOffline.Count.ToString & " " & minhaSESSAO.TraduzPalavra("registros").ToLower())
                        stRESP.RegistrosProcessados = objIHM.RetornaListaDadosOffline.Count
                        ProcessaRegistrosOffline(objIHM.RetornaListaDadosOffline, dtREJEITADOS)
                        objIHM.ApagaListaDadosOffline()
                    End If

                    objIHM.Desconectar()
                    objIHM = Nothing

                Case "MODELO"
                    ' Model equipment is read by RecebeDadosCadModelos, which runs an external
                    ' collector and parses its output file.
                    stRESP = RecebeDadosCadModelos(stEQUIP, dtREJEITADOS)

                Case "TRIX"
                    objTRIX = New TrixXTM(minhaSESSAO)
                    stRESP = objTRIX.RecebeRegistrosOffline(stEQUIP, False)

                    If Not stRESP.ErroComunicacao Then
                        stRESP.RegistrosProcessados = objTRIX.RetornaListaDadosOffline.Count
                        ProcessaRegistrosOffline(objTRIX.RetornaListaDadosOffline, dtREJEITADOS)
                        objTRIX.ApagaListaDadosOffline()
                    End If

                Case "IR/Schlage".ToUpper
                    objIR = New IRHandKey(minhaSESSAO)
                    ' This branch imports on success but does not set RegistrosProcessados itself,
                    ' so the count is whatever the driver returned.
                    stRESP = objIR.RecebeRegistrosOffline(stEQUIP, False)
                    If Not stRESP.ErroComunicacao Then
                        ProcessaRegistrosOffline(objIR.RetornaListaDadosOffline, dtREJEITADOS)
                        objIR.ApagaListaDadosOffline()
                    End If
                    objIR.Dispose()
                    objIR = Nothing

                Case "MAXTEL"
                    objMAXTEL = New MaxtelUTRM(minhaSESSAO)
                    stRESP = objMAXTEL.RecebeRegistrosOffline(stEQUIP, False)

                    If Not stRESP.ErroComunicacao Then
                        stRESP.RegistrosProcessados = objMAXTEL.RetornaListaDadosOffline.Count
                        ProcessaRegistrosOffline(objMAXTEL.RetornaListaDadosOffline, dtREJEITADOS)
                        objMAXTEL.ApagaListaDadosOffline()
                    End If
                    objMAXTEL = Nothing

                Case "DIGICON"
                    objMCANET = New DigiconMCANet(minhaSESSAO)
                    stRESP = objMCANET.RecebeRegistrosOffline(stEQUIP, False)
                    ' Import here is not gated on ErroComunicacao: whatever the driver buffered is
                    ' counted, imported and cleared regardless of the response.
                    stRESP.RegistrosProcessados = objMCANET.RetornaListaDadosOffline.Count
                    ProcessaRegistrosOffline(objMCANET.RetornaListaDadosOffline, dtREJEITADOS)
                    objMCANET.ApagaListaDadosOffline()
                    objMCANET = Nothing

                Case "VIRDI"
                    objAC2100 = New VirdiAC2100(minhaSESSAO)
                    stRESP = objAC2100.RecebeRegistrosOffline(stEQUIP, False)

                    If Not stRESP.ErroComunicacao Then
                        stRESP.RegistrosProcessados = objAC2100.RetornaListaDadosOffline.Count
                        ProcessaRegistrosOffline(objAC2100.RetornaListaDadosOffline, dtREJEITADOS)
                        objAC2100.ApagaListaDadosOffline()
                    End If
                    objAC2100 = Nothing

                Case "PROVEU"
                    If objPROVEU_ONLINE IsNot Nothing Then
                        objPROVEU = objPROVEU_ONLINE
                        objPROVEU_ONLINE.ComunicandoOffineDuranteOnline = True
                    Else
                        objPROVEU = New ProveuAcesso(minhaSESSAO)
                    End If
                    ' Buffered records are imported, cleared and the driver disconnected only when
                    ' the response carries no communication error.
                    stRESP = objPROVEU.RecebeRegistrosOffline(stEQUIP, False)

                    If Not stRESP.ErroComunicacao Then
                        stRESP.RegistrosProcessados = objPROVEU.RetornaListaDadosOffline.Count
                        ProcessaRegistrosOffline(objPROVEU.RetornaListaDadosOffline, dtREJEITADOS)
                        objPROVEU.ApagaListaDadosOffline()
                        objPROVEU.Desconectar()
                    End If

                Case "ANVIZ"
                    If objANVIZ Is Nothing Then
                        objANVIZ = New Anviz(minhaSESSAO)
                    End If
                    ' The instance is kept in objANVIZ across calls; on success its buffered list
                    ' is counted and imported.
                    stRESP = objANVIZ.RecebeRegistrosOffline(stEQUIP, False)
                    If Not stRESP.ErroComunicacao Then
                        stRESP.RegistrosProcessados = objANVIZ.RetornaListaDadosOffline.Count
                        ProcessaRegistrosOffline(objANVIZ.RetornaListaDadosOffline, dtREJEITADOS)
                    End If

            End Select
        End If

        If Not ComunicandoServidor Then
            If stEQUIP.Online Then
                EnviaComandoConectar(stEQUIP.ID)
            End If
            objEquip.MarcaComunicando(IDEquipamento, False)
        End If

        Return stRESP

    End Function

    ''' <summary>
    ''' Turns collected device records into access rows. For each record it reads the equipment's
    ''' flags, normalizes the badge with TiraZerosEsquerda and finds the person by n_identificador
    ''' or else n_provisorio. It then confirms an unconfirmed online access, writes a new access
    ''' through Acessos.IncluirAcessos, or adds a rejection row. Rejections are recorded only when
    ''' dtREJEITADOS is supplied; an empty list does nothing and raises no Processo event.
    ''' </summary>
    Public Sub ProcessaRegistrosOffline(ByVal ListaOff As List(Of stuDADOSOFFLINE), Optional ByRef dtREJEITADOS As DataTableRejeitados = Nothing)
        Dim objConsultas As Consultas
        Dim objCF As EquipamentosFuncoes
        Dim dtEquip As DataTable
        Dim dtFunc As DataTable
        Dim dtAux As DataTable
        Dim grava As Boolean
        Dim ii As Integer
        Dim matric As String
        Dim registroProcessado As Boolean
        Dim SQLAux As StringBuilder
        Dim registroSincronizadoNoDispositivo As Boolean
        Dim objPessoas As Pessoas
        Dim provisorioVencido As Boolean

        Dim acessosOBJ As New Acessos(minhaSESSAO, True)
        Dim stACESSO As New Acessos.stuACESSO

        objConsultas = New Consultas(minhaSESSAO)
        SQLAux = New StringBuilder
        objCF = New EquipamentosFuncoes(minhaSESSAO)
        objPessoas = New Pessoas(minhaSESSAO)

        ' The Desativar_Provisorio setting, compared as the exact text "True", turns on clearing a
        ' person's provisional number when a record matches that person's main number.
        If minhaSESSAO.LerConfig("Desativar_Provisorio") = "True" Then
            provisorioVencido = True
        End If

        For ii = 0 To ListaOff.Count - 1
            RaiseEvent Processo(ii + 1, ListaOff.Count, minhaSESSAO.TraduzPalavra("Importando") & " " & minhaSESSAO.TraduzPalavra("registros").ToLower())
            ' The equipment flags are read again for every record because records in one list can
            ' carry different EquipamentoID values; RecebeDadosCadModelos assigns each line its
            ' own equipment. Rows(0) of this result is read below for the flags.
            dtEquip = objConsultas.RetornaTabela("SELECT ignorar_registro, Controlar_Refeitorio, ignorar_cobranca_ref, controlar_giro from equipamentos where id = " & ListaOff(ii).EquipamentoID.ToString, 0)
            registroProcessado = False
            registroSincronizadoNoDispositivo = False
            matric = Comum.modPUBLICO.TiraZerosEsquerda(ListaOff(ii).Matricula)

            ' The StringBuilder is shared across records, so it is emptied before the base person
            ' query is rebuilt.
            SQLAux.Remove(0, SQLAux.Length)
            SQLAux.Append("SELECT pessoas.id, n_identificador,n_provisorio, ultimo_acesso_entrada, provisorio_inicio, ")
            SQLAux.Append("provisorio_fim, classificacoes.descricao as classif ")
            SQLAux.Append("from pessoas, classificacoes ")
            SQLAux.Append("where classificacao_id = classificacoes.id ")

            ' The main number is tried first and the provisional number second. A badge matching
            ' neither sets registroProcessado, which routes the record to the NumeroNaoEncontrado
            ' rejection instead of an access.
            dtAux = objConsultas.RetornaTabela(SQLAux.ToString & " AND n_identificador = '" & matric.Replace("'", "''") & "'", 0)
            If dtAux.Rows.Count = 0 Then
                dtAux = objConsultas.RetornaTabela(SQLAux.ToString & " AND n_provisorio = '" & matric.Replace("'", "''") & "'", 0)
                If dtAux.Rows.Count = 0 Then
                    registroProcessado = True
                Else
                    registroSincronizadoNoDispositivo = True
                End If
            Else
                ' The provisional number is cleared only when the badge matched the main number,
                ' the person still has a provisional number, and provisorioVencido is set.
                If Not IsDBNull(dtAux.Rows(0).Item("n_provisorio")) And provisorioVencido Then
                    objPessoas.AlterarNumero(dtAux.Rows(0).Item("id"), TiposNumero.NProvisorio, "", Nothing, Nothing, False)
                End If
            End If

            ' stACESSO is reset for every record so fields from the previous record, such as
            ' FuncaoEquipID or Negado, do not carry over.
            stACESSO = Nothing
            If registroProcessado = False Then
                ' ConfirmacaoOnline records create no access of their own. They only confirm an
                ' existing one, and only on equipment whose controlar_giro flag is set.
                If ListaOff(ii).TipoEvento = TiposEventoRegsOffline.ConfirmacaoOnline Then
                    If CBool(dtEquip.Rows(0).Item("controlar_giro")) Then
                        stACESSO.Data = ListaOff(ii).Data
                        stACESSO.EquipamentoID = ListaOff(ii).EquipamentoID
                        stACESSO.Hora = Comum.modPUBLICO.Segundos(ListaOff(ii).Hora)
                        stACESSO.PessoaID = CInt(dtAux.Rows(0).Item("id"))

                        Select Case ListaOff(ii).TipoRegistro
                            Case TiposRegistroAcesso.Entrada
                                stACESSO.Descricao = minhaSESSAO.TraduzPalavra("Entrada")
                                stACESSO.TipoAcesso = TiposRegistroAcesso.Entrada

                            Case TiposRegistroAcesso.Saida
                                stACESSO.Descricao = minhaSESSAO.TraduzPalavra("Saída")
                                stACESSO.TipoAcesso = TiposRegistroAcesso.Saida

                            Case TiposRegistroAcesso.Registro
                                stACESSO.Descricao = minhaSESSAO.TraduzPalavra("Registro")
                                stACESSO.TipoAcesso = TiposRegistroAcesso.Registro

                        End Select

                        ' Looks for an unconfirmed access with the same equipment, person and date
                        ' whose hora lies in a 20-unit window ending at the record's hora. A
                        ' record with Hora 30000 matches rows with hora from 29980 to 30000.
                        SQLAux.Remove(0, SQLAux.Length)
                        SQLAux.Append("select id from eventos_acessos ")
                        SQLAux.Append("where confirmado = @confirmado ")
                        SQLAux.Append("and equipamento_id = @equipamento ")
                        SQLAux.Append("and pessoa_id = @pessoa ")
                        SQLAux.Append("and data = @data ")
                        SQLAux.Append("and hora >= @hora_ini ")
                        SQLAux.Append("and hora <= @hora_fim ")

                        objConsultas.PreparaSelectComando(SQLAux.ToString, 0)

                        objConsultas.Insere_Parametro("@confirmado", False, TiposCampos.Logico)
                        objConsultas.Insere_Parametro("@equipamento", stACESSO.EquipamentoID, TiposCampos.Inteiro)
                        objConsultas.Insere_Parametro("@pessoa", stACESSO.PessoaID, TiposCampos.Inteiro)
                        objConsultas.Insere_Parametro("@data", stACESSO.Data, TiposCampos.Data)
                        objConsultas.Insere_Parametro("@hora_ini", stACESSO.Hora - 20, TiposCampos.Inteiro)
                        objConsultas.Insere_Parametro("@hora_fim", stACESSO.Hora, TiposCampos.Inteiro)

                        dtFunc = objConsultas.RetornaSelectComando
                        If dtFunc.Rows.Count <> 0 Then
                            stACESSO.ID = dtFunc.Rows(0).Item(0)
                            ' When a match exists, the access is confirmed through ConfirmarAcesso
                            ' with the equipment, the description and the access type.
                            acessosOBJ.ConfirmarAcesso(stACESSO.EquipamentoID, True, stACESSO.Descricao, stACESSO.TipoAcesso)
                        End If
                        dtFunc.Dispose()
                    End If
                Else
                    ' Regular records become new accesses. Hora passes through Segundos into the
                    ' integer form used by the access, the same form the confirmation window above
                    ' compares against.
                    stACESSO.Data = ListaOff(ii).Data
                    stACESSO.EquipamentoID = ListaOff(ii).EquipamentoID
                    stACESSO.Hora = Comum.modPUBLICO.Segundos(ListaOff(ii).Hora)
                    stACESSO.Negado = ListaOff(ii).Negado
                    stACESSO.PessoaID = CInt(dtAux.Rows(0).Item("id"))
                    stACESSO.Periferico = ListaOff(ii).TipoPeriferico
                    Select Case ListaOff(ii).TipoRegistro
                        Case TiposRegistroAcesso.Entrada
                            stACESSO.Descricao = minhaSESSAO.TraduzPalavra("Entrada")
                            stACESSO.TipoAcesso = TiposRegistroAcesso.Entrada

                        Case TiposRegistroAcesso.Saida
                            stACESSO.Descricao = minhaSESSAO.TraduzPalavra("Saída")
                            stACESSO.TipoAcesso = TiposRegistroAcesso.Saida

                        Case TiposRegistroAcesso.Registro
                            stACESSO.Descricao = minhaSESSAO.TraduzPalavra("Registro")
                            stACESSO.TipoAcesso = TiposRegistroAcesso.Registro

                    End Select

                    ' Any Funcao other than 255 appends a two-digit suffix and the function's ID.
                    ' Funcao 3 turns the translated "Entrada" into "Entrada - F03".
                    If ListaOff(ii).Funcao <> 255 Then
                        stACESSO.Descricao = stACESSO.Descricao & " - F" & ListaOff(ii).Funcao.ToString("00")
                        stACESSO.FuncaoEquipID = objCF.RetornaID(ListaOff(ii).Funcao.ToString)
                    End If

                    stACESSO.Confirmado = ListaOff(ii).Confirmado

                    grava = True

                    ' ignorar_registro filters by direction: value 2 drops exits and value 1 drops
                    ' entries. Any other value, or NULL, keeps both, and Registro-type records are
                    ' never dropped by this rule.
                    If Not IsDBNull(dtEquip.Rows(0).Item("ignorar_registro")) Then
                        If ListaOff(ii).TipoRegistro = TiposRegistroAcesso.Saida And CByte(dtEquip.Rows(0).Item("ignorar_registro")) = 2 Then
                            grava = False
                        ElseIf ListaOff(ii).TipoRegistro = TiposRegistroAcesso.Entrada And CByte(dtEquip.Rows(0).Item("ignorar_registro")) = 1 Then
                            grava = False
                        End If
                    End If

                    ' A Hora that IsDate cannot parse, or a Data equal to Nothing, is recorded as
                    ' HoraInvalida and not written, even when the direction filter kept it.
                    If Not IsDate(ListaOff(ii).Hora) Or ListaOff(ii).Data = Nothing Then
                        If dtREJEITADOS IsNot Nothing Then
                            dtREJEITADOS.IncluirLinha(ListaOff(ii).Matricula, ListaOff(ii).Data, ListaOff(ii).Hora, ListaOff(ii).EquipamentoCodigo, DataTableRejeitados.TiposMotivos.HoraInvalida)
                        End If
                        grava = False
                    End If

                    If grava Then acessosOBJ.IncluirAcessos(stACESSO)

                End If
            Else
                ' Records whose badge matched no person by either number end here.
                If dtREJEITADOS IsNot Nothing Then
                    dtREJEITADOS.IncluirLinha(ListaOff(ii).Matricula, ListaOff(ii).Data, ListaOff(ii).Hora, ListaOff(ii).EquipamentoCodigo, DataTableRejeitados.TiposMotivos.NumeroNaoEncontrado)
                End If
            End If

            dtAux.Dispose()
            dtEquip.Dispose()

        Next
    End Sub

    ''' <summary>
    ''' Sends stored configuration to one equipment. It has no ComunicandoServidor parameter and
    ''' never forwards to the service: it always takes the flag, pauses the online link and runs
    ''' locally. For model equipment it launches the model's configuration program and waits for it
    ''' to exit.
    ''' </summary>
    Public Function EnviaConfiguracoes(ByVal IDEquipamento As Integer) As stuRESPOSTA_OFFLINE
        Dim objConsultas As Consultas
        Dim caminho_prog As String = ""
        Dim dtRETORNO As DataTable
        Dim objEQUIP As Equipamentos
        Dim achouMarca As ListaEquipamentosDisponiveis
        Dim stRESP As stuRESPOSTA_OFFLINE
        Dim stEquip As Equipamentos.stuEQUIPAMENTO
        Dim argumentos As String = ""
        Dim pos As Integer

        stRESP = New stuRESPOSTA_OFFLINE
        objEQUIP = New Equipamentos(minhaSESSAO)
        stEquip = New Equipamentos.stuEQUIPAMENTO
        achouMarca = New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        objConsultas = New Consultas(minhaSESSAO)

        objEQUIP.LocalizarEquipamento(IDEquipamento, stEquip)

        If Not objEQUIP.MarcaComunicando(IDEquipamento, True) Then
            stRESP.ErroComunicacao = True
            stRESP.MensagemErro = MSG_JA_COMUNICANDO
            Return stRESP
        End If

        If stEquip.Online Then
            EnviaComandoDescontectar(stEquip.ID)
        End If

        Select Case achouMarca.RetornaMarca(stEquip.Tipo, , True).ToUpper
            Case "HENRY"
                If stEquip.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                    objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                    stRESP = objPRIMME.EnviaConfiguracoes(stEquip)
                    objPRIMME = Nothing
                ElseIf stEquip.VersaoEpron = 6 Then
                    objHENRY6x = New Henry6x(minhaSESSAO)
                    stRESP = objHENRY6x.EnviaConfiguracoes(stEquip)
                    objHENRY6x = Nothing
                Else
                    ' Reuses an instance left in objHENRY7x by an earlier call, otherwise creates
                    ' one; objHENRY7X_ONLINE is not consulted here.
                    If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)
                    stRESP = objHENRY7x.EnviaConfiguracoes(stEquip)
                End If

            Case "TOPDATA"
                ' Configuration always uses a freshly created driver, never the live
                ' objTOPDATA_ONLINE instance.
                objTOPDATA = New Inner(minhaSESSAO)
                stRESP = objTOPDATA.EnviaConfiguracoes(stEquip)
                objTOPDATA = Nothing

            Case "DIGICON"
                objMCANET = New DigiconMCANet(minhaSESSAO)
                stRESP = objMCANET.EnviaConfiguracoes(stEquip)
                objMCANET = Nothing

            Case "MODELO"
                ' The model row supplies the configuration program's command text; when
                ' buscar_diretorio_sistema is set, the application path is prefixed to it.
                dtRETORNO = objConsultas.RetornaTabela("select prg_configuracao, buscar_diretorio_sistema from equipamentos_modelos where id = " & stEquip.Tipo.ToString, 0)
                If CBool(dtRETORNO.Rows(0).Item("buscar_diretorio_sistema")) Then caminho_prog = minhaSESSAO.CaminhoApp
                caminho_prog &= dtRETORNO.Rows(0).Item(0).ToString
                ' " /N" is replaced by the equipment code, then everything after ".exe"
                ' (case-insensitive) becomes the argument string. "prog.exe /N" with Codigo 7
                ' becomes program "prog.exe" with arguments " 7", run as "prog.exe" in quotes
                ' followed by " 7". Without ".exe" the whole text is treated as the program path.
                If caminho_prog.Contains(" /N") Then caminho_prog = caminho_prog.Replace(" /N", " " & stEquip.Codigo)
                pos = caminho_prog.IndexOf(".exe", StringComparison.CurrentCultureIgnoreCase)
                If pos <> -1 Then

                    pos += 4
                    argumentos = caminho_prog.Substring(pos)
                    caminho_prog = caminho_prog.Substring(0, pos).Trim
                End If
                ' The program runs only when the model's command field holds a value and the file
                ' exists. Shell with Wait True blocks until the program exits, so the online link
                ' is resumed only after configuration finishes.
                If dtRETORNO.Rows.Count <> 0 AndAlso Not IsDBNull(dtRETORNO.Rows(0).Item(0)) Then
                    If File.Exists(caminho_prog) Then
                        Shell("""" & caminho_prog & """" & argumentos, AppWinStyle.NormalFocus, True)
                    Else
                        stRESP.ErroComunicacao = True
                        stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Arquivo não encontrado") & ": " & caminho_prog
                    End If
                Else
                    stRESP.ErroComunicacao = True
                    stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Falha na configuração do modelo")
                End If

                dtRETORNO.Dispose()
        End Select

        If stEquip.Online Then
            EnviaComandoConectar(stEquip.ID)
        End If
        objEQUIP.MarcaComunicando(IDEquipamento, False)
        Return stRESP
    End Function

    ''' <summary>
    ''' Reads configuration from one equipment into DadosEquip. LocalizarEquipamento fills it first
    ''' and it is then handed to the driver by reference. It always takes the flag and pauses the
    ''' online link; brands without a case return an empty, error-free response.
    ''' </summary>
    Public Function RecebeConfiguracoes(ByVal IDEquipamento As Integer, ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim objEquip As Equipamentos
        Dim achouMarca As ListaEquipamentosDisponiveis
        Dim stRESP As stuRESPOSTA_OFFLINE

        stRESP = New stuRESPOSTA_OFFLINE
        objEquip = New Equipamentos(minhaSESSAO)
        achouMarca = New ListaEquipamentosDisponiveis(minhaSESSAO, False)

        objEquip.LocalizarEquipamento(IDEquipamento, DadosEquip)
        If Not objEquip.MarcaComunicando(IDEquipamento, True) Then
            stRESP.ErroComunicacao = True
            stRESP.MensagemErro = MSG_JA_COMUNICANDO
            Return stRESP
        End If

        If DadosEquip.Online Then
            EnviaComandoDescontectar(DadosEquip.ID)
        End If

        ' RetornaMarca is called here without its third argument, unlike the clock, people,
        ' records and send-configuration operations, which pass True.
        Select Case achouMarca.RetornaMarca(DadosEquip.Tipo, , ).ToUpper
            Case "HENRY"
                If DadosEquip.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                    objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                    stRESP = objPRIMME.EnviaConfiguracoes(DadosEquip)
                    objPRIMME = Nothing
                ElseIf DadosEquip.VersaoEpron = 6 Then
                    objHENRY6x = New Henry6x(minhaSESSAO)
                    stRESP = objHENRY6x.RecebeConfiguracoes(DadosEquip)
                    objHENRY6x = Nothing
                Else
                    If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)
                    stRESP = objHENRY7x.RecebeConfiguracoes(DadosEquip)
                End If

            Case "DIGICON"
                objMCANET = New DigiconMCANet(minhaSESSAO)
                stRESP = objMCANET.RecebeConfiguracoes(DadosEquip)
                objMCANET = Nothing
        End Select

        If DadosEquip.Online Then
            EnviaComandoConectar(DadosEquip.ID)
        End If
        objEquip.MarcaComunicando(IDEquipamento, False)
        Return stRESP
    End Function

    ''' <summary>
    ''' Relays driver messages to this class's subscribers; each handler below follows the same
    ''' pattern for its own driver field.
    ''' </summary>
    Private Sub objHENRY7x_Mensagem(ByVal Texto As String) Handles objHENRY7x.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

    ''' <summary>
    ''' Fills Lista with the templates listed on one equipment, using the shared frame. Within the
    ''' first brand case only the Galnelia_Primme type gets its own driver; every other type,
    ''' including VersaoEpron 6, goes to objHENRY7x.
    ''' </summary>
    Public Function RecebeListaDigitais(ByVal IDEquipamento As Integer, ByRef Lista As DataTableListaDigitais, Optional ByVal ComunicandoServidor As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim objEquip As New Equipamentos(minhaSESSAO)
        Dim achouMarca As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        Dim stEQUIP As New Equipamentos.stuEQUIPAMENTO
        Dim stRESP As New stuRESPOSTA_OFFLINE

        objEquip.LocalizarEquipamento(IDEquipamento, stEQUIP)

        If Not ComunicandoServidor Then
            If Not objEquip.MarcaComunicando(IDEquipamento, True) Then
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = MSG_JA_COMUNICANDO
                Return stRESP
            End If

            If stEQUIP.Online Then
                EnviaComandoDescontectar(stEQUIP.ID)
            End If
        End If

        If stEQUIP.ComunicarServidor And Not ComunicandoServidor Then
            Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
            Try
                Dim objProxy As IWCFServicoOnline, enderecoNetTcp As NetTcpBinding = New NetTcpBinding
                enderecoNetTcp.Security.Mode = System.ServiceModel.SecurityMode.None
                enderecoNetTcp.OpenTimeout = New TimeSpan(0, 0, 3)
                enderecoNetTcp.SendTimeout = TimeSpan.MaxValue
                enderecoNetTcp.ReceiveTimeout = TimeSpan.MaxValue
                channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
                objProxy = channelFac.CreateChannel()
                stRESP = objProxy.RecebeListaDigitais(IDEquipamento, Lista)
                channelFac.Close()

            Catch exPnf As EndpointNotFoundException
                If channelFac IsNot Nothing Then channelFac.Abort()
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o servidor")
            Catch ex As Exception
                If channelFac IsNot Nothing Then channelFac.Abort()
                Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao conectar com o servidor")
            End Try
        Else

            ' Brands without a case here leave Lista untouched and return an empty, error-free
            ' response.
            Select Case achouMarca.RetornaMarca(stEQUIP.Tipo, , ).ToUpper
                Case "HENRY"
                    If stEQUIP.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                        objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                        stRESP = objPRIMME.RecebeListaDigitais(stEQUIP, Lista)
                        objPRIMME = Nothing
                    Else
                        If objHENRY7X_ONLINE IsNot Nothing Then
                            objHENRY7x = objHENRY7X_ONLINE
                            objHENRY7x.ComunicandoServidor = True
                        End If

                        If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)

                        stRESP = objHENRY7x.RecebeListaDigitais(stEQUIP, Lista)
                    End If

                Case "TOPDATA"
                    If objTOPDATA_ONLINE IsNot Nothing Then
                        objTOPDATA = objTOPDATA_ONLINE
                    Else
                        objTOPDATA = New Inner(minhaSESSAO)
                    End If
                    stRESP = objTOPDATA.RecebeListaDigitais(stEQUIP, Lista)
                    objTOPDATA = Nothing

                Case "IR/Schlage".ToUpper
                    objIR = New IRHandKey(minhaSESSAO)
                    stRESP = objIR.RecebeListaDigitais(stEQUIP, Lista)
                    objIR.Dispose()
                    objIR = Nothing

                Case "DIGICON"
                    objMCANET = New DigiconMCANet(minhaSESSAO)
                    stRESP = objMCANET.RecebeListaDigitais(stEQUIP, Lista)
                    objMCANET = Nothing

                Case "TECNIBRA"
                    objIHM = New TecnibraTCAIHM(minhaSESSAO)
                    objIHM.InformaEquipamento(stEQUIP)
                    objIHM.Conectar()
                    stRESP = objIHM.RecebeListaDigitais(Lista)
                    objIHM.Desconectar()
                    objIHM = Nothing

                Case "TRIX"
                    objTRIX = New TrixXTM(minhaSESSAO)
                    stRESP = objTRIX.RecebeListaDigitais(stEQUIP, Lista)
                    objTRIX = Nothing

                Case "ANVIZ"
                    If objANVIZ Is Nothing Then
                        objANVIZ = New Anviz(minhaSESSAO)
                    End If
                    stRESP = objANVIZ.RecebeListaDigitais(stEQUIP, Lista)
            End Select
        End If

        If Not ComunicandoServidor Then
            If stEQUIP.Online Then
                EnviaComandoConectar(stEQUIP.ID)
            End If
            objEquip.MarcaComunicando(IDEquipamento, False)
        End If

        Return stRESP
    End Function

    ''' <summary>
    ''' Deletes every template on one equipment. After a delete with no communication error, and
    ''' only when ComunicandoServidor is False, the send date recorded for each template is cleared
    ''' for this equipment so all of them count as not yet sent to it.
    ''' </summary>
    Public Function ApagarDigitaisTodas(ByVal IDEquipamento As Integer, Optional ByVal ComunicandoServidor As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim objEquip As New Equipamentos(minhaSESSAO)
        Dim stEQUIP As New Equipamentos.stuEQUIPAMENTO

        Dim achouMarca As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        Dim stRESP As New stuRESPOSTA_OFFLINE
        Dim objDigitais As New PessoasDigitais(minhaSESSAO)
        Dim objConsultas As New Consultas(minhaSESSAO)

        objEquip.LocalizarEquipamento(IDEquipamento, stEQUIP)

        If Not ComunicandoServidor Then
            If Not objEquip.MarcaComunicando(IDEquipamento, True) Then
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = MSG_JA_COMUNICANDO
                Return stRESP
            End If

            If stEQUIP.Online Then
                EnviaComandoDescontectar(stEQUIP.ID)
            End If
        End If

        If stEQUIP.ComunicarServidor And Not ComunicandoServidor Then
            Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
            Try
                Dim objProxy As IWCFServicoOnline, enderecoNetTcp As NetTcpBinding = New NetTcpBinding
                enderecoNetTcp.Security.Mode = System.ServiceModel.SecurityMode.None
                enderecoNetTcp.OpenTimeout = New TimeSpan(0, 0, 3)
                enderecoNetTcp.SendTimeout = TimeSpan.MaxValue
                enderecoNetTcp.ReceiveTimeout = TimeSpan.MaxValue
                channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
                objProxy = channelFac.CreateChannel()
                stRESP = objProxy.ApagarDigitaisTodas(IDEquipamento)
                channelFac.Close()

            Catch exPnf As EndpointNotFoundException
                If channelFac IsNot Nothing Then channelFac.Abort()
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o servidor")
            Catch ex As Exception
                If channelFac IsNot Nothing Then channelFac.Abort()
                Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao conectar com o servidor")
            End Try
        Else
            Select Case achouMarca.RetornaMarca(stEQUIP.Tipo, , ).ToUpper
                Case "HENRY"
                    If stEQUIP.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                        objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                        stRESP = objPRIMME.ApagarDigitaisTodas(stEQUIP)
                        objPRIMME = Nothing
                    Else
                        If objHENRY7X_ONLINE IsNot Nothing Then
                            objHENRY7x = objHENRY7X_ONLINE
                            objHENRY7x.ComunicandoServidor = True
                        End If

                        If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)
                        stRESP = objHENRY7x.ApagarDigitaisTodas(stEQUIP)
                    End If

                Case "TOPDATA"
                    If objTOPDATA_ONLINE IsNot Nothing Then
                        objTOPDATA = objTOPDATA_ONLINE
                    Else
                        objTOPDATA = New Inner(minhaSESSAO)
                    End If
                    stRESP = objTOPDATA.ApagaDigitaisTodas(stEQUIP)
                    objTOPDATA = Nothing

                Case "IR/Schlage".ToUpper
                    objIR = New IRHandKey(minhaSESSAO)
                    stRESP = objIR.ApagaDigitaisTodas(stEQUIP)
                    objIR.Dispose()
                    objIR = Nothing

                Case "DIGICON"
                    objMCANET = New DigiconMCANet(minhaSESSAO)
                    stRESP = objMCANET.ApagarDigitaisTodas(stEQUIP)
                    objMCANET = Nothing

                Case "TECNIBRA"
                    objIHM = New TecnibraTCAIHM(minhaSESSAO)
                    objIHM.InformaEquipamento(stEQUIP)
                    objIHM.Conectar()
                    stRESP = objIHM.ApagarDigitaisTodas
                    objIHM.Desconectar()
                    objIHM = Nothing

                Case "TRIX"
                    objTRIX = New TrixXTM(minhaSESSAO)
                    stRESP = objTRIX.ApagarDigitaisTodas(stEQUIP)
                    objTRIX = Nothing

                Case "ANVIZ"
                    If objANVIZ Is Nothing Then
                        objANVIZ = New Anviz(minhaSESSAO)
                    End If
                    stRESP = objANVIZ.ApagarTodasDigitais(stEQUIP)
            End Select
        End If

        If Not ComunicandoServidor Then
            If Not stRESP.ErroComunicacao Then
                ' The query takes every row of pessoas_digitais, not only the templates sent to
                ' this equipment, and AtualizaDataEnvio with Nothing is applied to each against
                ' IDEquipamento.
                Using dt As DataTable = objConsultas.RetornaTabela("select id from pessoas_digitais", 0)
                    For Each dRow As DataRow In dt.Rows
                        objDigitais.AtualizaDataEnvio(dRow.Item("id"), IDEquipamento, Nothing)
                    Next
                End Using
            End If

            If stEQUIP.Online Then
                EnviaComandoConectar(stEQUIP.ID)
            End If
            objEquip.MarcaComunicando(IDEquipamento, False)
        End If

        Return stRESP

    End Function

    ''' <summary>
    ''' Deletes the templates whose codes are in ArrayDigitais. When no communication error is
    ''' reported, each code is resolved with RetornaID and its send date for this equipment is
    ''' cleared.
    ''' </summary>
    Public Function ApagarDigitais(ByVal IDEquipamento As Integer, ByRef ArrayDigitais() As String, Optional ByVal ComunicandoServidor As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim objEquip As New Equipamentos(minhaSESSAO)
        Dim stEQUIP As New Equipamentos.stuEQUIPAMENTO

        Dim achouMarca As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        Dim stRESP As New stuRESPOSTA_OFFLINE
        Dim objDigitais As New PessoasDigitais(minhaSESSAO)
        Dim str As String

        objEquip.LocalizarEquipamento(IDEquipamento, stEQUIP)

        If Not ComunicandoServidor Then
            ' An empty array returns an empty response at once without taking the flag. The check
            ' sits inside the ComunicandoServidor test, so that path still reaches the driver with
            ' an empty array.
            If ArrayDigitais.Length = 0 Then Return stRESP

            If Not objEquip.MarcaComunicando(IDEquipamento, True) Then
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = MSG_JA_COMUNICANDO
                Return stRESP
            End If

            If stEQUIP.Online Then
                EnviaComandoDescontectar(stEQUIP.ID)
            End If
        End If

        If stEQUIP.ComunicarServidor And Not ComunicandoServidor Then
            Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
            Try
                Dim objProxy As IWCFServicoOnline, enderecoNetTcp As NetTcpBinding = New NetTcpBinding
                enderecoNetTcp.Security.Mode = System.ServiceModel.SecurityMode.None
                enderecoNetTcp.OpenTimeout = New TimeSpan(0, 0, 3)
                enderecoNetTcp.SendTimeout = TimeSpan.MaxValue
                enderecoNetTcp.ReceiveTimeout = TimeSpan.MaxValue
                channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
                objProxy = channelFac.CreateChannel()
                stRESP = objProxy.ApagarDigitais(IDEquipamento, ArrayDigitais)
                channelFac.Close()

            Catch exPnf As EndpointNotFoundException
                If channelFac IsNot Nothing Then channelFac.Abort()
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o servidor")
            Catch ex As Exception
                If channelFac IsNot Nothing Then channelFac.Abort()
                Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao conectar com o servidor")
            End Try
        Else

            Select Case achouMarca.RetornaMarca(stEQUIP.Tipo, , ).ToUpper
                Case "HENRY"
                    If stEQUIP.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                        objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                        stRESP = objPRIMME.ApagarDigitais(stEQUIP, ArrayDigitais)
                        objPRIMME = Nothing
                    Else
                        If objHENRY7X_ONLINE IsNot Nothing Then
                            objHENRY7x = objHENRY7X_ONLINE
                            objHENRY7x.ComunicandoServidor = True
                        End If

                        If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)
                        stRESP = objHENRY7x.ApagarDigitais(stEQUIP, ArrayDigitais)
                    End If

                Case "TOPDATA"
                    If objTOPDATA_ONLINE IsNot Nothing Then
                        objTOPDATA = objTOPDATA_ONLINE
                    Else
                        objTOPDATA = New Inner(minhaSESSAO)
                    End If
                    stRESP = objTOPDATA.ApagaDigitais(stEQUIP, ArrayDigitais)
                    objTOPDATA = Nothing

                Case "IR/Schlage".ToUpper
                    objIR = New IRHandKey(minhaSESSAO)
                    stRESP = objIR.ApagaDigitais(stEQUIP, ArrayDigitais)
                    objIR.Dispose()
                    objIR = Nothing

                Case "DIGICON"
                    objMCANET = New DigiconMCANet(minhaSESSAO)
                    stRESP = objMCANET.ApagarDigitais(stEQUIP, ArrayDigitais)
                    objMCANET = Nothing

                Case "TECNIBRA"
                    objIHM = New TecnibraTCAIHM(minhaSESSAO)
                    objIHM.InformaEquipamento(stEQUIP)
                    objIHM.Conectar()
                    stRESP = objIHM.ApagarDigitais(ArrayDigitais)
                    objIHM.Desconectar()
                    objIHM = Nothing

                Case "TRIX"
                    objTRIX = New TrixXTM(minhaSESSAO)
                    stRESP = objTRIX.ApagarDigitais(stEQUIP, ArrayDigitais)
                    objTRIX = Nothing

                Case "ANVIZ"
                    If objANVIZ Is Nothing Then
                        objANVIZ = New Anviz(minhaSESSAO)
                    End If
                    stRESP = objANVIZ.ApagarDigitais(stEQUIP, ArrayDigitais)
            End Select
        End If

        If Not ComunicandoServidor Then
            ' Send dates are cleared only after a delete with no communication error, and never on
            ' the ComunicandoServidor path.
            If Not stRESP.ErroComunicacao Then
                For Each str In ArrayDigitais
                    objDigitais.AtualizaDataEnvio(objDigitais.RetornaID(str), IDEquipamento, Nothing)
                Next
            End If

            If stEQUIP.Online Then
                EnviaComandoConectar(stEQUIP.ID)
            End If
            objEquip.MarcaComunicando(IDEquipamento, False)
        End If

        Return stRESP
    End Function

    ''' <summary>
    ''' Reads template data from one equipment into Lista, using the shared frame. The cases match
    ''' RecebeListaDigitais except that the "IR/Schlage" branch calls the driver's
    ''' RecebeListaDigitais.
    ''' </summary>
    Public Function RecebeDigitais(ByVal IDEquipamento As Integer, ByRef Lista As DataTableListaDigitais, Optional ByVal ComunicandoServidor As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim objEquip As New Equipamentos(minhaSESSAO)
        Dim achouMarca As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        Dim stEQUIP As New Equipamentos.stuEQUIPAMENTO
        Dim stRESP As New stuRESPOSTA_OFFLINE


        objEquip.LocalizarEquipamento(IDEquipamento, stEQUIP)

        If Not ComunicandoServidor Then

            If Not objEquip.MarcaComunicando(IDEquipamento, True) Then
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = MSG_JA_COMUNICANDO
                Return stRESP
            End If

            If stEQUIP.Online Then
                EnviaComandoDescontectar(stEQUIP.ID)
            End If

        End If

        If stEQUIP.ComunicarServidor And Not ComunicandoServidor Then
            Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
            Try
                Dim objProxy As IWCFServicoOnline, enderecoNetTcp As NetTcpBinding = New NetTcpBinding
                enderecoNetTcp.Security.Mode = System.ServiceModel.SecurityMode.None
                enderecoNetTcp.OpenTimeout = New TimeSpan(0, 0, 3)
                enderecoNetTcp.SendTimeout = TimeSpan.MaxValue
                enderecoNetTcp.ReceiveTimeout = TimeSpan.MaxValue
                channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
                objProxy = channelFac.CreateChannel()
                stRESP = objProxy.RecebeDigitais(IDEquipamento, Lista)
                channelFac.Close()
            Catch exPnf As EndpointNotFoundException
                If channelFac IsNot Nothing Then channelFac.Abort()
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o servidor")
            Catch ex As Exception
                If channelFac IsNot Nothing Then channelFac.Abort()
                Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao conectar com o servidor")
            End Try

        Else
            Select Case achouMarca.RetornaMarca(stEQUIP.Tipo, , ).ToUpper
                Case "HENRY"
                    If stEQUIP.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                        objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                        stRESP = objPRIMME.RecebeDigitais(stEQUIP, Lista)
                        objPRIMME = Nothing
                    Else
                        If objHENRY7X_ONLINE IsNot Nothing Then
                            objHENRY7x = objHENRY7X_ONLINE
                            objHENRY7x.ComunicandoServidor = True
                        End If

                        If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)
                        stRESP = objHENRY7x.RecebeDigitais(stEQUIP, Lista)
                    End If

                Case "TOPDATA"
                    If objTOPDATA_ONLINE IsNot Nothing Then
                        objTOPDATA = objTOPDATA_ONLINE
                    Else
                        objTOPDATA = New Inner(minhaSESSAO)
                    End If
                    stRESP = objTOPDATA.RecebeDigitais(stEQUIP, Lista)
                    objTOPDATA = Nothing

                Case "IR/Schlage".ToUpper
                    objIR = New IRHandKey(minhaSESSAO)
                    stRESP = objIR.RecebeListaDigitais(stEQUIP, Lista)
                    objIR.Dispose()
                    objIR = Nothing

                Case "DIGICON"
                    objMCANET = New DigiconMCANet(minhaSESSAO)
                    stRESP = objMCANET.RecebeDigitais(stEQUIP, Lista)
                    objMCANET = Nothing

                Case "TECNIBRA"
                    objIHM = New TecnibraTCAIHM(minhaSESSAO)
                    objIHM.InformaEquipamento(stEQUIP)
                    objIHM.Conectar()
                    stRESP = objIHM.RecebeDigitais(Lista)
                    objIHM.Desconectar()
                    objIHM = Nothing

                Case "TRIX"
                    objTRIX = New TrixXTM(minhaSESSAO)
                    stRESP = objTRIX.RecebeDigitais(stEQUIP, Lista)
                    objTRIX = Nothing

                Case "ANVIZ"
                    If objANVIZ Is Nothing Then
                        objANVIZ = New Anviz(minhaSESSAO)
                    End If
                    stRESP = objANVIZ.RecebeDigitais(stEQUIP, Lista)
            End Select
        End If

        If Not ComunicandoServidor Then
            If stEQUIP.Online Then
                EnviaComandoConectar(stEQUIP.ID)
            End If
            objEquip.MarcaComunicando(IDEquipamento, False)
        End If

        Return stRESP
    End Function

    ''' <summary>
    ''' Sends the templates in Lista to one equipment. Rows are first filtered by
    ''' PreparaListaDigitaisEnvio to the equipment's biometric type. If none remain, no device or
    ''' service call is made and no send date changes, but the flag is still released. An empty
    ''' Lista returns before taking the flag, and any exception is logged and the current stRESP
    ''' returned.
    ''' </summary>
    Public Function EnviaDigitais(ByVal IDEquipamento As Integer, ByRef Lista As DataTableListaDigitais, Optional ByVal ComunicandoServidor As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim objEquip As New Equipamentos(minhaSESSAO)
        Dim stEQUIP As New Equipamentos.stuEQUIPAMENTO
        ' Captured once so every template stamped below gets the same date and time.
        Dim DataEnvio As Date = Date.Now

        Dim achouMarca As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        Dim stRESP As New stuRESPOSTA_OFFLINE
        Dim objPessoasDigitais As New PessoasDigitais(minhaSESSAO)

        Try
            objEquip.LocalizarEquipamento(IDEquipamento, stEQUIP)

            Dim listaDigitaisSemRots As DataTableListaDigitais

            If Not ComunicandoServidor Then
                If Lista.Rows.Count = 0 Then Return stRESP

                If Not objEquip.MarcaComunicando(IDEquipamento, True) Then
                    stRESP.ErroComunicacao = True
                    stRESP.MensagemErro = MSG_JA_COMUNICANDO
                    Return stRESP
                End If
            End If

            ' Filtering happens after the flag is taken and before the online link is paused, so
            ' an equipment with no matching templates is never paused.
            listaDigitaisSemRots = PreparaListaDigitaisEnvio(Lista, objEquip.RetornaTipoBiometria(stEQUIP.ID))

            If listaDigitaisSemRots.Rows.Count > 0 Then
                If Not ComunicandoServidor AndAlso stEQUIP.Online Then
                    EnviaComandoDescontectar(stEQUIP.ID)
                End If

                If stEQUIP.ComunicarServidor And Not ComunicandoServidor Then
                    Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
                    Try

                        Dim objProxy As IWCFServicoOnline, enderecoNetTcp As NetTcpBinding = New NetTcpBinding
                        enderecoNetTcp.Security.Mode = System.ServiceModel.SecurityMode.None
                        enderecoNetTcp.OpenTimeout = New TimeSpan(0, 0, 3)
                        enderecoNetTcp.SendTimeout = TimeSpan.MaxValue
                        enderecoNetTcp.ReceiveTimeout = TimeSpan.MaxValue
                        channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
                        objProxy = channelFac.CreateChannel()
                        ' The forwarded call receives the caller's unfiltered Lista rather than
                        ' listaDigitaisSemRots.
                        stRESP = objProxy.EnviaDigitais(IDEquipamento, Lista)
                        channelFac.Close()

                    Catch exPnf As EndpointNotFoundException
                        If channelFac IsNot Nothing Then channelFac.Abort()
                        stRESP.ErroComunicacao = True
                        stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o servidor")
                    Catch ex As Exception
                        If channelFac IsNot Nothing Then channelFac.Abort()
                        Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                        stRESP.ErroComunicacao = True
                        stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao conectar com o servidor")
                    End Try
                Else

                    Select Case achouMarca.RetornaMarca(stEQUIP.Tipo, , ).ToUpper
                        Case "HENRY"
                            If stEQUIP.Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                                objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
                                stRESP = objPRIMME.EnviaDigitais(stEQUIP, listaDigitaisSemRots)
                                objPRIMME = Nothing
                            Else
                                If objHENRY7X_ONLINE IsNot Nothing Then
                                    objHENRY7x = objHENRY7X_ONLINE
                                    objHENRY7x.ComunicandoServidor = True
                                End If

                                If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)

                                stRESP = objHENRY7x.EnviaDigitais(stEQUIP, listaDigitaisSemRots)
                            End If

                        Case "TOPDATA"
                            If objTOPDATA_ONLINE IsNot Nothing Then
                                objTOPDATA = objTOPDATA_ONLINE
                            Else
                                objTOPDATA = New Inner(minhaSESSAO)
                            End If
                            stRESP = objTOPDATA.EnviaDigitais(stEQUIP, listaDigitaisSemRots)
                            objTOPDATA = Nothing

                        Case "IR/Schlage".ToUpper
                            objIR = New IRHandKey(minhaSESSAO)
                            stRESP = objIR.EnviaDigitais(stEQUIP, listaDigitaisSemRots)
                            objIR.Dispose()
                            objIR = Nothing

                        Case "DIGICON"
                            objMCANET = New DigiconMCANet(minhaSESSAO)
                            stRESP = objMCANET.EnviaDigitais(stEQUIP, listaDigitaisSemRots)
                            objMCANET = Nothing

                        Case "TECNIBRA"
                            objIHM = New TecnibraTCAIHM(minhaSESSAO)
                            objIHM.InformaEquipamento(stEQUIP)
                            objIHM.Conectar()
                            stRESP = objIHM.EnviaDigitais(listaDigitaisSemRots)
                            objIHM.Desconectar()
                            objIHM = Nothing

                        Case "TRIX"
                            objTRIX = New TrixXTM(minhaSESSAO)
                            stRESP = objTRIX.EnviaDigitais(stEQUIP, listaDigitaisSemRots)
                            objTRIX = Nothing

                        Case "ANVIZ"
                            If objANVIZ Is Nothing Then
                                objANVIZ = New Anviz(minhaSESSAO)
                            End If
                            stRESP = objANVIZ.EnviaDigitais(stEQUIP, listaDigitaisSemRots)
                    End Select
                End If
                If Not ComunicandoServidor Then
                    If Not stRESP.ErroComunicacao Then
                        ' Send dates are stamped for every row of the caller's Lista, each
                        ' resolved from its template_codigo with RetornaID.
                        For Each drRow As DataRow In Lista.Rows
                            objPessoasDigitais.AtualizaDataEnvio(objPessoasDigitais.RetornaID(drRow("template_codigo").ToString), IDEquipamento, DataEnvio)
                        Next drRow
                    End If

                    If stEQUIP.Online Then
                        EnviaComandoConectar(stEQUIP.ID)
                    End If
                End If
            End If

            ' Releasing the flag sits outside the filtered-rows block so it runs whether or not
            ' templates were sent.
            If Not ComunicandoServidor Then
                objEquip.MarcaComunicando(IDEquipamento, False)
            End If
        Catch ex As Exception
            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
        End Try

        Return stRESP

    End Function

    ''' <summary>
    ''' Asks the service to stop its online session with the equipment and returns the service's
    ''' answer. It returns False without contacting anything when ServicoRodando is False, when
    ''' mNAO_ALTERAR_ONLINE is set, or when EhHenry7xComunicarServidor is True. Errors are logged
    ''' and give False, and callers in this class ignore the result.
    ''' </summary>
    Public Function EnviaComandoDescontectar(ByVal IDEquipamento As Integer) As Boolean
        If Not ServicoRodando(minhaSESSAO) Then Return False
        If mNAO_ALTERAR_ONLINE Then Return False
        ' This check loads the equipment from the database again on every call.
        If EhHenry7xComunicarServidor(IDEquipamento) Then Return False

        Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
        Try
            Dim objProxy As IWCFServicoOnline
            Dim enderecoNetTcp As NetTcpBinding = New NetTcpBinding
            Dim aux As Boolean
            ' Short 2-second limits for open, send and receive keep an unreachable service from
            ' holding up the operation that asked for the pause.
            Dim tsTimeout As New TimeSpan(0, 0, 2)

            enderecoNetTcp.Security.Mode = SecurityMode.None
            enderecoNetTcp.OpenTimeout = tsTimeout
            enderecoNetTcp.ReceiveTimeout = tsTimeout
            enderecoNetTcp.SendTimeout = tsTimeout

            channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
            ' The factory is opened explicitly with the same 2-second limit before the channel is
            ' created.
            channelFac.Open(tsTimeout)
            objProxy = channelFac.CreateChannel()
            aux = objProxy.PararEquipamentoServidor(IDEquipamento)

            channelFac.Close()
            Return aux
        Catch ex As Exception
            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
            If channelFac IsNot Nothing Then channelFac.Abort()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counterpart of EnviaComandoDescontectar that asks the service to resume the online session.
    ''' It has the same early returns and 2-second limits, but failures are only answered with False
    ''' and are not logged.
    ''' </summary>
    Public Function EnviaComandoConectar(ByVal IDEquipamento As Integer) As Boolean
        If Not ServicoRodando(minhaSESSAO) Then Return False
        If mNAO_ALTERAR_ONLINE Then Return False
        If EhHenry7xComunicarServidor(IDEquipamento) Then Return False

        Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
        Try
            Dim objProxy As IWCFServicoOnline
            Dim enderecoNetTcp As NetTcpBinding = New NetTcpBinding
            Dim aux As Boolean
            Dim tsTimeout As New TimeSpan(0, 0, 2)

            enderecoNetTcp.Security.Mode = SecurityMode.None
            enderecoNetTcp.OpenTimeout = tsTimeout
            enderecoNetTcp.ReceiveTimeout = tsTimeout
            enderecoNetTcp.SendTimeout = tsTimeout

            channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
            channelFac.Open(tsTimeout)
            objProxy = channelFac.CreateChannel()
            aux = objProxy.ConectarOnlineEquipamentoServidor(IDEquipamento)

            channelFac.Close()

            Return aux
        Catch ex As Exception
            If channelFac IsNot Nothing Then channelFac.Abort()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True only for equipment with ComunicarServidor set, VersaoEpron 7 and the brand tested
    ''' below. For such equipment the pause and resume requests are skipped entirely.
    ''' </summary>
    Private Function EhHenry7xComunicarServidor(ByVal idEquipamento As Integer) As Boolean
        Dim Equipamentos As Equipamentos = New Equipamentos(minhaSESSAO)
        Dim stEQUIP As Equipamentos.stuEQUIPAMENTO = Nothing
        Dim obj As ListaEquipamentosDisponiveis = New ListaEquipamentosDisponiveis(minhaSESSAO, False)

        Equipamentos.LocalizarEquipamento(idEquipamento, stEQUIP)

        If stEQUIP.ComunicarServidor AndAlso stEQUIP.VersaoEpron = 7 AndAlso obj.RetornaMarca(stEQUIP.Tipo, , ).ToUpper.Equals("HENRY") Then
            Return True
        End If

        Return False
    End Function


    ''' <summary>
    ''' Collects records from a generic model equipment. It runs the model's collector program and
    ''' waits, reads the fixed-width file named by rec_nome_arquivo, and turns each valid line into
    ''' a stuDADOSOFFLINE also written through ArquivoDeBatidas. It then imports the list with
    ''' ProcessaRegistrosOffline and deletes the file. A missing model row, or a NULL program or
    ''' file name, returns a model configuration error; SalvarArquivo runs on both that path and the
    ''' normal one.
    ''' </summary>
    Private Function RecebeDadosCadModelos(ByRef stEQUIP As Equipamentos.stuEQUIPAMENTO, Optional ByRef dtREJEITADOS As DataTableRejeitados = Nothing) As stuRESPOSTA_OFFLINE
        Dim objConsultas As New Consultas(minhaSESSAO)
        Dim stRESP As New stuRESPOSTA_OFFLINE
        Dim stDADOS As New stuDADOSOFFLINE
        Dim caminho_prog As String = ""
        Dim pasta_prog As String = ""
        Dim pos As Integer

        Dim argumentos As String = ""
        Dim lista As New List(Of stuDADOSOFFLINE)

        Dim pos_dia As Integer
        Dim pos_mes As Integer
        Dim pos_ano As Integer
        Dim fim_dia As Integer
        Dim fim_mes As Integer
        Dim fim_ano As Integer

        Dim dtEQUIP_MODELO As DataTable
        Dim drEQUIP As DataRow
        Dim strCrachaAux As String = ""
        Dim strSentidoAux As String = ""

        Dim strDataAux As String = ""
        Dim strHoraAux As String = ""
        Dim strEquipAux As String = ""
        Dim strFuncaoAux As String = "255"
        Dim sentido_palavra As String = ""
        Dim sentido_palavra_sai As String = ""

        Dim dtRetorno As DataTable
        Dim erroConversaoData As Boolean
        Dim formato_data As String = ""
        Dim lines As String
        Dim leitor As StreamReader
        Dim Arquivo As ArquivoDeBatidas

        ' Collects every accepted line through InsereRegistro; SalvarArquivo at FIM_ROTINA writes
        ' it out.
        Arquivo = New ArquivoDeBatidas(minhaSESSAO)

        dtEQUIP_MODELO = objConsultas.RetornaTabela("select * from equipamentos_modelos where id = " & stEQUIP.Tipo.ToString, 0)
        If dtEQUIP_MODELO.Rows.Count = 0 OrElse IsDBNull(dtEQUIP_MODELO.Rows(0).Item("prg_rec_dados")) OrElse IsDBNull(dtEQUIP_MODELO.Rows(0).Item("rec_nome_arquivo")) Then
            stRESP.ErroComunicacao = True
            stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Falha na configuração do modelo")
            GoTo FIM_ROTINA
        End If

        drEQUIP = dtEQUIP_MODELO.Rows(0)

        ' buscar_diretorio_sistema prefixes the application path to both the collector program and
        ' the output file name.
        If CBool(drEQUIP.Item("buscar_diretorio_sistema")) Then
            pasta_prog = minhaSESSAO.CaminhoApp
            caminho_prog = minhaSESSAO.CaminhoApp
        End If
        pasta_prog &= drEQUIP.Item("prg_rec_dados").ToString
        caminho_prog &= drEQUIP.Item("rec_nome_arquivo").ToString

        If Not IsDBNull(drEQUIP.Item("rec_sentido_palavra_sai")) Then sentido_palavra_sai = drEQUIP.Item("rec_sentido_palavra_sai").ToString

        ' The date pattern is lower-cased and "y" becomes "a", so only the letters d, m and a mark
        ' positions; "yyyyMMdd" becomes "aaaammdd".
        If Not IsDBNull(drEQUIP.Item("formato_data")) Then
            formato_data = drEQUIP.Item("formato_data").ToString.ToLower
            formato_data = formato_data.Replace("y", "a")
        End If

        ' Same command handling as EnviaConfiguracoes: " /N" becomes " " plus the equipment code,
        ' and text after ".exe" becomes the arguments.
        If pasta_prog.Contains(" /N") Then pasta_prog = pasta_prog.Replace(" /N", " " & stEQUIP.Codigo)
        pos = pasta_prog.IndexOf(".exe", StringComparison.CurrentCultureIgnoreCase)

        If pos <> -1 Then

            pos += 4
            argumentos = pasta_prog.Substring(pos)
            pasta_prog = pasta_prog.Substring(0, pos).Trim
        End If

        ' Shell with Wait True blocks until the collector exits, so the output file is complete
        ' before it is read.
        Shell("""" & pasta_prog & """" & argumentos, AppWinStyle.NormalFocus, True)

        If Not File.Exists(caminho_prog) Then
            stRESP.ErroComunicacao = True
            stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Arquivo não encontrado") & ": " & caminho_prog
        Else
            ' Each line of the file is one record; the field positions come from the model row.
            leitor = New StreamReader(caminho_prog)

            While Not leitor.EndOfStream
                lines = leitor.ReadLine

                strDataAux = ""
                strHoraAux = ""
                strCrachaAux = ""
                strEquipAux = ""
                strFuncaoAux = "255"
                sentido_palavra = ""

                ' Each field is cut using a 1-based start column and a length from the model row.
                ' rec_cracha_ini 5 with rec_cracha_tam 8 takes characters 5 to 12. A line too
                ' short for a field, or a NULL column, is caught and leaves that field at its
                ' per-line reset value.
                Try
                    strCrachaAux = lines.Substring(CInt(drEQUIP.Item("rec_cracha_ini")) - 1, CInt(drEQUIP.Item("rec_cracha_tam"))).Trim
                Catch ex As Exception
                End Try

                Try
                    strDataAux = lines.Substring(CInt(drEQUIP.Item("rec_data_ini")) - 1, CInt(drEQUIP.Item("rec_data_tam"))).Trim
                Catch ex As Exception
                End Try

                Try
                    strHoraAux = lines.Substring(CInt(drEQUIP.Item("rec_hora_ini")) - 1, CInt(drEQUIP.Item("rec_hora_tam"))).Trim
                Catch ex As Exception
                End Try

                Try
                    strEquipAux = lines.Substring(CInt(drEQUIP.Item("rec_equip_ini")) - 1, CInt(drEQUIP.Item("rec_equip_tam"))).Trim
                    strEquipAux = Comum.modPUBLICO.TiraZerosEsquerda(strEquipAux)
                Catch ex As Exception
                End Try

                Try
                    sentido_palavra = lines.Substring(CInt(drEQUIP.Item("rec_sentido_ini")) - 1, CInt(drEQUIP.Item("rec_sentido_tam"))).Trim
                Catch ex As Exception
                End Try

                Try
                    ' strFuncaoAux is reset to "255" on each line, so lines without a function
                    ' column produce Funcao 255, which ProcessaRegistrosOffline treats as no
                    ' function.
                    strFuncaoAux = lines.Substring(CInt(drEQUIP.Item("rec_funcao_ini")) - 1, CInt(drEQUIP.Item("rec_funcao_tam"))).Trim
                Catch ex As Exception
                End Try

                ' The date is rebuilt as day/month/year from the first and last index of each
                ' letter in the pattern. With "aaaammdd", the day is cut from positions 6 to 7,
                ' the month from 4 to 5 and the year from 0 to 3. A pattern missing a letter makes
                ' Substring throw, which is swallowed and leaves the raw text for IsDate.
                If formato_data.Length <> 0 Then
                    Try
                        'dia/mes/ano
                        pos_dia = formato_data.IndexOf("d"c)
                        fim_dia = formato_data.LastIndexOf("d"c)
                        pos_mes = formato_data.IndexOf("m"c)
                        fim_mes = formato_data.LastIndexOf("m"c)
                        pos_ano = formato_data.IndexOf("a"c)
                        fim_ano = formato_data.LastIndexOf("a"c)

                        strDataAux = strDataAux.Substring(pos_dia, fim_dia - pos_dia + 1) & "/" & strDataAux.Substring(pos_mes, fim_mes - pos_mes + 1) & "/" & strDataAux.Substring(pos_ano, fim_ano - pos_ano + 1)
                    Catch ex As Exception
                    End Try
                End If

                ' Times of 4 or 5 characters take the first two and last two as hours and minutes,
                ' so "0830" and "08h30" both become "08:30:00". Six characters turn "083015" into
                ' "08:30:15", and other lengths pass unchanged to IsDate.
                If strHoraAux.Length >= 4 And strHoraAux.Length <= 5 Then
                    strHoraAux = strHoraAux.Substring(0, 2) & ":" & strHoraAux.Substring(strHoraAux.Length - 2, 2) & ":00"
                ElseIf strHoraAux.Length = 6 Then
                    strHoraAux = strHoraAux.Substring(0, 2) & ":" & strHoraAux.Substring(2, 2) & ":" & strHoraAux.Substring(4, 2)
                End If
                erroConversaoData = False

                'tentando converter em datetime
                If Not IsDate(strDataAux) Then erroConversaoData = True
                ' A line is kept only if both the rebuilt date and the time pass IsDate; other
                ' lines are skipped and never reach the rejection table.
                If Not IsDate(strHoraAux) Then erroConversaoData = True

                If Not erroConversaoData Then
                    stDADOS.Data = CDate(strDataAux)
                    ' TryParse leaves Funcao at 0 when the text is not numeric.
                    Integer.TryParse(strFuncaoAux, stDADOS.Funcao)

                    stDADOS.Hora = strHoraAux
                    stDADOS.EquipamentoCodigo = stEQUIP.Codigo
                    stDADOS.EquipamentoID = stEQUIP.ID
                    ' The equipment code from the line, after TiraZerosEsquerda, redirects the
                    ' record to that equipment when a row with that codigo exists. Otherwise the
                    ' record keeps the polled equipment's ID and code.
                    dtRetorno = objConsultas.RetornaTabela("select id from equipamentos where codigo = '" & strEquipAux.Replace("'", "''") & "'", 0)

                    If dtRetorno.Rows.Count <> 0 Then
                        stDADOS.EquipamentoID = CInt(dtRetorno.Rows(0).Item(0))
                        stDADOS.EquipamentoCodigo = strEquipAux
                    End If

                    dtRetorno.Dispose()

                    stDADOS.Matricula = strCrachaAux
                    ' Direction defaults to Entrada and becomes Saida only when both the line's
                    ' direction text and rec_sentido_palavra_sai are non-empty and equal, ignoring
                    ' case.
                    stDADOS.TipoRegistro = TiposRegistroAcesso.Entrada

                    If sentido_palavra.Length <> 0 And sentido_palavra_sai.Length <> 0 Then
                        If sentido_palavra.Equals(sentido_palavra_sai, StringComparison.CurrentCultureIgnoreCase) Then stDADOS.TipoRegistro = TiposRegistroAcesso.Saida
                    End If

                    stDADOS.Negado = False
                    stDADOS.Confirmado = True

                    ' Each accepted line is also appended through ArquivoDeBatidas; Integer.Parse
                    ' requires EquipamentoCodigo to be numeric text.
                    Arquivo.InsereRegistro(stDADOS.Matricula, stDADOS.Data, stDADOS.Hora, stDADOS.TipoRegistro = TiposRegistroAcesso.Saida, Integer.Parse(stDADOS.EquipamentoCodigo), CByte(stDADOS.Funcao), False, False, True, stDADOS.TipoPeriferico)
                    lista.Add(stDADOS)
                End If
            End While

            leitor.Close()
            leitor.Dispose()

            stRESP.ErroComunicacao = False
            stRESP.MensagemErro = ""
            ' RegistrosProcessados counts the lines accepted by the parser, before
            ' ProcessaRegistrosOffline rejects any unknown badges.
            stRESP.RegistrosProcessados = lista.Count

            ProcessaRegistrosOffline(lista, dtREJEITADOS)

            lista = Nothing
            ' The collector's output file is removed after import, with any delete error ignored,
            ' so the next collection does not read the same lines again.
            Try
                File.Delete(caminho_prog)
            Catch ex As Exception
            End Try
        End If

FIM_ROTINA:

        Arquivo.SalvarArquivo()

        dtEQUIP_MODELO.Dispose()

        Return stRESP

    End Function

    ''' <summary>
    ''' Exports schedules and people for a generic model equipment as two fixed-width files,
    ''' hor_sai.txt and fun_sai.txt, in the folder of the model's send program, then runs that
    ''' program and waits. A missing model row or a NULL prg_env_dados yields the model
    ''' configuration error. A failure while building the schedule file or reading people returns
    ''' early with a table error, and the program is not run.
    ''' </summary>
    Private Function EnviaDadosModelo(ByRef stEQUIP As Equipamentos.stuEQUIPAMENTO, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean) As stuRESPOSTA_OFFLINE
        Dim caminho_dir As String = ""
        Dim aux As String = ""
        Dim dtNIV, dtFUN, dtPES, dtEQUIP_MODELO As DataTable
        Dim drEQUIP As DataRow
        Dim ii, jj As Integer
        Dim sql As StringBuilder
        Dim ira_excluir As Boolean
        Dim nivel As Integer
        Dim objConsultas As Consultas
        Dim argumentos As String = ""
        Dim pos As Integer
        Dim writer As StreamWriter

        Dim stRESP As New stuRESPOSTA_OFFLINE

        objConsultas = New Consultas(minhaSESSAO)
        aux = ""
        argumentos = ""
        caminho_dir = ""
        sql = New StringBuilder
        dtEQUIP_MODELO = objConsultas.RetornaTabela("select * from equipamentos_modelos where id = " & stEQUIP.Tipo.ToString, 0)

        If dtEQUIP_MODELO.Rows.Count = 0 OrElse IsDBNull(dtEQUIP_MODELO.Rows(0).Item("prg_env_dados")) Then
            stRESP.ErroComunicacao = True
            stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Falha na configuração do modelo")
            GoTo FIM_ROTINA
        Else
            drEQUIP = dtEQUIP_MODELO.Rows(0)

            If CBool(drEQUIP.Item("buscar_diretorio_sistema")) Then caminho_dir = minhaSESSAO.CaminhoApp
            caminho_dir &= drEQUIP.Item("prg_env_dados").ToString
            If caminho_dir.Contains(" /N") Then caminho_dir = caminho_dir.Replace(" /N", " " & stEQUIP.Codigo)
            pos = caminho_dir.IndexOf(".exe", StringComparison.CurrentCultureIgnoreCase)
            If pos <> -1 Then

                pos += 4
                argumentos = caminho_dir.Substring(pos)
                caminho_dir = caminho_dir.Substring(0, pos).Trim
            End If
            ' The output folder is everything up to and including the last backslash of the
            ' program path. With no backslash, pos is -1 and the folder is empty, so the files go
            ' to the current directory.
            pos = caminho_dir.LastIndexOf("\"c)
            aux = caminho_dir.Substring(0, pos + 1)

            Try
                ' dtNIV first holds every schedule item; later in this method it is reassigned to
                ' this equipment's level assignments.
                dtNIV = objConsultas.RetornaTabela("select * from horarios_itens order by horario_id", 0)
                dtFUN = objConsultas.RetornaTabela("select id from horarios where id > 2 order by id", 0)

                writer = New StreamWriter(aux & "hor_sai.txt")
                For ii = 0 To dtFUN.Rows.Count - 1

                    ' Each schedule with id above 2 gets seven lines, one per nivel from 1 to 7. A
                    ' line is the id in two digits and the nivel digit, so schedule 5 at nivel 3
                    ' starts "053". Then come the inicio and fim of each item of that schedule
                    ' whose flag for this nivel is true, ordered by inicio.
                    For nivel = 1 To 7
                        sql.Length = 0
                        sql.Append(CInt(dtFUN.Rows(ii).Item(0)).ToString("00"))
                        sql.Append(nivel)

                        With dtNIV.DefaultView
                            .RowFilter = "horario_id = " & dtFUN.Rows(ii).Item(0).ToString
                            .Sort = "inicio"

                            For jj = 0 To .Count - 1
                                ' The flag is read by column position: nivel 1 to 7 uses columns 4
                                ' to 10 of the horarios_itens row.
                                If CBool(.Item(jj).Item(nivel + 3)) Then
                                    sql.Append(.Item(jj).Item("inicio"))
                                    sql.Append(.Item(jj).Item("fim"))
                                End If

                            Next
                        End With

                        ' Lines are cut or space-padded to exactly 60 characters, so extra item
                        ' pairs beyond that width are dropped.
                        If sql.Length >= 60 Then
                            sql.Length = 60
                        Else
                            sql.Append(" "c, 60 - sql.Length)
                        End If

                        writer.WriteLine(sql.ToString)
                    Next
                Next

                writer.Close()

                dtNIV.Dispose()
            Catch ex As Exception
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao abrir tabela") & " " & minhaSESSAO.TraduzPalavra("de").ToLower & " " & minhaSESSAO.TraduzPalavra("horários").ToLower
                Return stRESP
            End Try

            ' Level assignments for this equipment, filtered per person below by nivel_id.
            dtNIV = objConsultas.RetornaTabela("select nivel_id, horario_id from niveis_itens where equipamento_id = " & stEQUIP.ID.ToString, 0)

            sql.Length = 0
            sql.Append("SELECT n_identificador, sem_digital, horario_id, estado, nome, id ")
            sql.Append("FROM pessoas ")
            sql.Append("WHERE n_identificador is not null")

            If SomenteSemDigital Then
                sql.Append(" AND sem_digital = ")
                sql.Append(objConsultas.BooleanSQL(True))
            End If

            If IgnorarBloqueados Then
                sql.Append(" AND estado <> ")
                sql.Append(1)
            End If

            ' Casting n_identificador to bigint orders people numerically rather than as text.
            sql.Append(" ORDER BY cast(n_identificador as bigint)")

            Try
                dtPES = objConsultas.RetornaTabela(sql.ToString(), 0)
            Catch ex As Exception
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao abrir tabela") & " " & minhaSESSAO.TraduzPalavra("de").ToLower & " " & minhaSESSAO.TraduzPalavra("pessoas").ToLower
                Return stRESP
            End Try

            ' The people file is written to the same folder as hor_sai.txt.
            writer = New StreamWriter(aux & "fun_sai.txt")
            For ii = 0 To dtPES.Rows.Count - 1
                nivel = 0

                ' Level per person: an active person with horario_id 1 takes the schedule of their
                ' level on this equipment. That is 998 if the level has no entry in niveis_itens
                ' and 999 if it maps to schedule 1. Any other horario_id is used directly; Livre
                ' gives 999, and Bloqueado or any other state gives 998.
                Select Case CByte(dtPES.Rows(ii).Item("estado"))
                    Case TipoEstadoPessoa.Ativo
                        If CInt(dtPES.Rows(ii).Item("horario_id")) = 1 Then
                            'Neutro
                            jj = Comum.modPUBLICO.RetornaNivelIDPorPessoaEquipamento(dtPES.Rows(ii).Item("id"), stEQUIP.ID, minhaSESSAO)
                            dtNIV.DefaultView.RowFilter = "nivel_id = " & jj.ToString
                            If dtNIV.DefaultView.Count = 0 Then
                                'Bloquear por falta de definição
                                nivel = 998
                            ElseIf CInt(dtNIV.DefaultView.Item(0).Item("horario_id")) = 1 Then
                                nivel = 999
                            Else
                                nivel = CInt(dtNIV.DefaultView.Item(0).Item("horario_id"))
                            End If
                        Else
                            nivel = dtPES.Rows(ii).Item("horario_id")
                        End If

                    Case TipoEstadoPessoa.Livre
                        nivel = 999 'LIBERADO

                    Case TipoEstadoPessoa.Bloqueado
                        nivel = 998 'BLOQUEADO

                    Case Else
                        nivel = 998
                End Select

                ' With IgnorarBloqueados, people whose computed level is 998 are left out of the
                ' file. That also drops active people whose level has no entry for this equipment.
                If IgnorarBloqueados And nivel = 998 Then
                    ira_excluir = True
                Else
                    ira_excluir = False
                End If

                If Not ira_excluir Then
                    sql.Length = 0
                    ' Each person line is 74 characters: n_identificador zero-padded to 20, the
                    ' level in 3 digits, "N" when sem_digital is set or "S" otherwise, and the
                    ' name cut or padded to 50. Identifier 123 at level 7 with fingerprints starts
                    ' "00000000000000000123007S".
                    sql.Append(dtPES.Rows(ii).Item("n_identificador").ToString.PadLeft(20, "0"c))
                    sql.Append(nivel.ToString("000"))
                    If CBool(dtPES.Rows(ii).Item("sem_digital")) Then
                        sql.Append("N")
                    Else
                        sql.Append("S")
                    End If

                    If dtPES.Rows(ii).Item("nome").ToString.Length >= 50 Then
                        sql.Append(dtPES.Rows(ii).Item("nome").ToString.Substring(0, 50))
                    Else
                        sql.Append(dtPES.Rows(ii).Item("nome").ToString.PadRight(50))
                    End If

                    writer.WriteLine(sql.ToString)
                End If
            Next

            writer.Close()
            writer.Dispose()

            dtNIV.Dispose()
            dtPES.Dispose()
            dtFUN.Dispose()
            dtEQUIP_MODELO.Dispose()

            ' The send program runs only after both files are closed, and Shell waits for it to
            ' exit before the response is returned.
            Shell("""" & caminho_dir & """" & argumentos, AppWinStyle.NormalFocus, True)

        End If

FIM_ROTINA:

        Return stRESP

    End Function

    Private Sub objSF_Mensagem(ByVal Texto As String) Handles objSF.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

    ''' <summary>
    ''' Sends equipment-specific messages using the shared frame. Only one brand case is handled,
    ''' split between VersaoEpron 6 and the kept objHENRY7x instance, and other brands return an
    ''' empty, error-free response. objHENRY7X_ONLINE is not consulted here.
    ''' </summary>
    Public Function EnviaMensagensEspeficicas(ByVal id_equip As Integer, Optional ByVal ComunicandoServidor As Boolean = False) As stuRESPOSTA_OFFLINE

        Dim objEquip As New Equipamentos(minhaSESSAO)
        Dim achouMarca As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        Dim stEQUIP As New Equipamentos.stuEQUIPAMENTO
        Dim stRESP As New stuRESPOSTA_OFFLINE

        objEquip.LocalizarEquipamento(id_equip, stEQUIP)

        If Not ComunicandoServidor Then
            If Not objEquip.MarcaComunicando(id_equip, True) Then
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = MSG_JA_COMUNICANDO
                Return stRESP
            End If

            If stEQUIP.Online Then
                EnviaComandoDescontectar(stEQUIP.ID)
            End If
        End If

        If stEQUIP.ComunicarServidor And Not ComunicandoServidor Then
            Dim channelFac As ChannelFactory(Of IWCFServicoOnline) = Nothing
            Try
                Dim objProxy As IWCFServicoOnline, enderecoNetTcp As NetTcpBinding = New NetTcpBinding
                enderecoNetTcp.Security.Mode = System.ServiceModel.SecurityMode.None
                enderecoNetTcp.OpenTimeout = New TimeSpan(0, 0, 3)
                enderecoNetTcp.SendTimeout = TimeSpan.MaxValue
                enderecoNetTcp.ReceiveTimeout = TimeSpan.MaxValue
                channelFac = New ChannelFactory(Of IWCFServicoOnline)(enderecoNetTcp, "net.tcp://" & ip_servidor & ":" & porta)
                objProxy = channelFac.CreateChannel()
                stRESP = objProxy.EnviaMensagensEspeficicas(id_equip)
                channelFac.Close()

            Catch exPnf As EndpointNotFoundException
                If channelFac IsNot Nothing Then channelFac.Abort()
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o servidor")
            Catch ex As Exception
                If channelFac IsNot Nothing Then channelFac.Abort()
                Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                stRESP.ErroComunicacao = True
                stRESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao conectar com o servidor")
            End Try
        Else

            Select Case achouMarca.RetornaMarca(stEQUIP.Tipo, , ).ToUpper
                Case "HENRY"
                    If stEQUIP.VersaoEpron = 6 Then
                        objHENRY6x = New Henry6x(minhaSESSAO)
                        stRESP = objHENRY6x.EnviaMensagensEspecificas(stEQUIP)
                        objHENRY6x = Nothing
                    Else
                        If objHENRY7x Is Nothing Then objHENRY7x = New Henry7x(minhaSESSAO)
                        stRESP = objHENRY7x.EnviaMensagensEspecificas(stEQUIP)
                    End If
            End Select
        End If

        If Not ComunicandoServidor Then
            If stEQUIP.Online Then
                EnviaComandoConectar(stEQUIP.ID)
            End If
            objEquip.MarcaComunicando(id_equip, False)
        End If
        Return stRESP
    End Function

    ''' <summary>
    ''' Returns a fixed template limit for each biometric type: 10, 2 or 1 depending on the type,
    ''' and 0 for NaoInformado or any type not listed.
    ''' </summary>
    Public Function RetornaQuantidadeMaxDigitais(ByVal TipoBiometria As ScannersDigitais.TiposBiometrias) As Integer
        Dim objConsultas As New Consultas(minhaSESSAO)

        Select Case TipoBiometria
            Case ScannersDigitais.TiposBiometrias.Anviz
                Return 10
            Case ScannersDigitais.TiposBiometrias.Topdata
                Return 1
            Case ScannersDigitais.TiposBiometrias.HandKey
                Return 1
            Case ScannersDigitais.TiposBiometrias.DigiconSagem
                Return 1
            Case ScannersDigitais.TiposBiometrias.TecnibraIhm
                Return 10
            Case ScannersDigitais.TiposBiometrias.PrimmeArgos
                Return 10
            Case ScannersDigitais.TiposBiometrias.Galnelia
                Return 10
            Case ScannersDigitais.TiposBiometrias.Henry7x
                Return 10
            Case ScannersDigitais.TiposBiometrias.TrixXTM
                Return 2
            Case ScannersDigitais.TiposBiometrias.NaoInformado
                Return 0
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Builds the list of biometric types present in the installation by running one existence
    ''' query per equipment tipo code. Each type appears at most once, in the fixed order of the
    ''' checks, and tipo codes 3 and 4 both yield the same type. With none of these codes present
    ''' the array is empty.
    ''' </summary>
    Public Function RetornaListaBiometrias() As ScannersDigitais.TiposBiometrias()
        Dim objConsultas As New Consultas(minhaSESSAO)
        Dim lista As New List(Of ScannersDigitais.TiposBiometrias)

        If objConsultas.TemRegistros("select id from equipamentos where tipo = 14", 1) Then
            lista.Add(ScannersDigitais.TiposBiometrias.HandKey)
        End If

        If objConsultas.TemRegistros("select id from equipamentos where tipo in (3, 4)", 1) Then
            lista.Add(ScannersDigitais.TiposBiometrias.Henry7x)
        End If

        If objConsultas.TemRegistros("select id from equipamentos where tipo = 5", 1) Then
            lista.Add(ScannersDigitais.TiposBiometrias.Topdata)
        End If

        If objConsultas.TemRegistros("select id from equipamentos where tipo = 8", 1) Then
            lista.Add(ScannersDigitais.TiposBiometrias.DigiconSagem)
        End If

        If objConsultas.TemRegistros("select id from equipamentos where tipo = 12", 1) Then
            lista.Add(ScannersDigitais.TiposBiometrias.TecnibraIhm)
        End If

        If objConsultas.TemRegistros("select id from equipamentos where tipo = 11", 1) Then
            lista.Add(ScannersDigitais.TiposBiometrias.TrixXTM)
        End If

        If objConsultas.TemRegistros("select id from equipamentos where tipo = 17", 1) Then
            lista.Add(ScannersDigitais.TiposBiometrias.PrimmeArgos)
        End If

        If objConsultas.TemRegistros("select id from equipamentos where tipo = 19", 1) Then
            lista.Add(ScannersDigitais.TiposBiometrias.Galnelia)
        End If

        If objConsultas.TemRegistros("select id from equipamentos where tipo = 20", 1) Then
            lista.Add(ScannersDigitais.TiposBiometrias.Anviz)
        End If

        Return lista.ToArray
    End Function

    Private Sub objMCANET_Mensagem(ByVal Texto As String) Handles objMCANET.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

    ''' <summary>
    ''' Copies the rows of Lista whose tipo_biometria equals Tipo or is NaoInformado into a new
    ''' table bound to this session; Lista itself is not changed.
    ''' </summary>
    Private Function PreparaListaDigitaisEnvio(ByVal Lista As DataTableListaDigitais, ByVal Tipo As ScannersDigitais.TiposBiometrias) As DataTableListaDigitais
        Dim tipoBioAtual As ScannersDigitais.TiposBiometrias = ScannersDigitais.TiposBiometrias.NaoInformado
        Dim indexLista As Integer
        Dim listaSaida As DataTableListaDigitais = New DataTableListaDigitais With {.minhaSESSAO = minhaSESSAO}

        ' The loop runs from the last row to the first, so the output is in reverse order: rows A
        ' (matching), B (NaoInformado) and C (other type) produce B then A.
        For indexLista = Lista.Rows.Count - 1 To 0 Step -1
            tipoBioAtual = CType(Lista.Rows(indexLista).Item("tipo_biometria"), Global.Galnelia.Comum.ScannersDigitais.TiposBiometrias)
            If tipoBioAtual = Tipo Or tipoBioAtual = ScannersDigitais.TiposBiometrias.NaoInformado Then
                listaSaida.Rows.Add(Lista.Rows(indexLista).ItemArray)
            End If
        Next

        Return listaSaida
    End Function

    Private Sub objHENRY6x_Mensagem(ByVal Texto As String) Handles objHENRY6x.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

    Private Sub objTOPDATA_Mensagem(ByVal Texto As String) Handles objTOPDATA.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

    Private Sub objAC2100_Mensagem(ByVal Texto As String) Handles objAC2100.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

    Private Sub objPRIMME_Mensagem(ByVal Texto As String) Handles objPRIMME.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

    Private Sub objIHM_Mensagem(ByVal mensagem As String) Handles objIHM.Mensagem
        RaiseEvent MensagemEquipamento(mensagem)
    End Sub

    Private Sub objTRIX_Mensagem(ByVal Texto As String) Handles objTRIX.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

    Private Sub objPROVEU_Mensagem(ByVal Texto As String) Handles objPROVEU.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

    Private Sub objANVIZ_Mensagem(ByVal Texto As String) Handles objANVIZ.Mensagem
        RaiseEvent MensagemEquipamento(Texto)
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Once set, later Dispose calls skip the cleanup block.
    ''' </summary>
    Private disposedValue As Boolean ' Para detectar chamadas redundantes

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only objHENRY7x is disposed; the other driver fields and the *_ONLINE references are
        ' just set to Nothing. The disposing argument is not consulted.
        If Not Me.disposedValue Then
            objHENRY7X_ONLINE = Nothing
            objTOPDATA_ONLINE = Nothing
            objPROVEU_ONLINE = Nothing

            If Not IsNothing(objHENRY7x) Then
                objHENRY7x.Dispose()
            End If

            objTOPDATA = Nothing
            objMCANET = Nothing
            objIHM = Nothing
            objSF = Nothing
            objTRIX = Nothing
            objIR = Nothing
            objMAXTEL = Nothing
            objHENRY6x = Nothing
            objAC2100 = Nothing
            objPRIMME = Nothing
            objPROVEU = Nothing
            objANVIZ = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Esse código foi adicionado por Visual Basic para implementar corretamente o padrão descartável.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Não altere esse código. Coloque o código de limpeza em Dispose(disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
