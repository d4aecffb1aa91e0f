' Handles the events from the objTEC device objects. Turns are logged and recorded with GravaGiro,
' card deposits are only logged, and errors are passed on through GerouException. On a connection
' change, the device's position in lstEQUIPAMENTOS is used against arrCONFIGS, the configured
' connect or disconnect process runs, and the Conectado flag is stored. On connect, the device's
' offline records are also pulled and handed to ComunicacaoOffline while Processando is set. A
' reconnection only sets Conectado to True, and errors in the state handlers go to GravaErro
' rather than being raised.
Imports Galnelia.Comum
Imports System.ServiceModel
Imports Galnelia.Comum.Equipamentos


Partial Public Class ComunicacaoOnline


    Private Sub objTEC_Girou(ByVal Lado As Char, ByVal Id_Equipamento As Integer)

        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, "GIRO " & Id_Equipamento.ToString & " " & Lado.ToString)

        ' The turn is logged before it is recorded, so the GIRO line remains in the log even if
        ' GravaGiro throws. Nothing here catches that exception.
        GravaGiro(Id_Equipamento, Lado, "")

    End Sub
    Private Sub objTEC_DepositouCartao(ByVal Id_Equipamento As Integer)

        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, "DEPOSITOU CARTAO NO COFRE " & Id_Equipamento.ToString)

    End Sub
    Private Sub objTEC_Erro(ByVal Erro As System.Exception)

        RaiseEvent GerouException(Erro)

    End Sub
    ''' <summary>
    ''' Looks up the device in both lstEQUIPAMENTOS and objTEC and exits if either lookup fails.
    ''' </summary>
    Private Sub objTEC_MudouEstadoComunicacao(ByVal Conectado As Boolean, ByVal IDEquipamento As Integer)

        Dim CB As Integer
        Dim IndexCONFIG As Integer = -1
        Dim X As Integer
        Dim strConec As String
        Dim p As Processos

        ' Created outside the Try, so if creating it fails, the exception leaves this handler
        ' without reaching GravaErro.
        Dim coffline As New ComunicacaoOffline(minhaSESSAO)

        Try


            'obtem index do config
            '-------------------------------------------------------------
            For X = 0 To lstEQUIPAMENTOS.Count - 1
                If lstEQUIPAMENTOS.Item(X).ID = IDEquipamento Then
                    IndexCONFIG = X
                    Exit For
                End If
            Next

            If IndexCONFIG < 0 OrElse IndexCONFIG >= arrCONFIGS.Length Then Exit Sub
            '-------------------------------------------------------------

            For CB = 0 To objTEC.Count - 1
                If objTEC.Item(CB).EquipamentoID = IDEquipamento Then Exit For
            Next

            ' When no objTEC entry has this ID, the handler exits, so no process runs and
            ' Conectado is left unchanged.
            If CB >= objTEC.Count Then Exit Sub

            ' The connect or disconnect process runs before arrCONFIGS(IndexCONFIG).Conectado is
            ' updated, so the flag still holds the previous state while the process runs.
            p = New Processos(minhaSESSAO)

            'se o estado for conectado executa processos pertinentes
            '--------------------------------------------------------------------------------------
            If Conectado = True Then
                If lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoConectadoID <> 0 Then
                    p.ExecutaProcesso(lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoConectadoID, Me)
                End If
            End If
            '--------------------------------------------------------------------------------------

            'se o estado for desconectando executa processso pertinente
            '--------------------------------------------------------------------------------------
            If Conectado = False Then
                If lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoDesconectadoID <> 0 Then
                    ' executa processo  desconectado
                    p.ExecutaProcesso(lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoDesconectadoID, Me)
                End If
            End If
            '--------------------------------------------------------------------------------------

            'altera estado da comunicacao
            '--------------------------------------------------------------------------------------
            arrCONFIGS(IndexCONFIG).Conectado = Conectado
            If Conectado = True Then
                strConec = " - " & minhaSESSAO.TraduzPalavra("Conectado")
            Else
                strConec = " - " & minhaSESSAO.TraduzPalavra("Desconectado")
            End If
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, IDEquipamento.ToString("000") & strConec)
            '--------------------------------------------------------------------------------------

            'quando Conectar
            '--------------------------------------------------------------------------------------
            If Conectado = True Then
                ' Processando stays True for the whole collection below, and the Finally clears it
                ' even if the collection throws.
                arrCONFIGS(IndexCONFIG).Processando = True
                Try

                coffline.NaoAlterarComunicacaoOnline(True)

                With objTEC.Item(CB)

                    'chama metodo para receber registro
                    '--------------------------------------------------------------
                    For X = 1 To 5
                        ' Up to five attempts are made, with a 3000 ms pause after each failure,
                        ' so a device that never delivers its records blocks this handler for
                        ' about 15 seconds.
                        If .RecebeRegistrosOffline = True Then

                            ' The records are processed before the device's list is cleared, so an
                            ' exception during processing leaves the list in objTEC.
                            coffline.ProcessaRegistrosOffline(.RetornaListaDadosOffline, Nothing)

                            'apaga lista de registros offline
                            .ApagaListaDadosOffline()
                            Exit For
                        End If
                        System.Threading.Thread.Sleep(3000)
                    Next
                    '--------------------------------------------------------------
                End With


                Finally
                    arrCONFIGS(IndexCONFIG).Processando = False
                End Try
            End If
            '--------------------------------------------------------------------------------------

        Catch ex As Exception
            ' This handler writes errors with GravaErro and does not raise GerouException.
            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Marks the device as connected again after a reconnection, without running any process.
    ''' </summary>
    Private Sub objTEC_HouveReconexao(ByVal IDEquipamento As Integer)

        Dim X As Integer

        Try

            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, IDEquipamento.ToString("000") & " - " & Comum.modPUBLICO.Tira_Acentos(minhaSESSAO.TraduzPalavra("Houve Reconexão")))

            'obtem index do config
            '-------------------------------------------------------------
            For X = 0 To lstEQUIPAMENTOS.Count - 1
                If lstEQUIPAMENTOS.Item(X).ID = IDEquipamento Then
                    Exit For
                End If
            Next

            ' X is the matching position, or lstEQUIPAMENTOS.Count when no ID matches. The guard
            ' exits when X is past the end of arrCONFIGS.
            If X >= arrCONFIGS.Length Then Exit Sub
            '-------------------------------------------------------------

            ' indica ligacao de rede para evetar mensagem
            ' de processo tentando restabelecer modbus
            '-----------------------------------------------------------------------
            arrCONFIGS(X).Conectado = True

        Catch ex As Exception
            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
        End Try

    End Sub

End Class
