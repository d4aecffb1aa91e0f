Imports Galnelia.Comum
Imports System.ServiceModel.Description
Imports System.ServiceModel
Imports Galnelia.Comum.Equipamentos
Imports System.Collections.Generic

Partial Public Class ComunicacaoOnline
    Implements IWCFServicoOnline

#Region "Variaveis"

    ' Contem todos os equipamentos utilizados

    ' Contem informacoes e configuracoes dos equipamentos
    ' Ordenado conforme lstEQUIPAMENTOS
    ' Pode ser recriado a medida que acontecem mudancas na lstEQUIPAMENTOS
    ' é utilizada pelo frmMONITOR para Monitorar
    ' independente da ORIGEM ( Set/Get )


#End Region

    ''' <summary>
    ''' Maps a sensor number and its new state to the process configured on that board, then runs
    ''' it. Sensors 1 to 24 have an activate and a deactivate process each, and zero means none is
    ''' set.
    ''' </summary>
    Private Sub mMIOSeries_MudouEstadoSensor(ByVal Estado As CommboxMIO.EstadoInput, ByVal Id_Equip As Integer, ByVal NumSensor As Integer)

        ' Assigned only inside the Try. After the loop it holds the value from the last board
        ' whose ID matched, or zero if no board matched.
        Dim ProcessoID As Integer
        ' X walks mMIOSeries by position. If the array is empty, Length - 1 is -1, so the loop
        ' body never runs and no process is chosen.
        Dim X As Integer
        ' p is created only when ProcessoID is nonzero, so events that map to no process never
        ' build a Processos object.
        Dim p As Processos

        ' This is logged before the Try, so every sensor event is recorded even when the lookup
        ' below fails.
        SalvarLog(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Estado") & "=" & CStr(Estado) & " IdEquip=" & Id_Equip.ToString & " NumSensor=" & NumSensor.ToString)

        ' Everything from here on, including the process run below, is inside this Try. An
        ' exception, such as a NullReferenceException if mMIOSeries is Nothing when Length is
        ' read, ends up in the Catch and does not leave this handler.
        Try

            ' Stays zero when no board has this ID or the matching slot holds no process, and then
            ' nothing runs.
            ProcessoID = 0

            ' The loop does not stop at the first match, so if two boards share an ID the last one
            ' decides the process.
            For X = 0 To mMIOSeries.Length - 1
                ' Boards are matched by DadosEquipamento.ID against Id_Equip, so a board's
                ' position in mMIOSeries has no bearing on the result. A board that matches with a
                ' zero slot for this sensor resets ProcessoID to 0, even if an earlier matching
                ' board had set a process.
                If mMIOSeries(X).DadosEquipamento.ID = Id_Equip Then
                    ' The With evaluates mMIOSeries(X).ConfigPlaca once per matching board, and
                    ' every .SensorN field read in the cases below comes from that one board's
                    ' configuration.
                    With mMIOSeries(X).ConfigPlaca
                        ' Any state other than Ativado, not only a deactivated one, selects the
                        ' Desativar process.
                        Select Case NumSensor
                            ' Each Case reads only the two fields whose number equals NumSensor.
                            ' For example, sensor 1 in state Ativado reads Sensor1ProcessoAtivar,
                            ' and in any other state reads Sensor1ProcessoDesativar. There is no
                            ' indexed access, so supporting another sensor number needs its own
                            ' Case and its own pair of fields.
                            Case 1
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor1ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor1ProcessoDesativar
                                End If
                            ' Cases 2 to 24 repeat the shape of Case 1. Each one must name the
                            ' fields carrying its own number, or one sensor would run the process
                            ' configured for another.
                            Case 2
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor2ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor2ProcessoDesativar
                                End If
                            Case 3
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor3ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor3ProcessoDesativar
                                End If
                            Case 4
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor4ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor4ProcessoDesativar
                                End If
                            Case 5
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor5ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor5ProcessoDesativar
                                End If
                            Case 6
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor6ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor6ProcessoDesativar
                                End If
                            Case 7
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor7ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor7ProcessoDesativar
                                End If
                            Case 8
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor8ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor8ProcessoDesativar
                                End If
                            Case 9
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor9ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor9ProcessoDesativar
                                End If
                            Case 10
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor10ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor10ProcessoDesativar
                                End If
                            Case 11
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor11ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor11ProcessoDesativar
                                End If
                            Case 12
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor12ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor12ProcessoDesativar
                                End If
                            Case 13
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor13ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor13ProcessoDesativar
                                End If
                            Case 14
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor14ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor14ProcessoDesativar
                                End If
                            Case 15
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor15ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor15ProcessoDesativar
                                End If
                            Case 16
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor16ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor16ProcessoDesativar
                                End If
                            Case 17
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor17ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor17ProcessoDesativar
                                End If
                            Case 18
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor18ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor18ProcessoDesativar
                                End If
                            Case 19
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor19ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor19ProcessoDesativar
                                End If
                            Case 20
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor20ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor20ProcessoDesativar
                                End If
                            Case 21
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor21ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor21ProcessoDesativar
                                End If
                            Case 22
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor22ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor22ProcessoDesativar
                                End If
                            Case 23
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor23ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor23ProcessoDesativar
                                End If
                            ' 24 is the highest sensor number handled, so sensor 25 or above, and
                            ' also 0 or any negative number, falls to Case Else.
                            Case 24
                                If Estado = CommboxMIO.EstadoInput.Ativado Then
                                    ProcessoID = .Sensor24ProcessoAtivar
                                Else
                                    ProcessoID = .Sensor24ProcessoDesativar
                                End If
                            ' Sensor numbers outside 1 to 24 are recorded as errors and leave
                            ' ProcessoID as it was.
                            Case Else
                                ' The error is recorded through GravaErro instead of being thrown,
                                ' so the loop keeps checking the remaining boards. If several
                                ' boards share Id_Equip, the same error is recorded once per
                                ' board. If no board matches, an out-of-range sensor produces no
                                ' error entry at all.
                                Comum.modPUBLICO.GravaErro(minhaSESSAO, New Exception(minhaSESSAO.TraduzPalavra("Sensor não esperado foi acionado.") & NumSensor.ToString))
                        End Select
                    End With
                End If
            Next

            ' For example, sensor 3 going active with Sensor3ProcessoAtivar = 12 runs process 12,
            ' and a value of 0 there runs nothing.
            If ProcessoID <> 0 Then
                ' This second log entry is written only when a process is about to run. It
                ' identifies the equipment by ID but carries neither the sensor number nor the
                ' process ID.
                SalvarLog(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Evento/Processo para equipamento") & " " & Id_Equip.ToString)
                ' A fresh Processos is built for each event. Me is passed so the process can act
                ' on this communication object.
                p = New Processos(minhaSESSAO)
                ' This is a direct call, so the handler returns only after ExecutaProcesso
                ' returns. Any exception raised while running the process reaches the Catch below
                ' and is recorded through GravaErro.
                p.ExecutaProcesso(ProcessoID, Me)
            End If

        Catch ex As Exception
            ' Failures are recorded through GravaErro rather than raised through GerouException.
            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
        End Try

    End Sub

End Class
