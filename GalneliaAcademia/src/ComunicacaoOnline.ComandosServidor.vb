' Implements the server side of the online service contract for the partial ComunicacaoOnline
' class. It covers fingerprint identification, starting, stopping and querying equipment, firing
' relays on special boards, and single, continuous or cancelled turnstile releases. The equipment
' commands find a device by scanning lstEQUIPAMENTOS for a matching ID and read its connection
' state from arrCONFIGS at the same index, so the two collections must stay aligned position by
' position. Brand-specific work is chosen from the upper-cased brand name that
' ListaEquipamentosDisponiveis.RetornaMarca returns, then sent to mKernel, objTOPDATA, objSECBIO
' or objPROVEU. Several methods catch exceptions, raise GerouException, and return an empty string
' or False instead of rethrowing.
Imports System.IO
Imports System.IO.Ports
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Threading
Imports System.Drawing
Imports System.Math
Imports Logs
Imports System.Data
Imports System.Data.Common
Imports Galnelia.Comum.ScannersDigitais
Imports Galnelia.Comum.Equipamentos
Imports Galnelia.DBA
Imports Galnelia.Comum
Imports Galnelia.Comum.DigitoVerificador
Imports Kernel7x
Imports Galnelia.Comum.HenryPControladora

Partial Public Class ComunicacaoOnline
    Implements Galnelia.Comum.IWCFServicoOnline

    ''' <summary>
    ''' Hands the template to ProcuraPessoaTemplate; any exception is raised as GerouException and
    ''' the caller receives an empty string.
    ''' </summary>
    Public Function ConsultaTemplateServidor(ByVal DadosTemplate As TemplateScanner) As String Implements IWCFServicoOnline.ConsultaTemplateServidor
        Try
            Return ProcuraPessoaTemplate(DadosTemplate)

        Catch ex As Exception
            RaiseEvent GerouException(ex)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Passes straight through to Finalizar and returns its result unchanged.
    ''' </summary>
    Public Function PararEquipamentoServidor(ByVal IDEquipamento As Integer) As Boolean Implements IWCFServicoOnline.PararEquipamentoServidor
        Return Finalizar(IDEquipamento)
    End Function
    ''' <summary>
    ''' Passes straight through to Iniciar and returns its result unchanged.
    ''' </summary>
    Public Function ConectarOnlineEquipamentoServidor(ByVal IDEquipamento As Integer) As Boolean Implements IWCFServicoOnline.ConectarOnlineEquipamentoServidor
        Return Iniciar(IDEquipamento)
    End Function
    ''' <summary>
    ''' Reports the Conectado flag from arrCONFIGS at the index of the first equipment with this ID;
    ''' it returns False when the list is Nothing or no ID matches.
    ''' </summary>
    Public Function VerificaStatusEquipamentoServidor(ByVal IDEquipamento As Integer) As Boolean Implements IWCFServicoOnline.VerificaStatusEquipamentoServidor
        Dim resposta As Boolean = False
        If IsNothing(Me.lstEQUIPAMENTOS) = False Then
            For Contador As Integer = 0 To (Me.lstEQUIPAMENTOS.Count - 1)
                With Me.lstEQUIPAMENTOS.Item(Contador)
                    If .ID = IDEquipamento Then
                        resposta = Me.arrCONFIGS(Contador).Conectado
                        Exit For
                    End If
                End With
            Next
        End If
        Return resposta
    End Function
    ''' <summary>
    ''' Wraps the raw template bytes in a TemplateScanner and identifies the person from it. A match
    ''' runs the normal online access processing and also looks up the database id. DataHora is set
    ''' in both branches, so denied answers are timestamped too.
    ''' </summary>
    Public Function ConsultaTemplateAcessoSuprema(ByVal Dados As stuACESSO_SUPREMA) As stuRESPOSTA_ACESSO_SUPREMA Implements IWCFServicoOnline.ConsultaTemplateAcessoSuprema
        Dim matricula As String
        Dim resposta As New stuRESPOSTA_ACESSO_SUPREMA
        Dim consultas As New Consultas(Me.minhaSESSAO)

        Dim Template As Galnelia.Comum.ScannersDigitais.TemplateScanner
        Template = New Galnelia.Comum.ScannersDigitais.TemplateScanner

        Template.Template = Dados.Template

        matricula = ProcuraPessoaTemplate(Template)
        resposta.DataHora = Now
        If String.IsNullOrEmpty(matricula) = False Then
            ' The access decision comes from ProcessaAcessoOnline, which receives the equipment
            ' and the Saida flag from the request; its Mensagem and Liberacao fill the response
            ' below.
            Dim marc As stuRESPOSTA_ONLINE = Me.ProcessaAcessoOnline(matricula, Dados.EquipamentoID, Dados.Saida, 255, False, Nothing, TiposPerifericos.NaoInformado, False)

            ' Apostrophes are doubled so the value stays a valid SQL literal, for example AB'1
            ' becomes 'AB''1'. When no row matches, PessoaID is 0 even though access processing
            ' has already run.
            Using dt_pessoas As DataTable = consultas.RetornaTabela("select id from pessoas where n_identificador = '" & matricula.Replace("'", "''") & "'", 0, False)
                If dt_pessoas.Rows.Count > 0 Then
                    resposta.PessoaID = dt_pessoas.Rows(0)("id")
                Else
                    resposta.PessoaID = 0
                End If
            End Using

            resposta.Resposta = marc.Mensagem
            ' Negado is True only when Liberacao equals Negado; every other liberation kind counts
            ' as allowed.
            resposta.Negado = marc.Liberacao = Galnelia.Comum.TiposRespostaOnline.Negado
        Else
            ' Builds the "not found" message from translated words: the first two are upper-cased
            ' and the last is lower-cased. No access processing or database lookup happens in this
            ' branch.
            resposta.Resposta = Me.minhaSESSAO.TraduzPalavra("ACESSO").ToUpper & " " & Me.minhaSESSAO.TraduzPalavra("NEGADO").ToUpper & " " & Me.minhaSESSAO.TraduzPalavra("Digital") & " " & Me.minhaSESSAO.TraduzPalavra("não encontrada").ToLower
            resposta.Negado = True
        End If
        Return resposta
    End Function

#Region "METODOS EQUIPAMENTOS FACIAIS"
    ''' <summary>
    ''' TemposReles holds semicolon-separated relay times, for example "5;0;3" for three relays. The
    ''' first mHPlaca board whose IDEquipEspecial matches gets up to three times, and every matching
    ''' mMIOSeries device gets up to twenty-four.
    ''' </summary>
    Public Sub EquipEspeciasAcionarRele(ByVal EquipEspecialID As Integer, ByVal TemposReles As String) Implements IWCFServicoOnline.EquipEspeciasAcionarRele
        Dim index As Integer = 0

        Dim tempos As String() = TemposReles.Split(";")
        If Not IsNothing(Me.mHPlaca) Then
            For index = 0 To Me.mHPlaca.Length - 1
                If Me.mHPlaca(index).IDEquipEspecial = EquipEspecialID Then
                    Exit For
                End If
            Next

            ' When no board matches, the For loop leaves index equal to Length, so this check
            ' tells a match apart from no match.
            If index < Me.mHPlaca.Length Then
                Dim r1 As Byte
                Dim r2 As Byte
                Dim r3 As Byte
                ' Each part converts implicitly to Byte. If a part is missing or is not a number
                ' from 0 to 255, the exception is swallowed and that relay and the ones after it
                ' stay 0. For example, "5;x;3" gives r1=5, r2=0, r3=0, and the relays are still
                ' fired.
                Try
                    r1 = tempos(0)
                    r2 = tempos(1)
                    r3 = tempos(2)
                Catch ex As Exception

                End Try

                Me.mHPlaca(index).AcionaReles(r1, r2, r3)
            End If
        End If

        ' This second pass does not depend on the board search above; index is reused only as a
        ' loop counter.
        If Not IsNothing(Me.mMIOSeries) Then
            ' Unlike the board search, this loop does not stop at the first match, so every MIO
            ' device with this special-equipment ID is fired.
            For index = 0 To Me.mMIOSeries.Length - 1
                If Me.mMIOSeries(index).DadosEquipamento.IDEquipEspecial = EquipEspecialID Then
                    Dim dadosRele As New CommboxMIO.stuRelesAcionar
                    ' Same partial-fill rule as the board: assignment stops at the first missing
                    ' or invalid part, so later Tempo fields keep their default values. A string
                    ' with fewer than 24 parts still fires the relays.
                    Try
                        dadosRele.Tempo1 = tempos(0)
                        dadosRele.Tempo2 = tempos(1)
                        dadosRele.Tempo3 = tempos(2)
                        dadosRele.Tempo4 = tempos(3)
                        dadosRele.Tempo5 = tempos(4)
                        dadosRele.Tempo6 = tempos(5)
                        dadosRele.Tempo7 = tempos(6)
                        dadosRele.Tempo8 = tempos(7)
                        dadosRele.Tempo9 = tempos(8)
                        dadosRele.Tempo10 = tempos(9)
                        dadosRele.Tempo11 = tempos(10)
                        dadosRele.Tempo12 = tempos(11)
                        dadosRele.Tempo13 = tempos(12)
                        dadosRele.Tempo14 = tempos(13)
                        dadosRele.Tempo15 = tempos(14)
                        dadosRele.Tempo16 = tempos(15)
                        dadosRele.Tempo17 = tempos(16)
                        dadosRele.Tempo18 = tempos(17)
                        dadosRele.Tempo19 = tempos(18)
                        dadosRele.Tempo20 = tempos(19)
                        dadosRele.Tempo21 = tempos(20)
                        dadosRele.Tempo22 = tempos(21)
                        dadosRele.Tempo23 = tempos(22)
                        dadosRele.Tempo24 = tempos(23)
                    Catch ex As Exception

                    End Try

                    Me.mMIOSeries(index).AcionaRele(dadosRele)
                End If

            Next
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Forwards log lines raised by the objTOPDATA event to the shared communication log.
    ''' </summary>
    Private Sub SalvarLog(ByVal Tipo As Comum.TipoPacoteRegistro, ByVal Linha As String) Handles objTOPDATA.SalvarLog
        ComunicacaoOnline.log_comu.SalvarLinha(Tipo, Linha)
    End Sub
    ''' <summary>
    ''' Sends one release to the equipment with this ID. The message time comes from TempoMsg, with
    ''' 0 replaced by 3 seconds. An unmatched ID, a missing list or an unknown brand returns False.
    ''' </summary>
    Public Function LiberarAcesso(ByVal IDEquipamento As Integer) As Boolean Implements IWCFServicoOnline.LiberarAcesso
        Try
            If IsNothing(Me.lstEQUIPAMENTOS) Then
                Return False
            End If

            Dim marcas = New ListaEquipamentosDisponiveis(Me.minhaSESSAO, False)
            Dim resposta As Boolean = False
            For Contador As Integer = 0 To (Me.lstEQUIPAMENTOS.Count - 1)
                With Me.lstEQUIPAMENTOS.Item(Contador)
                    If .ID = IDEquipamento Then
                        ' CByte throws for TempoMsg values above 255; the Catch below turns that
                        ' into GerouException and False.
                        Dim Tempo As Byte = CByte(lstEQUIPAMENTOS(Contador).TempoMsg)

                        If Tempo = 0 Then
                            Tempo = 3
                        End If

                        ' Brands are compared in upper case; a brand not listed here leaves
                        ' resposta False and nothing is logged.
                        Select Case marcas.RetornaMarca(lstEQUIPAMENTOS(Contador).Tipo, False, False).ToUpper
                            Case "HENRY"
                                If arrCONFIGS(Contador).Conectado Then
                                    If Me.mKernel.EnviaTipoCatraca(arrCONFIGS(Contador).H7xIndice, SStatusGiro.Liberado, Tempo) Then
                                        ' The turnstile control deadline is only set when the
                                        ' kernel accepts the command, for example now plus 3
                                        ' seconds when TempoMsg is 0.
                                        arrCONFIGS(Contador).DataHoraControlarGiro = Now.AddSeconds(Tempo)
                                        resposta = True
                                    End If
                                End If
                            Case "TOPDATA"
                                If arrCONFIGS(Contador).Conectado Then
                                    Dim mar As New stuRESPOSTA_ONLINE
                                    ' Each word is padded to 16 characters, so the message fills
                                    ' two 16-character segments. PadRight never shortens a longer
                                    ' translation.
                                    mar.Mensagem = Me.minhaSESSAO.TraduzPalavra("Acesso").PadRight(16, " ") & Me.minhaSESSAO.TraduzPalavra("Liberado").PadRight(16, " ")
                                    mar.Liberacao = Galnelia.Comum.TiposRespostaOnline.AmbosOsLados
                                    mar.TempoMensagem = Tempo
                                    Me.objTOPDATA.ResponderOnline(Me.lstEQUIPAMENTOS(Contador), mar, False, False)
                                    resposta = True
                                End If
                            Case "GALNELIA"
                                resposta = Me.objSECBIO.AcionamentoAtivado(IDEquipamento)
                                If resposta Then
                                    Me.objSECBIO.LiberarAcesso(IDEquipamento, BiometriaGalnelia.TipoLiberacao.LiberarUm)
                                End If
                            Case "PROVEU"
                                ' Proveu receives a fixed 3 rather than the computed Tempo.
                                resposta = Me.objPROVEU.LiberarAcesso(IDEquipamento, 3)
                        End Select

                        ' Only successful releases are written to the communication log as sent
                        ' packets.
                        If resposta Then
                            ComunicacaoOnline.log_comu.SalvarLinha(Comum.TipoPacoteRegistro.Enviados, Me.minhaSESSAO.TraduzPalavra("Libera acesso") & " - " & Me.minhaSESSAO.TraduzPalavra("Equipamento") & " ID: " & IDEquipamento.ToString)
                        End If
                        Return resposta
                    End If
                End With
            Next
        Catch ex As Exception
            RaiseEvent GerouException(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Puts the equipment into continuous release. Henry devices get BloqueioContinuo with time 0
    ''' and have NaoControlarGiro set. Galnelia devices are released only when acionamento is
    ''' active. TopData and Proveu report success without any command being sent.
    ''' </summary>
    Public Function LiberarAcessoContinuo(ByVal IDEquipamento As Integer) As Boolean Implements IWCFServicoOnline.LiberarAcessoContinuo
        Try
            If IsNothing(Me.lstEQUIPAMENTOS) Then
                Return False
            End If

            Dim marcas = New ListaEquipamentosDisponiveis(Me.minhaSESSAO, False)
            Dim resposta As Boolean = False
            For Contador As Integer = 0 To (Me.lstEQUIPAMENTOS.Count - 1)
                With Me.lstEQUIPAMENTOS.Item(Contador)
                    If .ID = IDEquipamento Then
                        Dim Tempo As Byte = CByte(lstEQUIPAMENTOS(Contador).TempoMsg)

                        If Tempo = 0 Then
                            Tempo = 3
                        End If

                        Select Case marcas.RetornaMarca(lstEQUIPAMENTOS(Contador).Tipo, False, False).ToUpper
                            Case "HENRY"
                                If arrCONFIGS(Contador).Conectado Then
                                    If Me.mKernel.EnviaTipoCatraca(arrCONFIGS(Contador).H7xIndice, SStatusGiro.BloqueioContinuo, 0) Then
                                        ' Setting NaoControlarGiro marks this device;
                                        ' CancelarAcessoContinuo clears the flag again after a
                                        ' successful Padrao command.
                                        arrCONFIGS(Contador).NaoControlarGiro = True
                                        resposta = True
                                    End If
                                End If
                            Case "GALNELIA"
                                resposta = Me.objSECBIO.AcionamentoAtivado(IDEquipamento)
                                If resposta Then
                                    Me.objSECBIO.LiberarAcesso(IDEquipamento, BiometriaGalnelia.TipoLiberacao.LiberarContinuo)
                                End If

                            Case "TOPDATA"
                                resposta = True

                            Case "PROVEU"
                                resposta = True

                        End Select

                        If resposta Then
                            ComunicacaoOnline.log_comu.SalvarLinha(Comum.TipoPacoteRegistro.Enviados, Me.minhaSESSAO.TraduzPalavra("Libera acesso contínuo") & " - " & Me.minhaSESSAO.TraduzPalavra("Equipamento") & " ID: " & IDEquipamento.ToString)
                        End If
                        Return resposta
                    End If
                End With
            Next
        Catch ex As Exception
            RaiseEvent GerouException(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Undoes a continuous release. Henry devices go back to Padrao and have NaoControlarGiro
    ''' cleared, and Galnelia devices receive LiberarContinuoCancela. As with the continuous
    ''' release, TopData and Proveu return True without any command.
    ''' </summary>
    Public Function CancelarAcessoContinuo(ByVal IDEquipamento As Integer) As Boolean Implements IWCFServicoOnline.CancelarAcessoContinuo
        Try
            If IsNothing(Me.lstEQUIPAMENTOS) Then
                Return False
            End If

            Dim marcas = New ListaEquipamentosDisponiveis(Me.minhaSESSAO, False)
            Dim resposta As Boolean = False

            For Contador As Integer = 0 To (Me.lstEQUIPAMENTOS.Count - 1)
                With Me.lstEQUIPAMENTOS.Item(Contador)
                    If .ID = IDEquipamento Then
                        Dim Tempo As Byte = CByte(lstEQUIPAMENTOS(Contador).TempoMsg)

                        If Tempo = 0 Then
                            Tempo = 3
                        End If

                        ' Brand dispatch here uses an If chain, but the brand names and
                        ' unknown-brand result match the Select Case in the other release methods.
                        Dim _retVal = marcas.RetornaMarca(lstEQUIPAMENTOS(Contador).Tipo, False, False).ToUpper
                        If _retVal = "HENRY" Then
                            If arrCONFIGS(Contador).Conectado Then
                                If Me.mKernel.EnviaTipoCatraca(arrCONFIGS(Contador).H7xIndice, SStatusGiro.Padrao, 0) Then
                                    arrCONFIGS(Contador).NaoControlarGiro = False
                                    resposta = True
                                End If
                            End If
                        ElseIf _retVal = "GALNELIA" Then
                            resposta = Me.objSECBIO.AcionamentoAtivado(IDEquipamento)
                            If resposta Then
                                Me.objSECBIO.LiberarAcesso(IDEquipamento, BiometriaGalnelia.TipoLiberacao.LiberarContinuoCancela)
                            End If
                        ElseIf _retVal = "TOPDATA" Then
                            resposta = True
                        ElseIf _retVal = "PROVEU" Then
                            resposta = True
                        End If

                        If resposta Then
                            ComunicacaoOnline.log_comu.SalvarLinha(Comum.TipoPacoteRegistro.Enviados, Me.minhaSESSAO.TraduzPalavra("Cancela acesso contínuo") & " - " & Me.minhaSESSAO.TraduzPalavra("Equipamento") & " ID: " & IDEquipamento.ToString)
                        End If

                        Return resposta
                    End If
                End With
            Next
        Catch ex As Exception
            RaiseEvent GerouException(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs the same online access processing as the Suprema path, but with Saida fixed to False
    ''' and the final argument True.
    ''' </summary>
    Public Function ProcuraPessoaServidor(ByVal matricula As String, ByVal IDEquipamento As Integer) As Comum.stuRESPOSTA_ONLINE Implements IWCFServicoOnline.ProcuraPessoaServidor
        Return Me.ProcessaAcessoOnline(matricula, IDEquipamento, False, 255, False, Nothing, TiposPerifericos.NaoInformado, True)
    End Function
    Public Function CapturarUmaDigital(ByVal tipoScanner As TiposBiometrias, ByVal templateComparar() As Byte) As Comum.ScannersDigitais.TemplateScanner Implements IWCFServicoOnline.CapturarUmaDigital
        Dim template As Comum.ScannersDigitais.TemplateScanner
        template = New Comum.ScannersDigitais.TemplateScanner

        ' Only the Galnelia scanner captures. Any other type returns an empty TemplateScanner.
        Select Case tipoScanner
            Case TiposBiometrias.Galnelia
                template = Me.objSECBIO.CapturarUmaDigital(templateComparar)
        End Select

        ' The captured Image is re-encoded as JPEG into BytesImagem and then cleared, so the
        ' returned object carries the picture only as bytes. An empty result from an unsupported
        ' scanner type skips this step.
        If template.Imagem IsNot Nothing Then
            Using mem As New System.IO.MemoryStream()
                template.Imagem.Save(mem, Imaging.ImageFormat.Jpeg)
                template.BytesImagem = mem.ToArray
            End Using
            template.Imagem = Nothing
        End If
        Return template
    End Function
    ''' <summary>
    ''' Starts a dedicated thread that runs Capturar_UmaDigitalAsyncTh with the callback and this
    ''' instance, then returns Nothing at once. The estado argument is not passed on.
    ''' </summary>
    Public Function BeginCapturarUmaDigital(ByVal tipoScanner As TiposBiometrias, ByVal templateComparar() As Byte, ByVal callback As System.AsyncCallback, ByVal estado As Object) As IAsyncResult Implements IWCFServicoOnline.BeginCapturarUmaDigital
        Dim th As New Thread(
               Sub() Capturar_UmaDigitalAsyncTh(tipoScanner, templateComparar, callback, Me)
              )
        th.Start()
        Return Nothing
    End Function
    Public Function EndCapturarUmaDigital(ByVal resultado As System.IAsyncResult) As Comum.ScannersDigitais.TemplateScanner Implements IWCFServicoOnline.EndCapturarUmaDigital
        ' The IAsyncResult given here must be a ResultadoCapturarDigitalAsync; CType throws for
        ' any other type, and ResultadoCaptura holds the captured template.
        Dim result = (CType(resultado, ResultadoCapturarDigitalAsync))
        Return result.ResultadoCaptura
    End Function
    ''' <summary>
    ''' Only a Galnelia capture can be cancelled; other scanner types are ignored.
    ''' </summary>
    Public Sub CancelaCapturarUmaDigital(ByVal tipoScanner As TiposBiometrias) Implements IWCFServicoOnline.CancelaCapturarUmaDigital
        Select Case tipoScanner
            Case TiposBiometrias.Galnelia
                Me.objSECBIO.CancelaCapturaUmaDigital()
        End Select
    End Sub
    Public Function ConferirDigital(ByVal tipoScanner As TiposBiometrias, ByVal template() As Byte, ByVal digitalId As Integer) As Boolean Implements IWCFServicoOnline.ConferirDigital
        Dim resposta As Boolean = False
        ' Scanner types other than Galnelia are never checked and always return False.
        Select Case tipoScanner
            Case TiposBiometrias.Galnelia
                resposta = Me.objSECBIO.ConferirDigital(template, digitalId)
        End Select
        Return resposta
    End Function
End Class
