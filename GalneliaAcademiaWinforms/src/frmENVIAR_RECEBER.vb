' Lists the equipment the user may use, keeps only types the offline list allows to work offline,
' and runs offline send and receive jobs for the selected rows. A centred options panel sets which
' jobs run. A worker thread then loops over the selected rows with a fresh ComunicacaoOffline per
' device, sending date and time, sending the people list and receiving access records. Progress
' goes to a rich text box through helpers that marshal onto the UI thread. A second thread can
' abort the worker, and rejected accesses from all devices are gathered into one table that is
' shown at the end.
Imports Galnelia.Academia
Imports Galnelia.Comum
Imports System.Threading

Public Class frmENVIAR_RECEBER

    ''' <summary>
    ''' Worker thread started by btnINICIAR_Click; CancelaComunicacao reads it to abort and then
    ''' clears it.
    ''' </summary>
    Dim t As Thread
    ''' <summary>
    ''' One delegate per helper signature, so each helper can pass itself to Control.Invoke when
    ''' called from a worker thread.
    ''' </summary>
    Private Delegate Sub dlgCHAMA_SUB_SIMPLES()
    Private Delegate Sub dlgREJEITADOS(ByRef Rejeitados As DataTableRejeitados) 'Ao final da cominicao, abre a tela de acessos rejeitados
    Private Delegate Sub dlgCONTROLE_Ativar(ByVal Controle As Control, ByVal acao As Boolean)
    Private Delegate Sub dlgCONTROLE_Visible(ByVal Controle As Control, ByVal acao As Boolean)
    Private Delegate Sub dlgDETALHE_COMU(ByVal texto As String, ByVal cor As Color, ByVal enter_final As Boolean)

    ''' <summary>
    ''' Called from worker threads; Invoke runs this same method again synchronously on the
    ''' control's UI thread, where InvokeRequired is False and the property is set.
    ''' </summary>
    Private Sub CONTROLE_Ativar(ByVal Controle As Control, ByVal acao As Boolean)
        If Controle.InvokeRequired Then
            Controle.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), New Object() {Controle, acao})
        Else
            Controle.Enabled = acao
        End If
    End Sub

    Private Sub CONTROLE_Visible(ByVal Controle As Control, ByVal acao As Boolean)
        If Controle.InvokeRequired Then
            Controle.Invoke(New dlgCONTROLE_Visible(AddressOf CONTROLE_Visible), New Object() {Controle, acao})
        Else
            Controle.Visible = acao
        End If
    End Sub

    ''' <summary>
    ''' WithEvents, so whichever instance is assigned during the loop raises MensagemEquipamento
    ''' into objCOMU_MensagemEquipamento; setting it to Nothing detaches that instance.
    ''' </summary>
    Friend WithEvents objCOMU As ComunicacaoOffline


    Private Sub frmENVIAR_RECEBER_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmENVIAR_RECEBER_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The panel visible with Start disabled is the state the worker keeps from its first call
        ' until it finishes or is cancelled, so closing is refused during a run.
        If pnlCOMU.Visible And Not btnINICIAR.Enabled Then
            MsgBox(DLLSessao.TraduzPalavra("Há um processo de comunicação ocorrendo neste momento") & ". " &
                DLLSessao.TraduzPalavra("É necessário aguardar o final desta comunicação para fechar esta tela"), MsgBoxStyle.Critical)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters: saved options first, then the grid, then the explicit Resize call so the
    ''' panel is centred before the first real resize.
    ''' </summary>
    Private Sub frmENVIAR_RECEBER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        Ajusta_Tela()
        Atualiza_Grade()
        frmENVIAR_RECEBER_Resize(Nothing, Nothing)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Ajusta_Tela()
        Me.Top = 10
        Me.Left = 10

        ' CStr of a Boolean gives "True", which is what ProcessoEnviarReceber saves, so the last
        ' run's choices come back here.
        If DLLSessao.LerConfig("EnviarReceber_IgnorarBloqueados") = "True" Then
            chkIGNORAR_BLOQUEADOS.Checked = True
        End If

        If DLLSessao.LerConfig("EnviarReceber_SomenteSemDigitais") = "True" Then
            chkSOMENTE_DIGITAIS.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Builds the equipment grid: database rows limited by the user's restrictions, minus types the
    ''' offline list marks as not offline, plus a Tipo text column taken from that list.
    ''' </summary>
    Public Sub Atualiza_Grade()

        'LISTA TODOS 
        With New Consultas(DLLSessao)
            Dim objDT As DataTable
            Dim sSQL As New System.Text.StringBuilder
            Dim objLISTA As New ListaEquipamentosDisponiveis(DLLSessao, False)

            objDT = New DataTable
            Dim lista_off_line As New DataTable
            With New Usuarios(DLLSessao)
                lista_off_line = objLISTA.RetornaLista(True)
                Dim Restricao As String = .RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)
                ' The non-empty restriction string is placed straight after "where id in", so a
                ' return such as (3,5) gives where id in (3,5); an empty string lists all
                ' equipment.
                If Restricao <> "" Then Restricao = " where id in " & Restricao
                ' Column order fixes the indexes used below: 0 ID, 1 codigo, 2 descricao, 3 T, 4
                ' on_line, 5 Catraca, 6 tipo_com, 7 versao_epron, and the added Tipo becomes 8.
                sSQL.Append("SELECT ID, codigo, descricao,tipo as T, on_line, Catraca,tipo_com, versao_epron")
                sSQL.Append(" FROM equipamentos")
                sSQL.Append(Restricao)
                sSQL.Append(" ORDER BY CODIGO")
            End With


            objDT = .RetornaTabela(sSQL.ToString)

            Dim apaga As Boolean
            Dim linha As Integer

            ' Removing a row inside the For would shift the indexes, so each pass stops at the
            ' first match, removes it and starts again from 0. For types 5, 7, 5 where 7 is marked
            ' not offline, pass one removes row 1 and pass two finds nothing and exits. Types
            ' absent from the offline list are kept.
            Do
                apaga = False

                For linha = 0 To objDT.Rows.Count - 1
                    With lista_off_line.DefaultView
                        .RowFilter = "id = " & objDT.Rows(linha)("T").ToString
                        If .Count > 0 AndAlso Not CBool(.Item(0)("offline")) Then
                            apaga = True
                            Exit For
                        End If
                    End With

                Next

                If apaga Then objDT.Rows.RemoveAt(linha) Else Exit Do
            Loop


            'REBUSCAR OS TIPOS ATRAVES DOS IDENTIFICADOR 
            objDT.Columns.Add("Tipo", Type.GetType("System.String"))

            ' For each row, finds the offline-list entry whose id equals column T and writes its
            ' columns 1 and 2 joined by " - " into Tipo. Types with no entry keep an empty Tipo.
            For linha = 0 To objDT.Rows.Count - 1
                'Busca o tipo do equipamento através do identificador
                For Each LinhaRel As DataRow In lista_off_line.Rows
                    If CType(LinhaRel(0), Integer) = CType(objDT.Rows(linha).Item(3), Integer) Then
                        'obtem descricao do equipamento
                        objDT.Rows(linha).Item(8) = LinhaRel(1).ToString & " - " & LinhaRel(2).ToString
                        Exit For
                    End If
                Next
            Next

            With dgvGRADE
                .DataSource = objDT

                .Columns(0).Visible = False

                .Columns(1).HeaderText = DLLSessao.TraduzPalavra("Código")
                .Columns(1).Width = 70
                .Columns(2).HeaderText = DLLSessao.TraduzPalavra("Descrição")
                .Columns(2).Width = 200
                .Columns(3).Visible = False
                .Columns(4).Width = 70
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(4).HeaderText = "Online"
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(5).HeaderText = DLLSessao.TraduzPalavra("Catraca")
                .Columns(5).Width = 70
                .Columns(6).Visible = False
                .Columns(7).Visible = False
                .Columns(8).HeaderText = DLLSessao.TraduzPalavra("Tipo")
                .Columns(8).Width = 180
                ' DisplayIndex 4 puts the type description just after the description column in
                ' the visible order.
                .Columns(8).DisplayIndex = 4

                ' For these database types, on_line and Catraca are shown through checkbox columns
                ' bound to the same fields. Each copies the header, width, position and alignment
                ' of the column it replaces, and the originals are then hidden. Column name
                ' lookups here ignore case, so "catraca" finds Catraca.
                If DLLSessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer Or DLLSessao.TipoBancoDeDados = TiposBancoDeDados.SQLServer Or DLLSessao.TipoBancoDeDados = TiposBancoDeDados.SQLServerCE Then

                    Dim chkOnline As DataGridViewCheckBoxColumn
                    Dim chkCatraca As DataGridViewCheckBoxColumn

                    chkOnline = New DataGridViewCheckBoxColumn
                    chkOnline.DataPropertyName = "on_line"
                    With chkOnline
                        .HeaderText = dgvGRADE.Columns("on_line").HeaderText
                        .Width = dgvGRADE.Columns("on_line").Width
                        .DisplayIndex = dgvGRADE.Columns("on_line").DisplayIndex
                        .HeaderCell.Style.Alignment = dgvGRADE.Columns("on_line").HeaderCell.Style.Alignment
                    End With

                    chkCatraca = New DataGridViewCheckBoxColumn
                    chkCatraca.DataPropertyName = "catraca"
                    With chkCatraca
                        .HeaderText = dgvGRADE.Columns("catraca").HeaderText
                        .Width = dgvGRADE.Columns("catraca").Width
                        .DisplayIndex = dgvGRADE.Columns("catraca").DisplayIndex
                        .HeaderCell.Style.Alignment = dgvGRADE.Columns("catraca").HeaderCell.Style.Alignment
                    End With

                    .Columns.Add(chkOnline)
                    .Columns.Add(chkCatraca)

                    .Columns("on_line").Visible = False
                    .Columns("catraca").Visible = False

                End If

            End With
        End With

    End Sub

    ''' <summary>
    ''' The grid is disabled while the panel is open, so the selection that PreparaOpcoes evaluated
    ''' is the one the worker later iterates.
    ''' </summary>
    Private Sub btnCOMUNICAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOMUNICAR.Click
        PreparaOpcoes()
        pnlCOMU.Visible = True
        dgvGRADE.Enabled = False
    End Sub

    ''' <summary>
    ''' The worker disables this button for the whole run, so the grid cannot be re-enabled
    ''' mid-communication.
    ''' </summary>
    Private Sub btnCOMU_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOMU_CANCELAR.Click
        pnlCOMU.Visible = False
        dgvGRADE.Enabled = True
    End Sub

    ''' <summary>
    ''' Integer division centres the panel: form width 800 and panel width 300 give Left = 400 - 150
    ''' = 250.
    ''' </summary>
    Private Sub frmENVIAR_RECEBER_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        With Me.pnlCOMU
            'Centraliza o painel de Opcoes de comunicacao
            .Left = (Me.Width \ 2) - (.Width \ 2)
            .Top = (Me.Height \ 2) - (.Height \ 2)
        End With
    End Sub


    Private Sub btnINICIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINICIAR.Click

        ' At least one of the three jobs must be checked; otherwise no thread is started.
        If chkDATAHORA.Checked = False And chkPESSOAS.Checked = False And chkBATIDAS.Checked = False Then
            MsgBox(DLLSessao.TraduzPalavra("É necessário marcar ao menos uma opção"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'AQUI VAI O PROCESSO DE COMUNICAR OS EQUIPAMENTOS OFF-LINE 
        t = New Thread(AddressOf ProcessoEnviarReceber)
        t.Start()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Every UI change goes through the Invoke-based helpers, and the
    ''' buttons are disabled at the start and enabled again at the end.
    ''' </summary>
    Private Sub ProcessoEnviarReceber()

        CONTROLE_Ativar(btnINICIAR, False)
        CONTROLE_Ativar(btnCANCELAR, True)
        CONTROLE_Ativar(btnDESCONECTAR, False)
        CONTROLE_Ativar(btnCOMU_CANCELAR, False)

        ' A single table is shared across all devices; each RecebeRegistros call adds to it, and
        ' it is shown once after the loop.
        Dim dtREJEITADOS As New DataTableRejeitados

        'ATIVA A BARRA DE PROGRSRESSO
        AtivarBarraProgressiva()

        ' Saved before the loop so that Ajusta_Tela restores these choices the next time the form
        ' opens.
        DLLSessao.SalvarConfig("EnviarReceber_IgnorarBloqueados", CStr(chkIGNORAR_BLOQUEADOS.Checked))
        DLLSessao.SalvarConfig("EnviarReceber_SomenteSemDigitais", CStr(chkSOMENTE_DIGITAIS.Checked))

        MensagemComu(DLLSessao.TraduzPalavra("Iniciando comunicação") & "...", Color.Black)
        Dim indice As Integer
        Dim Identificador As Integer
        Dim Retorno As stuRESPOSTA_OFFLINE
        Dim Erro As System.Threading.ThreadAbortException

        Dim SomenteDigitais As Boolean
        Dim IgnorarBloqueados As Boolean

        ' A hidden checkbox leaves its flag at the default False, so options PreparaOpcoes hid are
        ' never sent.
        If chkSOMENTE_DIGITAIS.Visible = True Then
            SomenteDigitais = chkSOMENTE_DIGITAIS.Checked
        End If

        If chkIGNORAR_BLOQUEADOS.Visible = True Then
            IgnorarBloqueados = chkIGNORAR_BLOQUEADOS.Checked
        End If

        ' Cell 0 is the hidden ID and cell 2 the description. A new ComunicacaoOffline is created
        ' for each device and disposed in Finally, so an error on one device is logged and the
        ' loop moves on to the next.
        For indice = 0 To dgvGRADE.SelectedRows.Count - 1

            Identificador = Integer.Parse(dgvGRADE.SelectedRows(indice).Cells(0).Value.ToString)
            objCOMU = New ComunicacaoOffline(DLLSessao)

            MensagemComu(DLLSessao.TraduzPalavra("Comunicando com") & " " _
              & dgvGRADE.SelectedRows(indice).Cells(2).Value.ToString, Color.Blue)
            Try
                'executa o processo de enviar / receber 

                If chkDATAHORA.Checked Then
                    MensagemComu("- " & DLLSessao.TraduzPalavra("Enviando data e hora"), Color.Black)
                    Retorno = objCOMU.EnviarDataHora(Identificador, False)
                    If Retorno.ErroComunicacao Then
                        MensagemComu(DLLSessao.TraduzPalavra("Houve um erro na comunicação") & ":", Color.Red)
                        MensagemComu(Retorno.MensagemErro, Color.Red)
                    Else
                        MensagemComu("  " & DLLSessao.TraduzPalavra("concluído") & ".", Color.Green)
                    End If
                End If
                ' A half-second pause separates the steps, and it happens whether or not the step
                ' above was checked.
                System.Threading.Thread.Sleep(500)

                If chkPESSOAS.Checked Then
                    MensagemComu("- " & DLLSessao.TraduzPalavra("Enviando lista de pessoas"), Color.Black)
                    Retorno = objCOMU.EnviarPessoas(Identificador, SomenteDigitais, IgnorarBloqueados, False)
                    If Retorno.ErroComunicacao Then
                        MensagemComu(DLLSessao.TraduzPalavra("Houve um erro na comunicação") & ":", Color.Red)
                        MensagemComu(Retorno.MensagemErro, Color.Red)
                    Else
                        MensagemComu("  " & DLLSessao.TraduzPalavra("concluído") & ".", Color.Green)
                    End If
                End If

                System.Threading.Thread.Sleep(500)

                If chkBATIDAS.Checked Then
                    MensagemComu("- " & DLLSessao.TraduzPalavra("Recebendo registros de acessos"), Color.Black)
                    Retorno = objCOMU.RecebeRegistros(Identificador, dtREJEITADOS, False)
                    If Retorno.ErroComunicacao Then
                        MensagemComu(DLLSessao.TraduzPalavra("Houve um erro na comunicação") & ":", Color.Red)
                        MensagemComu(Retorno.MensagemErro, Color.Red)
                    Else
                        MensagemComu("  " & DLLSessao.TraduzPalavra("concluído") & ".", Color.Green)
                    End If
                End If
            Catch ex As System.Threading.ThreadAbortException
                Erro = ex
            Catch ex As Exception
                GravaErro(ex)
                MensagemComu(DLLSessao.TraduzPalavra("Houve um erro inesperado") & ":", Color.Red)
                MensagemComu(ex.Message, Color.Red)
            Finally
                ' Disposing and clearing the field detaches its events before the next device's
                ' instance is assigned.
                objCOMU.Dispose()
                objCOMU = Nothing
            End Try

        Next

        MensagemComu("..." & DLLSessao.TraduzPalavra("comunicação concluída"), Color.Black)
        MensagemComu("", Color.Black)


        ' Invoke creates the rejected-access form on the UI thread instead of the worker thread.
        If dtREJEITADOS.Rows.Count <> 0 Then
            Invoke(New dlgREJEITADOS(AddressOf AbreRejeitados), New Object() {dtREJEITADOS})
        End If

        ' Second toggle of the progress bar, which hides it again after the first call made it
        ' visible at the start.
        AtivarBarraProgressiva()
        CONTROLE_Ativar(btnCANCELAR, False)
        CONTROLE_Ativar(btnINICIAR, True)
        CONTROLE_Ativar(btnDESCONECTAR, True)
        CONTROLE_Ativar(btnCOMU_CANCELAR, True)
    End Sub

    ''' <summary>
    ''' Opens the rejected list without blocking, so this form stays usable while it is open.
    ''' </summary>
    Private Sub AbreRejeitados(ByRef dtREJEITADOS As DataTableRejeitados)
        'Abre a tela de acessos rejeitados...
        With New frmPESSOAS_REJEITADAS
            .RecebeDados(dtREJEITADOS)
            .Show()
        End With
    End Sub

#Region "FUNCOES AUXILIARES"

    ''' <summary>
    ''' Toggles rather than sets, so callers must pair calls. With the bar shown, the details panel
    ''' shrinks from 127 to 105, freeing 22 pixels for it.
    ''' </summary>
    Private Sub AtivarBarraProgressiva()
        'Essa procedure ativa ou desativa a barra progressiva dependendo de seu estado...
        If prbPROC.InvokeRequired Then
            prbPROC.Invoke(New dlgCHAMA_SUB_SIMPLES(AddressOf AtivarBarraProgressiva))
        Else
            If prbPROC.Visible Then
                prbPROC.Visible = False
                pnlDETALHES.Height = 127
            Else
                prbPROC.Visible = True
                pnlDETALHES.Height = 105
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends one coloured message. Empty text adds only the line break, which is how blank
    ''' separator lines are written.
    ''' </summary>
    Private Sub MensagemComu(ByVal texto As String, ByVal cor As Color, Optional ByVal enter_final As Boolean = True)
        'Procedure que realiza as mensagen na comunicacao 
        Try
            ' When called from a worker thread, this runs itself again on the UI thread and
            ' returns, so the append happens only once.
            If rtbCOMU.InvokeRequired() Then
                rtbCOMU.Invoke(New dlgDETALHE_COMU(AddressOf MensagemComu), New Object() {texto, cor, enter_final})
                Exit Sub
            End If

            With rtbCOMU

                'Se o texto nao possuir nada, sai...
                If texto.Length <> 0 Then
                    .AppendText(texto)
                    ' Selects just the appended text to colour it, then moves the caret to the
                    ' end, so the next append does not take on this colour.
                    .Select(.TextLength - texto.Length, texto.Length)
                    .SelectionColor = cor
                    .Select(.TextLength, 0)
                End If

                'Fecha a linha...
                If enter_final Then .AppendText(vbCrLf)

                'Rola pra baixo...
                .ScrollToCaret()
            End With

        Catch ex As Exception

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Does nothing unless a run is in progress. The abort runs on a separate thread, so the UI
    ''' thread stays free to process the Invoke calls made by both threads.
    ''' </summary>
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click

        If t Is Nothing Then Exit Sub
        If Not t.IsAlive Then Exit Sub

        Dim th As New Thread(AddressOf CancelaComunicacao)
        th.Start()

    End Sub
    ''' <summary>
    ''' Takes over the cleanup the aborted worker skips: it hides the progress bar with one toggle
    ''' and enables the buttons again. btnCANCELAR is left disabled, as after a normal finish.
    ''' </summary>
    Private Sub CancelaComunicacao()
        Try
            CONTROLE_Ativar(btnCANCELAR, False)
            MensagemComu("", Color.Black, True)
            MensagemComu(DLLSessao.TraduzPalavra("Tentando cancelar comunicação") & "...", Color.DarkRed)
            t.Abort()

            t = Nothing
            MensagemComu("..." & DLLSessao.TraduzPalavra("comunicação cancelada"), Color.DarkRed)
            MensagemComu("", Color.Black, True)

            AtivarBarraProgressiva()
            CONTROLE_Ativar(btnDESCONECTAR, True)
            CONTROLE_Ativar(btnINICIAR, True)
            CONTROLE_Ativar(btnCOMU_CANCELAR, True)

            GC.Collect()
        Catch ex As Exception
            ' If the abort fails, only the message is written; the buttons and progress bar stay
            ' as they were.
            MensagemComu("..." & DLLSessao.TraduzPalavra("nao foi possível cancelar a comunicação"), Color.DarkRed)
        End Try

    End Sub

    ''' <summary>
    ''' Raised during device calls on the worker thread; MensagemComu moves the text to the UI
    ''' thread and writes it in gray.
    ''' </summary>
    Private Sub objCOMU_MensagemEquipamento(ByVal Texto As String) Handles objCOMU.MensagemEquipamento
        MensagemComu(Texto, Color.Gray, True)
    End Sub

    ''' <summary>
    ''' A double-click opens the same options panel as the Communicate button, as long as there is a
    ''' current row.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        btnCOMUNICAR_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Sets the options panel from the capabilities of every selected type. An option is enabled if
    ''' any selected type supports it, and options that end up disabled are unchecked so btnINICIAR
    ''' never runs them.
    ''' </summary>
    Private Sub PreparaOpcoes()

        Dim objConf As ListaEquipamentosDisponiveis
        Dim objDT As DataTable
        Dim objDV As DataView
        ' Stays True only if no selected type is 100 or less. Selecting types 50 and 150 gives
        ' False, so the date and time option stays visible.
        Dim ComuDigitais As Boolean = True

        chkDATAHORA.Enabled = False
        chkPESSOAS.Enabled = False

        Me.chkPESSOAS.Text = DLLSessao.TraduzPalavra("Enviar lista de pessoas")

        Me.chkSOMENTE_DIGITAIS.Visible = False
        Me.chkDATAHORA.Visible = True

        objConf = New ListaEquipamentosDisponiveis(DLLSessao, False)
        objDT = objConf.RetornaLista(True)

        Dim tipo As Integer
        For linha As Integer = 0 To dgvGRADE.SelectedRows.Count - 1
            ' Cells("t") matches the T column regardless of case. A selected type with no row in
            ' the offline list is skipped, because objDV(0) is read below.
            tipo = dgvGRADE.SelectedRows.Item(linha).Cells("t").Value

            If tipo <= 100 Then ComuDigitais = False

            objDV = objDT.DefaultView
            objDV.RowFilter = "id = " & tipo.ToString
            If objDV.Count = 0 Then Continue For

            If CBool(objDV(0)("EnvDataHora")) = True Then
                chkDATAHORA.Enabled = True
            End If

            If CBool(objDV(0)("EnvListaAcesso")) = True Then
                chkPESSOAS.Enabled = True
            End If

            If CBool(objDV(0)("Digital")) = True Then
                Me.chkSOMENTE_DIGITAIS.Visible = True
            End If

            objDV = Nothing
        Next

        ' When every selected type is above 100, the people option is relabelled and date and time
        ' is hidden and unchecked. With no rows selected, the loop never runs and this branch is
        ' taken.
        If ComuDigitais = True Then
            Me.chkPESSOAS.Text = DLLSessao.TraduzPalavra("Enviar dados")
            Me.chkDATAHORA.Visible = False
        End If

        If ComuDigitais OrElse Not chkDATAHORA.Enabled Then chkDATAHORA.Checked = False
        If Not chkPESSOAS.Enabled Then chkPESSOAS.Checked = False

        objDT.Dispose()

        ' Both people-list filters follow the people option, because only EnviarPessoas uses them.
        Me.chkIGNORAR_BLOQUEADOS.Enabled = Me.chkPESSOAS.Enabled
        Me.chkSOMENTE_DIGITAIS.Enabled = Me.chkPESSOAS.Enabled
    End Sub

    ''' <summary>
    ''' Acts only on the first selected row: it loads that equipment's record by its ID and passes
    ''' it to the disconnect call. The button is disabled while the call runs.
    ''' </summary>
    Private Sub btnDESCONECTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDESCONECTAR.Click
        If dgvGRADE.SelectedRows Is Nothing Then Exit Sub
        If dgvGRADE.SelectedRows.Count = 0 Then Exit Sub
        btnDESCONECTAR.Enabled = False
        Dim td As New Henry7x(DLLSessao)
        Dim ed As New Equipamentos.stuEQUIPAMENTO
        With New Equipamentos(DLLSessao)
            .LocalizarEquipamento(dgvGRADE.SelectedRows(0).Cells(0).Value, ed)
        End With
        td.DesconectarCartucho(ed)
        btnDESCONECTAR.Enabled = True
    End Sub

    ''' <summary>
    ''' Uses the row being entered (e.RowIndex), not the current selection. The button is shown or
    ''' hidden from its type, tipo_com and versao_epron, with a null version read as 0. If the check
    ''' throws, visibility is left unchanged.
    ''' </summary>
    Private Sub dgvGRADE_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGRADE.RowEnter
        If dgvGRADE.SelectedRows Is Nothing Then Exit Sub
        If dgvGRADE.SelectedRows.Count = 0 Then Exit Sub
        Dim oEq As New Equipamentos(DLLSessao)
        Dim linhaATIVA As DataGridViewRow = dgvGRADE.Rows(e.RowIndex)
        Dim tipo As Integer = linhaATIVA.Cells("T").Value
        Try
            btnDESCONECTAR.Visible = oEq.RequerDesconectar(tipo,
                                                    If(IsDBNull(linhaATIVA.Cells("versao_epron").Value), 0, CInt(linhaATIVA.Cells("versao_epron").Value)),
                                                    CInt(linhaATIVA.Cells("tipo_com").Value))
        Catch ex As Exception
            'nada                    
        End Try
        linhaATIVA = Nothing
    End Sub

    Private Sub dgvGRADE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGRADE.CellContentClick

    End Sub
End Class
