Imports System.Text
Imports Galnelia.Comum
Imports System.ServiceModel

Partial Public Class frmLIBERA_CATRACA

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub frmLIBERA_CATRACA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmLIBERA_CATRACA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Centres the processing panel, translates the form's captions and then loads the list, so
        ' any "no equipment" warning from EncheCombos appears while the form is loading.
        CentralizaObjeto(pnlPROCESSANDO, Me)
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        EncheCombos()
    End Sub

    ''' <summary>
    ''' Fills the checked list with the online turnstile equipment the current user may access,
    ''' filtering rows client-side after a single query; btnLIBERAR is disabled when nothing
    ''' remains.
    ''' </summary>
    Private Sub EncheCombos()

        Dim dtEquipamentos As DataTable
        Dim Consultas = New Consultas(DLLSessao)
        Dim sSQL As New StringBuilder
        Dim equipDispo As New Comum.ListaEquipamentosDisponiveis(DLLSessao, False)
        Dim objUsuario As New Comum.Usuarios(DLLSessao)
        Dim restricoes As String
        Dim Id As Integer

        sSQL.Append("select id, codigo + ' - ' + descricao as descricao, tipo, catraca, on_line from equipamentos")

        ' The restriction string is appended verbatim after "in", so it must already be a
        ' parenthesized id list; an empty or null result leaves the query unrestricted.
        restricoes = objUsuario.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)
        If Not String.IsNullOrEmpty(restricoes) Then
            sSQL.Append(" where id in ")
            sSQL.Append(restricoes)
        End If

        sSQL.Append(" order by codigo")
        dtEquipamentos = Consultas.RetornaTabela(sSQL.ToString, 0, False)

        ' Walks the rows backwards so RemoveAt never shifts an index that has not been visited
        ' yet.
        For Id = (dtEquipamentos.Rows.Count - 1) To 0 Step -1
            If Not CType(dtEquipamentos.Rows(Id).Item("catraca"), Boolean) Then
                dtEquipamentos.Rows.RemoveAt(Id)
                Continue For
            End If

            If Not CType(dtEquipamentos.Rows(Id).Item("on_line"), Boolean) Then
                dtEquipamentos.Rows.RemoveAt(Id)
                Continue For
            End If

            ' Keeps a row only if the brand returned for its type, upper-cased, is one of the four
            ' supported brands; every other brand is dropped.
            If (Not equipDispo.RetornaMarca(CType(dtEquipamentos.Rows(Id).Item("tipo"), Integer), False, False).ToUpper.Equals("HENRY")) And (Not equipDispo.RetornaMarca(CType(dtEquipamentos.Rows(Id).Item("tipo"), Integer), False, False).ToUpper.Equals("TOPDATA")) And (Not equipDispo.RetornaMarca(CType(dtEquipamentos.Rows(Id).Item("tipo"), Integer), False, False).ToUpper.Equals("GALNELIA")) And (Not equipDispo.RetornaMarca(CType(dtEquipamentos.Rows(Id).Item("tipo"), Integer), False, False).ToUpper.Equals("PROVEU")) Then
                dtEquipamentos.Rows.RemoveAt(Id)
                Continue For
            End If

        Next

        If dtEquipamentos.Rows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Não há equipamentos cadastrados com suporte para esta opção.", False, False), MsgBoxStyle.Exclamation)
            btnLIBERAR.Enabled = False
        End If

        With lstEQUIPAMENTOS
            .DataSource = dtEquipamentos
            .DisplayMember = "descricao"
            .ValueMember = "id"
        End With
    End Sub


    ''' <summary>
    ''' Sends the chosen command (single release, continuous release or cancel continuous) to each
    ''' checked device in parallel, waits for all replies, then reports the devices that failed,
    ''' listing at most ten names.
    ''' </summary>
    Private Sub btnLIBERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLIBERAR.Click
        If lstEQUIPAMENTOS.CheckedItems.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Nenhum equipamento foi selecionado", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim EquipDisponiveis = New ListaEquipamentosDisponiveis(DLLSessao, False)
        Dim TextoNaoLiberados As String = ""
        Dim qtdeNaoLiberados As Integer = 0
        Dim ContaLiberados As Integer = 0
        Dim drv As DataRowView
        Dim qtdeMinima As Integer
        Dim Trava As New Object

        pnlPROCESSANDO.Visible = True
        btnLIBERAR.Enabled = False
        ' In the two continuous modes, TOPDATA and PROVEU devices are warned about and later
        ' skipped; ContaLiberados counts those skipped devices, and it stays zero in
        ' single-release mode.
        If rbtLIBERA_CONTINUO.Checked Or rbtCANCELA_LIBERA_CONTINUO.Checked Then
            For Each drv In lstEQUIPAMENTOS.CheckedItems
                If (EquipDisponiveis.RetornaMarca(CInt(drv.Item("tipo")), False, False).ToUpper = "TOPDATA") Or (EquipDisponiveis.RetornaMarca(CInt(drv.Item("tipo")), False, False).ToUpper = "PROVEU") Then
                    ContaLiberados += 1
                    If ContaLiberados <= 10 Then
                        TextoNaoLiberados = TextoNaoLiberados & vbNewLine & drv.Item("descricao").ToString & ", "
                    End If

                End If
            Next

            If ContaLiberados > 0 Then
                ''testa se o ultimo caracter eh igual a , se for, tira ele
                If TextoNaoLiberados <> "" Then
                    ' Drops the trailing ", " left by the last entry, e.g. vbNewLine & "A, " &
                    ' vbNewLine & "B, " becomes vbNewLine & "A, " & vbNewLine & "B".
                    TextoNaoLiberados = TextoNaoLiberados.Substring(0, TextoNaoLiberados.Length - 2)
                End If
                If ContaLiberados > 10 Then
                    TextoNaoLiberados = TextoNaoLiberados & vbNewLine & _
                                        DLLSessao.TraduzPalavra("Há mais equipamentos porém estes foram omitidos desta lista", False, False)
                End If
                MsgBox(DLLSessao.TraduzPalavra("Os seguintes equipamentos não permitem liberação contínua", False, False) & ":" & TextoNaoLiberados, MsgBoxStyle.Exclamation)
            End If
        End If
        ' The warning text and counters are reset so the second pass collects only real failures.
        TextoNaoLiberados = ""
        qtdeNaoLiberados = 0
        qtdeMinima = 0
        For Each drv In lstEQUIPAMENTOS.CheckedItems
            ' Same brand test as the first pass, so exactly the ContaLiberados devices are skipped
            ' here and the wait loop's target matches.
            If (rbtLIBERA_CONTINUO.Checked Or rbtCANCELA_LIBERA_CONTINUO.Checked) And ((EquipDisponiveis.RetornaMarca(CInt(drv.Item("tipo")), False, False).ToUpper = "TOPDATA") Or (EquipDisponiveis.RetornaMarca(CInt(drv.Item("tipo")), False, False).ToUpper = "PROVEU")) Then
                Continue For
            End If
            Dim dlgLibAces As dlgLiberarAcesso
            dlgLibAces = New dlgLiberarAcesso(AddressOf LiberarAcesso)
            ' BeginInvoke runs LiberarAcesso on a thread-pool thread; the description passed as
            ' the last argument comes back as ar.AsyncState so the callback can name a failed
            ' device.
            dlgLibAces.BeginInvoke(CInt(drv.Item("id")), _
                                   New AsyncCallback(Sub(ar As IAsyncResult)
                                                         ' The callback runs off the UI thread, so every
                                                         ' update of the shared counters and text is done
                                                         ' under the Trava lock.
                                                         Dim Retorno As Boolean = dlgLibAces.EndInvoke(ar)
                                                         SyncLock Trava

                                                         If Not Retorno Then
                                                             qtdeNaoLiberados += 1

                                                             If qtdeNaoLiberados <= 10 Then
                                                                 TextoNaoLiberados = TextoNaoLiberados & vbNewLine & ar.AsyncState.ToString & ", "
                                                             End If
                                                         End If

                                                         ' Counted for every finished call, success or
                                                         ' failure, because the wait loop below compares this
                                                         ' total with the number of calls started.
                                                         qtdeMinima += 1
                                                         End SyncLock
                                                     End Sub), drv.Item("descricao"))
        Next
        ' Polls every 100 ms until each started call has reported back, e.g. 5 checked with 2
        ' skipped waits for 3 callbacks; DoEvents keeps the form painting, and the disabled button
        ' stops a second click while it runs.
        While qtdeMinima <> lstEQUIPAMENTOS.CheckedItems.Count() - ContaLiberados
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        End While
        If TextoNaoLiberados <> "" Then
            TextoNaoLiberados = TextoNaoLiberados.Substring(0, TextoNaoLiberados.Length - 2)
        End If
        If qtdeNaoLiberados > 10 Then
            TextoNaoLiberados = TextoNaoLiberados & vbNewLine & _
                                DLLSessao.TraduzPalavra("Há mais equipamentos porém estes foram omitidos desta lista", False, False)
        End If

        ' When every checked device was skipped, nothing was sent, so no result message is shown
        ' beyond the earlier warning.
        If ContaLiberados <> lstEQUIPAMENTOS.CheckedItems.Count Then
            If rbtLIBERA_UM_ACESSO.Checked Then
                If TextoNaoLiberados = "" Then
                    MsgBox(DLLSessao.TraduzPalavra("Acesso liberado com sucesso", False, False), MsgBoxStyle.Information)
                Else
                    MsgBox(DLLSessao.TraduzPalavra("Não foi possível liberar o acesso nos seguintes equipamentos", False, False) & ":" & TextoNaoLiberados, MsgBoxStyle.Exclamation)
                End If
            ElseIf rbtLIBERA_CONTINUO.Checked Then
                If TextoNaoLiberados = "" Then
                    MsgBox(DLLSessao.TraduzPalavra("Acesso contínuo liberado com sucesso", False, False), MsgBoxStyle.Information)
                Else
                    MsgBox(DLLSessao.TraduzPalavra("Não foi possível liberar o acesso contínuo nos seguintes equipamentos", False, False) & ":" & TextoNaoLiberados, MsgBoxStyle.Exclamation)
                End If
            Else
                If TextoNaoLiberados = "" Then
                    MsgBox(DLLSessao.TraduzPalavra("Acesso contínuo cancelado com sucesso", False, False), MsgBoxStyle.Information)
                Else
                    MsgBox(DLLSessao.TraduzPalavra("Não foi possível cancelar o acesso contínuo nos seguintes equipamentos", False, False) & ":" & TextoNaoLiberados, MsgBoxStyle.Exclamation)
                End If
            End If
        End If
        pnlPROCESSANDO.Visible = False
        btnLIBERAR.Enabled = True
    End Sub

    Private Delegate Function dlgLiberarAcesso(EquipamentoId As Integer) As Boolean

    ''' <summary>
    ''' Opens a plain net.tcp channel to the online server whose address and port come from
    ''' modPUBLICO, calls the operation matching the selected radio button and returns its reply;
    ''' any exception is logged and treated as a failure.
    ''' </summary>
    Private Function LiberarAcesso(EquipamentoId As Integer) As Boolean

        Dim Retorno As Boolean = False
        Dim ChannelFactory As ChannelFactory(Of IWCFServicoOnline) = Nothing

        Try
            Dim ParamIPServidor As String = ""
            Dim ParamPortaServidor As String = ""
            modPUBLICO.RetornaIPePortaServidorOnline(ParamIPServidor, ParamPortaServidor, DLLSessao)
            Dim NetTcpBinding As NetTcpBinding = New NetTcpBinding
            NetTcpBinding.Security.Mode = SecurityMode.None
            ' A 3-second open timeout makes an unreachable server fail fast, while sends and
            ' receives get 30 seconds to let the device answer.
            NetTcpBinding.OpenTimeout = New TimeSpan(0, 0, 3)
            NetTcpBinding.SendTimeout = New TimeSpan(0, 0, 30)
            NetTcpBinding.ReceiveTimeout = New TimeSpan(0, 0, 30)
            Dim URLServidorOnline As String = "net.tcp://" & ParamIPServidor & ":" & ParamPortaServidor
            ChannelFactory = New ChannelFactory(Of IWCFServicoOnline)(NetTcpBinding, URLServidorOnline)
            Dim ServidorOnline As IWCFServicoOnline = ChannelFactory.CreateChannel()
            If rbtLIBERA_UM_ACESSO.Checked Then
                Retorno = ServidorOnline.LiberarAcesso(EquipamentoId)
                If Retorno Then
                    ' Only successful operations are written to the log, each tagged with the
                    ' equipment id.
                    modPUBLICO.GeraLog(DLLSessao, 76, "ID " & EquipamentoId)
                End If
            ElseIf rbtLIBERA_CONTINUO.Checked Then
                Retorno = ServidorOnline.LiberarAcessoContinuo(EquipamentoId)
                If Retorno Then
                    modPUBLICO.GeraLog(DLLSessao, 184, "ID " & EquipamentoId)
                End If
            Else
                Retorno = ServidorOnline.CancelarAcessoContinuo(EquipamentoId)
                If Retorno Then
                    modPUBLICO.GeraLog(DLLSessao, 185, "ID " & EquipamentoId)
                End If
            End If

            ' The factory is closed only on the normal path; on error it is aborted instead,
            ' because closing a faulted factory can itself throw.
            ChannelFactory.Close()

        Catch ex As Exception
            If ChannelFactory IsNot Nothing Then
                ChannelFactory.Abort()
            End If
            GravaErro(ex)
            ' Returning False here lets the callback count the device as not released instead of
            ' the exception escaping EndInvoke.
            Return False
        End Try

        Return Retorno

    End Function

    ''' <summary>
    ''' Checks every item in turn; moving SelectedIndex along keeps the list scrolled to the item
    ''' being changed, and the final -1 clears the selection.
    ''' </summary>
    Private Sub btnMARCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMARCAR.Click
        With lstEQUIPAMENTOS
            Dim Id As Integer
            For Id = 0 To (.Items.Count - 1)
                .SelectedIndex = Id
                .SetItemChecked(.SelectedIndex, True)
            Next
            .SelectedIndex = -1
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Mirror of btnMARCAR_Click that unchecks every item and then clears the selection.
    ''' </summary>
    Private Sub btnDESMARCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDESMARCAR.Click
        With lstEQUIPAMENTOS
            Dim Id As Integer
            For Id = 0 To (.Items.Count - 1)
                .SelectedIndex = Id
                .SetItemChecked(.SelectedIndex, False)
            Next
            .SelectedIndex = -1
            .Focus()
        End With
    End Sub
End Class
