Imports Galnelia.Comum.Comum
Imports System.Drawing
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Threading
Imports Galnelia.Comum.Equipamentos
Imports System.Runtime.Serialization

''' <summary>
''' Entry point for fingerprint capture across several reader types. Each reader object is created
''' on first use and reused. Captures that go through the online service use a WCF net.tcp channel
''' that is opened and torn down on every call.
''' </summary>
<DataContract(Name:="DadosDeDigitais")>
Public Class ScannersDigitais

    ''' <summary>
    ''' Session shared with every reader object this class creates; it is also used for reading
    ''' configuration, translating messages and logging errors.
    ''' </summary>
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' Only the reference is kept, so later changes to the caller's session object are seen here.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    'os scanners aqui acoplados possiveis de serem ligados durante a cadastração da biometria

    Private WithEvents objHENRY7X As Henry7x

    ''' <summary>
    ''' These reader objects start as Nothing. Each is built the first time its type is requested
    ''' and then reused for later calls on this instance.
    ''' </summary>
    Private WithEvents objPRIMME As HenryPrimmeAcesso
    Private objINNER As Inner
    Private objHANDKEY As IRHandKey
    Private objTRIX As TrixXTM
    Private objIHM As TecnibraTCAIHM
    Private objDIGICON As DigiconMCANet
    Private objAnviz As Anviz

    ''' <summary>
    ''' Stored as Short. CapturaContinuo and CancelaCapturaContinua take a plain Integer and only
    ''' act on 0, the value of the first reader type here.
    ''' </summary>
    Public Enum TiposBiometrias As Short
        NaoInformado = -1
        Henry7x = 0
        Topdata = 1
        HandKey = 2
        DigiconSagem = 3
        TecnibraIhm = 4
        TrixXTM = 5
        PrimmeArgos = 6
        Galnelia = 7
        Anviz = 8
    End Enum

    ''' <summary>
    ''' Result of one capture. On failure Falha is True and MensagemFalha holds a translated text.
    ''' On the service path, Imagem is rebuilt locally from BytesImagem.
    ''' </summary>
    <DataContract(Name:="DadosDeTemplateScanner")>
    Public Structure TemplateScanner
        <DataMember(Name:="TemplateScanner.Falha")>
        Public Falha As Boolean
        <DataMember(Name:="TemplateScanner.MensagemFalha")>
        Public MensagemFalha As String
        <DataMember(Name:="TemplateScanner.Template()")>
        Public Template() As Byte
        <DataMember(Name:="TemplateScanner.Imagem")>
        Public Imagem As Image
        <DataMember(Name:="TemplateScanner.Qualidade")>
        Public Qualidade As Integer
        <DataMember(Name:="TemplateScanner.OcorreuTimeout")>
        Public OcorreuTimeout As Boolean
        <DataMember(Name:="TemplateScanner.BytesImagem()")>
        Public BytesImagem As Byte()
    End Structure

    ''' <summary>
    ''' Sends the request to the matching reader object and returns its result unchanged, except in
    ''' the branches that build their own failure result. If TipoScanner matches no branch, a
    ''' default structure is returned with Falha False and no template.
    ''' </summary>
    Public Function CapturaUma(ByVal TipoScanner As TiposBiometrias, Optional TemplateComparar As Byte() = Nothing, Optional ByVal EquipamentoID As Integer = 0) As TemplateScanner
        Dim retorno As New TemplateScanner

        ' Zero means no device of the service-backed kind is registered, and then no disconnect or
        ' reconnect command is sent.
        Dim IDSecBio As Integer = RetornaIdEquipamentoSecBio()

        ' For every type other than 7, a registered service-backed device is released by the
        ' online service for the capture. The Finally below reconnects it even if a branch throws
        ' or returns early.
        If TipoScanner <> TiposBiometrias.Galnelia And IDSecBio > 0 Then
            Me.EnviaComandoDescontectar(IDSecBio)
        End If

        Try
        If TipoScanner = TiposBiometrias.Henry7x Then
            If IsNothing(objHENRY7X) Then objHENRY7X = New Henry7x(minhaSESSAO)
            retorno = objHENRY7X.CapturaScannerSuprema(TemplateComparar)

        ElseIf TipoScanner = TiposBiometrias.Topdata Then
            If objINNER Is Nothing Then objINNER = New Inner(minhaSESSAO)
            retorno = objINNER.CapturaScannerNitgen(TemplateComparar)
        ElseIf TipoScanner = TiposBiometrias.HandKey Then
            If objHANDKEY Is Nothing Then objHANDKEY = New IRHandKey(minhaSESSAO)
            retorno = objHANDKEY.CapturaScannerIR(EquipamentoID, TemplateComparar)
        ElseIf TipoScanner = TiposBiometrias.TecnibraIhm Then
            If objIHM Is Nothing Then objIHM = New TecnibraTCAIHM(minhaSESSAO)

            ' An EquipamentoID of 0 captures from the local scanner. Any other value captures on
            ' that registered device, which must be locked and detached from the online service
            ' first.
            If EquipamentoID = 0 Then
                retorno = objIHM.CapturaScannerSuprema(TemplateComparar)
            Else
                Dim objCL_EQ As New Equipamentos(minhaSESSAO)
                Dim objEQUIP As New Equipamentos.stuEQUIPAMENTO

                objCL_EQ.LocalizarEquipamento(EquipamentoID, objEQUIP)

                ' A False result means the device is already marked as communicating. The early
                ' Return still runs the outer Finally, so the service-backed device is
                ' reconnected.
                If objCL_EQ.MarcaComunicando(EquipamentoID, True) = False Then
                    retorno.Falha = True
                    retorno.MensagemFalha = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False) & " " &
                                          minhaSESSAO.TraduzPalavra("neste momento pois outro usuário está utilizando ele", False, False)
                    Return retorno
                End If

                Try
                ' Only a device that was online is detached here and reattached in the Finally.
                ' This leaves the service in the state it was in before the capture.
                If objEQUIP.Online Then
                    EnviaComandoDescontectar(EquipamentoID)
                End If

                objIHM.InformaEquipamento(objEQUIP)
                objIHM.Conectar()
                retorno = objIHM.CapturaTemplateEquipamento()
                ' If CapturaTemplateEquipamento throws, Desconectar is skipped. The Finally still
                ' restores the service link and clears the lock.
                objIHM.Desconectar()

                Finally
                If objEQUIP.Online Then
                    EnviaComandoConectar(EquipamentoID)
                End If

                ' Clears the communicating mark set above so other users can reach the device
                ' again. It runs on both success and failure.
                objCL_EQ.MarcaComunicando(EquipamentoID, False)
                End Try
            End If

        ElseIf TipoScanner = TiposBiometrias.PrimmeArgos Then
            If IsNothing(objPRIMME) Then objPRIMME = New HenryPrimmeAcesso(minhaSESSAO)
            retorno = objPRIMME.CapturaScannerSuprema(TemplateComparar)
        ElseIf TipoScanner = TiposBiometrias.TrixXTM Then
            If objTRIX Is Nothing Then objTRIX = New TrixXTM(minhaSESSAO)
            retorno = objTRIX.CapturaScannerSuprema(TemplateComparar)
        ElseIf TipoScanner = TiposBiometrias.Galnelia Then
            ' Type 7 is captured by the online service itself, so it needs no disconnect or
            ' reconnect around it.
            retorno = CapturaDigitalSecBio(TemplateComparar)

        ElseIf TipoScanner = TiposBiometrias.DigiconSagem Then
            If objDIGICON Is Nothing Then objDIGICON = New DigiconMCANet(minhaSESSAO)
            retorno = objDIGICON.CapturarDigital()

        ElseIf TipoScanner = TiposBiometrias.Anviz Then
            If objAnviz Is Nothing Then objAnviz = New Anviz(minhaSESSAO)
            retorno = objAnviz.CapturaScanner(TemplateComparar)
        End If

        Finally
        If TipoScanner <> TiposBiometrias.Galnelia And IDSecBio > 0 Then
            EnviaComandoConectar(IDSecBio)
        End If
        End Try

        Return retorno
    End Function

    ''' <summary>
    ''' Only type 7 can be cancelled, through the online service. Calls for any other type do
    ''' nothing.
    ''' </summary>
    Public Sub CancelaCapturaUma(ByVal TipoScanner As TiposBiometrias)
        Select Case TipoScanner
            Case TiposBiometrias.Galnelia
                CancelaCapturaSecBio()
        End Select
    End Sub

    ''' <summary>
    ''' Only type 0 supports continuous capture. Any other value returns False without touching a
    ''' reader.
    ''' </summary>
    Public Function CapturaContinuo(ByVal TipoScanner As Integer) As Boolean

        Dim retorno As Boolean = False

        If TipoScanner = 0 Then
            If IsNothing(objHENRY7X) Then objHENRY7X = New Henry7x(minhaSESSAO)
            retorno = objHENRY7X.CapturaScannerSupremaContinuo()
        End If

        Return retorno
    End Function

    Public Sub CancelaCapturaContinua(ByVal TipoScanner As Integer)
        If TipoScanner = 0 Then
            If IsNothing(objHENRY7X) Then objHENRY7X = New Henry7x(minhaSESSAO)
            objHENRY7X.CancelaCapturaContinua()
        End If
    End Sub

    ''' <summary>
    ''' Re-raises the reader's event as this class's TemplateInserida, so callers subscribe only
    ''' here.
    ''' </summary>
    Private Sub objHENRY7X_TemplateInserida(DadosTemplate As TemplateScanner) Handles objHENRY7X.TemplateInserida
        RaiseEvent TemplateInserida(DadosTemplate)
    End Sub

    ''' <summary>
    ''' Envia um comando para o serviço para o serviço desconectar o equipamento.
    ''' </summary>
    Public Function EnviaComandoDescontectar(ByVal IDEquipamento As Integer) As Boolean
        ' When the online service is disabled there is nothing to detach, so success is reported
        ' and CapturaUma goes on with the capture.
        If ServicoRodando() = False Then
            Return True
        End If
        ' On success the factory is closed. After any exception it is aborted instead, and False
        ' is returned after the error is logged.
        Dim canal As ChannelFactory(Of IWCFServicoOnline) = Nothing
        Try
            canal = CriaCanalComunicacaoOnline()
            canal.Open()

            Dim canalCliente = canal.CreateChannel()
            Dim retorno As Boolean = canalCliente.PararEquipamentoServidor(IDEquipamento)

            canal.Close()
            Return retorno
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            If canal IsNot Nothing Then canal.Abort()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Envia um comando para o serviço para o serviço conectar o equipamento.
    ''' </summary>
    Public Function EnviaComandoConectar(ByVal IDEquipamento As Integer) As Boolean
        If ServicoRodando() = False Then
            Return True
        End If
        ' Same pattern as EnviaComandoDescontectar, but failures are not logged; they only return
        ' False.
        Dim canal As ChannelFactory(Of IWCFServicoOnline) = Nothing
        Try
            canal = CriaCanalComunicacaoOnline()
            canal.Open()

            Dim canalCliente = canal.CreateChannel()
            Dim retorno As Boolean = canalCliente.ConectarOnlineEquipamentoServidor(IDEquipamento)

            canal.Close()
            Return retorno
        Catch ex As Exception
            If canal IsNot Nothing Then canal.Abort()
            Return False
        End Try
    End Function

    Private Function ServicoRodando() As Boolean
        ' Only the exact, case-sensitive text "True" counts as enabled. Any other value, including
        ' "true", disables every service call in this class.
        If minhaSESSAO.LerConfig("ServidorOnline_Ativo").Equals("True") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ScannerConectado(tipo As TiposBiometrias) As Boolean
        If tipo = TiposBiometrias.TecnibraIhm Then
            If objIHM Is Nothing Then objIHM = New TecnibraTCAIHM(minhaSESSAO)
            Return objIHM.ScannerConectado()
        Else
            ' Only type 4 can report connection state; every other type throws.
            Throw New ArgumentOutOfRangeException("tipo", "Método não implementado para este tipo de biometria")
        End If
    End Function

    Public Function ConferirDigital(tipoScanner As TiposBiometrias, template As Byte(), digitalId As Integer) As Boolean
        ' Only type 7 is checked by the service. Other types, or a disabled service, give False
        ' without any network call. A failed call also leaves False.
        If tipoScanner <> TiposBiometrias.Galnelia Then Return False

        If ServicoRodando() = False Then
            Return False
        End If

        Dim retorno = False
        Dim canal As ChannelFactory(Of IWCFServicoOnline) = Nothing
        Try
            canal = CriaCanalComunicacaoOnline()
            canal.Open()

            Dim canalCliente = canal.CreateChannel()
            retorno = canalCliente.ConferirDigital(tipoScanner, template, digitalId)

            canal.Close()
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            If canal IsNot Nothing Then canal.Abort()
        End Try

        Return retorno
    End Function

    ''' <summary>
    ''' Runs the capture asynchronously on the service while this thread waits and keeps the message
    ''' loop running. Errors end up in Falha and MensagemFalha rather than escaping.
    ''' </summary>
    Private Function CapturaDigitalSecBio(templateComparar() As Byte) As TemplateScanner
        Dim retorno As New TemplateScanner
        Dim canal As ChannelFactory(Of IWCFServicoOnline) = Nothing
        Try
            Dim canalCliente As IWCFServicoOnline

            If ServicoRodando() = False Then
                retorno.Falha = True
                retorno.MensagemFalha = minhaSESSAO.TraduzPalavra("O serviço online deve estar ativo para a captura de biometrias", False, False)
                Return retorno
            End If

            canal = CriaCanalComunicacaoOnline()
            Dim finalizado As Boolean = False
            Dim erroCaptura As Exception = Nothing
            canal.Open()
            canalCliente = canal.CreateChannel()

            ' The callback runs on another thread. It sets retorno or erroCaptura and then always
            ' sets finalizado, which is the only exit from the wait loop below.
            canalCliente.BeginCapturarUmaDigital(TiposBiometrias.Galnelia, templateComparar,
                Sub(ar As IAsyncResult)
                    Try
                        retorno = canalCliente.EndCapturarUmaDigital(ar)
                    Catch exCaptura As Exception
                        erroCaptura = exCaptura
                    Finally
                        finalizado = True
                    End Try
                End Sub, Nothing)

            ' Polls every 50 ms and pumps Windows Forms messages so the UI stays responsive, for
            ' example to call CancelaCapturaUma. The loop has no limit of its own and ends only
            ' when the callback runs.
            While Not finalizado
                Threading.Thread.Sleep(50)
                System.Windows.Forms.Application.DoEvents()
            End While

            ' Rethrows the callback's exception on this thread so the Catch blocks below turn it
            ' into a failure result.
            If erroCaptura IsNot Nothing Then Throw erroCaptura

            'Pelo tcp não está preenchendo a imagem pois dava erro... Converte para imagem aqui
            If retorno.BytesImagem Is Nothing = False Then
                ' The service sends only the raw image bytes; the Image object is rebuilt from
                ' them here.
                retorno.Imagem = Image.FromStream(New IO.MemoryStream(retorno.BytesImagem))
            End If

            canal.Close()

        Catch ex As EndpointNotFoundException
            retorno.Falha = True
            retorno.MensagemFalha = minhaSESSAO.TraduzPalavra("Não foi possível conectar ao servidor", False, False)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retorno.Falha = True
            retorno.MensagemFalha = minhaSESSAO.TraduzPalavra("Houve um erro ao comunicar com o servidor", False, False)
        Finally
            ' Runs after every path. After a successful Close it has nothing left to tear down;
            ' after a failure it discards the channel.
            If canal IsNot Nothing Then canal.Abort()
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' An unreachable endpoint is ignored silently and other errors are only logged, so a cancel
    ''' request never throws to the caller.
    ''' </summary>
    Private Sub CancelaCapturaSecBio()
        Dim canal As ChannelFactory(Of IWCFServicoOnline) = Nothing
        Try
            If ServicoRodando() = False Then
                Return
            End If

            Dim canalCliente As IWCFServicoOnline

            canal = CriaCanalComunicacaoOnline()
            canal.Open()
            canalCliente = canal.CreateChannel()
            canalCliente.CancelaCapturarUmaDigital(TiposBiometrias.Galnelia)
            canal.Close()
        Catch ex As EndpointNotFoundException
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
        Finally
            If canal IsNot Nothing Then canal.Abort()
        End Try
    End Sub

    Private Function CriaCanalComunicacaoOnline() As ChannelFactory(Of IWCFServicoOnline)
        Dim binding As NetTcpBinding
        Dim ip As String = ""
        Dim porta As String = ""

        RetornaIPePortaServidorOnline(ip, porta, minhaSESSAO)

        binding = New NetTcpBinding
        With binding
            .Security.Mode = SecurityMode.None
            .OpenTimeout = New TimeSpan(0, 0, 2)
            .ReceiveTimeout = New TimeSpan(0, 1, 0)
            .SendTimeout = New TimeSpan(0, 1, 0)
            ' 1048576 bytes (1 MiB) caps both the message size and any single array, which covers
            ' template and image bytes.
            .MaxBufferSize = 1048576
            .MaxReceivedMessageSize = .MaxBufferSize
            .ReaderQuotas.MaxArrayLength = .MaxBufferSize
        End With
        Return New ChannelFactory(Of IWCFServicoOnline)(binding, "net.tcp://" & ip & ":" & porta)
    End Function

    ''' <summary>
    ''' Returns the id of the first equipamentos row with tipo 19, or 0 when there is none.
    ''' CapturaUma treats 0 as "no service-backed device".
    ''' </summary>
    Private Function RetornaIdEquipamentoSecBio() As Integer
        Dim consulta As New Consultas(minhaSESSAO)
        Dim id As Integer = 0

        Using tabela As DataTable = consulta.RetornaTabela("select id from equipamentos where tipo = 19", 1, False)
            If tabela.Rows.Count > 0 Then id = tabela.Rows(0).Item("id")
        End Using

        Return id
    End Function

    ''' <summary>
    ''' Raised when objHENRY7X reports a template during continuous capture.
    ''' </summary>
    Public Event TemplateInserida(ByVal t As TemplateScanner)

End Class
