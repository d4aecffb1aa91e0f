' A Windows Forms screen that compares the biometric templates stored locally with those held on
' one access device, and moves templates between the two. InformaEquipamento has to run before the
' form is shown, because it loads the device record and biometric type that every listing and
' transfer uses; Load then creates the communication object and Shown fills the local grid.
' Listing, deleting on the device, receiving and sending each run on a worker thread kept in t,
' and every UI change from those threads goes through Me.Invoke with the delegates declared below.
' Deleting local records and applying filters run on the UI thread and rebuild the local grid
' directly.
Imports System.Threading
Imports System.Windows.Forms
Imports Galnelia.Comum
Imports Galnelia.Comum.ScannersDigitais
Imports Galnelia.Comum.Equipamentos
Imports Galnelia.Academia
Imports System.Drawing
Public Class frmMAN_DIGITAIS
    ''' <summary>
    ''' Holds only the most recently started worker; each new operation overwrites it, so Cancel can
    ''' abort only the last one started.
    ''' </summary>
    Dim t As Thread

    ''' <summary>
    ''' Filled by InformaEquipamento; its ID is passed to every device call and to the local list
    ''' query.
    ''' </summary>
    Dim dEQUIP As stuEQUIPAMENTO
    ''' <summary>
    ''' Replaced on each ListaDigitaisSistema call and disposed when the form closes.
    ''' </summary>
    Dim dtDIG_LOCAIS As DataTable
    ''' <summary>
    ''' Decides which grid columns are shown and is passed with every row sent to or received from
    ''' the device.
    ''' </summary>
    Dim tipo_biometria As Galnelia.Comum.ScannersDigitais.TiposBiometrias

#Region "Delegates"
    ''' <summary>
    ''' Each delegate matches the signature of a UI-thread helper, so worker threads can run that
    ''' helper through Me.Invoke.
    ''' </summary>
    Private Delegate Sub dlgCHAMA_ATUALIZA_DIGITAIS(ByRef dtLISTA As DataTable)
    Private Delegate Sub dlgCHAMA_SUB_SIMPLES()
    Private Delegate Sub dlgCONTROLE_Ativar(ByVal Controle As Control, ByVal acao As Boolean)
    Private Delegate Sub dlgCONTROLE_Mostrar(ByVal Controle As Control, ByVal acao As Boolean)
    Private Delegate Sub dlgPROCESSANDO_Ativar(ByVal visivel As Boolean, ByVal mensagem As String)
    Private Delegate Sub dlgAVISO_EQUIP_Texto(ByVal mensagem As String)
#End Region
    Private Sub CONTROLE_Ativar(ByVal Controle As Control, ByVal acao As Boolean)
        Controle.Enabled = acao
    End Sub
    Private Sub CONTROLE_Mostrar(ByVal Controle As Control, ByVal acao As Boolean)
        Controle.Visible = acao
    End Sub
    ''' <summary>
    ''' Clearing lblAVISO_EQUIP here means a device notice only lasts until the next status change;
    ''' Refresh repaints at once, before any further work queued on the UI thread runs.
    ''' </summary>
    Private Sub pnlPROCESSANDO_Ativar(ByVal visivel As Boolean, ByVal mensagem As String)
        pnlPROCESSANDO.Visible = visivel
        lblAVISO_EQUIP.Text = ""
        lblPROC_AVISO.Text = mensagem
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' WithEvents lets objCOMU_MensagemEquipamento receive the MensagemEquipamento event.
    ''' </summary>
    Friend WithEvents objCOMU As ComunicacaoOffline
    ''' <summary>
    ''' Fills dEQUIP by ID and reads the device's biometric type; ListaDigitaisSistema, run from
    ''' Shown, needs both.
    ''' </summary>
    Public Sub InformaEquipamento(ByVal IDEquipamento As Integer)
        Dim objEQUIP As New Galnelia.Comum.Equipamentos(DLLSessao)

        objEQUIP.LocalizarEquipamento(IDEquipamento, dEQUIP)
        tipo_biometria = objEQUIP.RetornaTipoBiometria(IDEquipamento)
    End Sub
    Private Sub frmMAN_DIGITAIS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        dtDIG_LOCAIS.Dispose()
        If Not IsNothing(objCOMU) Then
            objCOMU.Dispose()
        End If
        objCOMU = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Closing is refused while the processing panel shows and Cancel is enabled, that is, while a
    ''' worker runs; btnCANCELAR_Click disables Cancel during its own work, so closing is allowed
    ''' then.
    ''' </summary>
    Private Sub frmMAN_DIGITAIS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If pnlPROCESSANDO.Visible And btnCANCELAR.Enabled Then
            MsgBox(DLLSessao.TraduzPalavra("Você deve terminar a tarefa atual antes de fechar a janela"), MsgBoxStyle.Exclamation)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

#Region "ROTINAS"
    ''' <summary>
    ''' Reloads the local list using the two filter check boxes, rebuilds every column for the
    ''' biometric type and restores the earlier selection; it binds the grid, so worker threads
    ''' reach it only through Me.Invoke.
    ''' </summary>
    Private Sub ListaDigitaisSistema()
        Dim objRESTRICOES As New PessoasDigitais(DLLSessao)

        Dim r As DataGridViewRow
        Dim cel_linha As Integer

        MensagemProcesso(True, DLLSessao.TraduzPalavra("Listando biometrias"))

        dtDIG_LOCAIS = objRESTRICOES.RetornaListaManutencaoDigitais(dEQUIP.ID, tipo_biometria, chkSOMENTE_NOVAS.Checked, chkSOMENTE_LIBERADAS.Checked)


        ' Remembers the selection before rebinding: -1 when every row was selected, otherwise the
        ' index of the first entry in SelectedRows, or 0 with no selection. With 5 rows and 5
        ' selected this gives -1; with rows 3 and 4 selected, the first entry's index.
        If dgvLOCAIS.Rows.Count > 0 AndAlso dgvLOCAIS.SelectedRows.Count = dgvLOCAIS.Rows.Count Then
            cel_linha = -1
        ElseIf dgvLOCAIS.SelectedRows.Count > 0 Then
            cel_linha = dgvLOCAIS.SelectedRows(0).Index
        Else
            cel_linha = 0
        End If

        With dgvLOCAIS
            ' Clearing first matters because the check box columns added below are not generated
            ' from the data source and would otherwise pile up on each reload.
            .Columns.Clear()
            .DataSource = dtDIG_LOCAIS.DefaultView

            .Columns("id").Visible = False
            .Columns("pessoa_id").Visible = False
            .Columns("dedo").Visible = False

            ' The master flag is shown for every type except DigiconSagem, Anviz and HandKey.
            If tipo_biometria <> Galnelia.Comum.ScannersDigitais.TiposBiometrias.DigiconSagem And tipo_biometria <> Galnelia.Comum.ScannersDigitais.TiposBiometrias.Anviz And tipo_biometria <> Galnelia.Comum.ScannersDigitais.TiposBiometrias.HandKey Then
                .Columns("master").HeaderText = "Master"
                .Columns("master").Width = 50
            Else
                .Columns("master").Visible = False
            End If

            ' The panic flag is hidden for these five types and shown for the rest.
            If (tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.TecnibraIhm Or _
                tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.HandKey Or _
                tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.TrixXTM Or _
                tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.Anviz Or _
                tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.DigiconSagem) Then
                .Columns("panico").Visible = False
            Else
                .Columns("panico").HeaderText = DLLSessao.TraduzPalavra("Pânico")
                .Columns("panico").Width = 60
            End If

            .Columns("criacao_usu_id").Visible = False
            .Columns("criacao_data").Visible = False
            .Columns("alteracao_usu_id").Visible = False
            .Columns("alteracao_data").Visible = False
            .Columns("template_codigo").Visible = False
            ' The identifier header comes from a configurable field name, with "Nº Provisório" as
            ' the default.
            .Columns("n_identificador").HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            .Columns("n_identificador").DisplayIndex = 0
            .Columns("n_identificador").Width = 90

            .Columns("nome").HeaderText = DLLSessao.TraduzPalavra("Nome")
            .Columns("nome").DisplayIndex = 1
            ' The name column widens for types that hide other columns, so the grid width stays
            ' filled.
            If tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.HandKey Then
                .Columns("nome").Width = 260
            ElseIf tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.Anviz Then
                .Columns("nome").Width = 200
            ElseIf tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.DigiconSagem Then
                .Columns("nome").Width = 210
            Else
                .Columns("nome").Width = 150
            End If

            .Columns("ultimo_envio").HeaderText = DLLSessao.TraduzPalavra("Último Envio")
            .Columns("ultimo_envio").Width = 120

            .Columns("data").HeaderText = DLLSessao.TraduzPalavra("Alteração")
            .Columns("data").Width = 120

            ' HandKey rows carry no finger, so that column is hidden only for it.
            If Not tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.HandKey Then
                .Columns("dedo_nome").HeaderText = DLLSessao.TraduzPalavra("Dedo")
                .Columns("dedo_nome").Width = 50
                .Columns("dedo_nome").DisplayIndex = 2
            Else
                .Columns("dedo_nome").Visible = False
            End If

            .Columns("estado").Visible = False
            .Columns("horario_id").Visible = False

            ' For these three database types the visible master and panic columns are replaced by
            ' check box columns bound to the same fields, copying header, width, position and
            ' alignment, and the originals are hidden. Checking Visible first skips types where
            ' the flag is already hidden.
            If DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.SQLServer Or _
               DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.SqlServerCe Or _
                DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.FirebirdServer Then
                If CBool(.Columns("master").Visible) Then
                    Dim ColunaCheck As New DataGridViewCheckBoxColumn
                    ColunaCheck.DataPropertyName = "master"

                    With ColunaCheck
                        .HeaderText = dgvLOCAIS.Columns("master").HeaderText
                        .Width = dgvLOCAIS.Columns("master").Width
                        .DisplayIndex = dgvLOCAIS.Columns("master").DisplayIndex
                        .HeaderCell.Style.Alignment = dgvLOCAIS.Columns("master").HeaderCell.Style.Alignment
                    End With

                    dgvLOCAIS.Columns.Add(ColunaCheck)
                    dgvLOCAIS.Columns("master").Visible = False
                End If

                If CBool(.Columns("panico").Visible) Then
                    Dim ColunaCheck As New DataGridViewCheckBoxColumn
                    ColunaCheck.DataPropertyName = "panico"

                    With ColunaCheck
                        .HeaderText = dgvLOCAIS.Columns("panico").HeaderText
                        .Width = dgvLOCAIS.Columns("panico").Width
                        .DisplayIndex = dgvLOCAIS.Columns("panico").DisplayIndex
                        .HeaderCell.Style.Alignment = dgvLOCAIS.Columns("panico").HeaderCell.Style.Alignment
                    End With

                    dgvLOCAIS.Columns.Add(ColunaCheck)
                    dgvLOCAIS.Columns("panico").Visible = False
                End If
            End If
        End With

        ' Shows the total row count of the loaded table.
        lblT_LOCAL.Text = dtDIG_LOCAIS.Rows.Count.ToString

        ' -1 reselects every row; otherwise AgruparLista selects all rows of the same person as
        ' the remembered index, and does nothing when that index no longer exists after the
        ' reload.
        If cel_linha = -1 Then
            For Each r In dgvLOCAIS.Rows
                r.Selected = True
            Next
        Else
            AgruparLista(dgvLOCAIS, cel_linha)
        End If

        MensagemProcesso(False)


    End Sub
    ''' <summary>
    ''' Runs on a worker thread: reads the device's template list and hands it to
    ''' AtualizaListaDigitaisEquipamento on the UI thread. A communication error shows its message,
    ''' an exception is logged by GravaErro, and every path ends at fim, which re-enables the
    ''' buttons and hides the panel.
    ''' </summary>
    Private Sub ProcessaListar()
        Dim retApi As Galnelia.Comum.stuRESPOSTA_OFFLINE
        Dim dtLISTA_EQUIP As DataTableListaDigitais

        Try
            AtivarBotoes(False)
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            MensagemProcesso(True, DLLSessao.TraduzPalavra("Listando biometrias"))

            dtLISTA_EQUIP = New DataTableListaDigitais With {.minhaSESSAO = DLLSessao}

            retApi = objCOMU.RecebeListaDigitais(dEQUIP.ID, dtLISTA_EQUIP)

            ' GoTo fim skips the grid update; fim is also reached after success and after the
            ' Catch.
            If retApi.ErroComunicacao Then
                MsgBox(retApi.MensagemErro, MsgBoxStyle.Critical)
                GoTo fim
            Else
                ' Invoke is needed because AtualizaListaDigitaisEquipamento binds dgvEQUIP, which
                ' only the UI thread may touch.
                Me.Invoke(New dlgCHAMA_ATUALIZA_DIGITAIS(AddressOf AtualizaListaDigitaisEquipamento), dtLISTA_EQUIP)
            End If

        Catch ex As Exception
            GravaErro(ex)
        End Try

fim:
        AtivarBotoes(True)
        Windows.Forms.Cursor.Current = Cursors.Default
        MensagemProcesso(False)
    End Sub
    ''' <summary>
    ''' Enables or disables the six action buttons through Invoke, so it works from either thread;
    ''' disabling also hides the filter panel, and enabling leaves it hidden.
    ''' </summary>
    Private Sub AtivarBotoes(ByVal acao As Boolean)
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), btnAPAGAR_EQUIP, acao)
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), btnRECEBER, acao)
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), btnLISTAR, acao)
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), btnAPAGAR_LOCAL, acao)
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), btnENVIAR, acao)
        Me.Invoke(New dlgCONTROLE_Ativar(AddressOf CONTROLE_Ativar), btnFILTRAR, acao)
        If Not acao Then
            Me.Invoke(New dlgCONTROLE_Mostrar(AddressOf CONTROLE_Mostrar), pnlFILTROS, False)
        End If
    End Sub


    'ATUALIZA A GRID DO EQUIPAMENTO CONFORME O TIPO DE BIOMETRIA DO MESMO
    Private Sub AtualizaListaDigitaisEquipamento(ByRef dtLISTA As DataTable)
        ' Sorting by identifier and then finger keeps each person's rows together. Columns are
        ' addressed by position: 0 identifier, 1 name, 3 finger, 4 master, 5 to 7 hidden.
        ' ProcessaReceber and ProcessaApagarEquip read cells by these same positions, so the
        ' column order must not change.
        dtLISTA.DefaultView.Sort = "n_identificador, dedo"

        With dgvEQUIP
            .DataSource = dtLISTA.DefaultView
            .Columns(0).HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            .Columns(0).Width = 90
            .Columns(1).HeaderText = DLLSessao.TraduzPalavra("Nome")
            .Columns(1).Width = 170
            .Columns(2).Visible = False
            .Columns(3).HeaderText = DLLSessao.TraduzPalavra("Dedo")
            .Columns(3).Width = 60
            .Columns(4).HeaderText = DLLSessao.TraduzPalavra("Master")
            .Columns(4).Width = 60
            .Columns("data_cadastro").Visible = False

            ' HandKey hides finger and master and instead shows the registration date with
            ' day-first date and time formatting.
            If tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.HandKey Then
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns("data_cadastro").HeaderText = DLLSessao.TraduzPalavra("Data Cadastro")
                .Columns("data_cadastro").Width = 130
                .Columns("data_cadastro").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm:ss"
                .Columns("data_cadastro").Visible = True
            End If

            ' Anviz widens the name by 60, from 170 to 230, in place of the hidden master column.
            If tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.Anviz Then
                With .Columns(1)
                    .Width = .Width + 60
                End With
                .Columns(4).Visible = False
            End If

            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False

            ' DigiconSagem hides master by name and fixes the name width at 230.
            If tipo_biometria = Galnelia.Comum.ScannersDigitais.TiposBiometrias.DigiconSagem Then
                .Columns("master").Visible = False
                .Columns("nome").Width = 230
            End If
        End With

        lblT_EQUIP.Text = dtLISTA.Rows.Count.ToString

        ' Starts with the first person's rows selected when the device returned any rows.
        If dtLISTA.Rows.Count <> 0 Then
            AgruparLista(dgvEQUIP, 0)
        End If
    End Sub

    ''' <summary>
    ''' Invoke spreads the object array over the delegate's two parameters, so this works from
    ''' worker threads and from the UI thread alike; when hiding, the message defaults to empty.
    ''' </summary>
    Private Sub MensagemProcesso(ByVal visivel As Boolean, Optional ByVal mensagem As String = "")
        Dim objPARAMETROS As Object()
        ReDim objPARAMETROS(1)

        objPARAMETROS(0) = visivel
        objPARAMETROS(1) = mensagem

        Me.Invoke(New dlgPROCESSANDO_Ativar(AddressOf pnlPROCESSANDO_Ativar), objPARAMETROS)
    End Sub


    ''' <summary>
    ''' The device read runs off the UI thread so the form stays responsive; ProcessaListar handles
    ''' its own button and panel state.
    ''' </summary>
    Private Sub btnLISTAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLISTAR.Click
        t = New Thread(New ThreadStart(AddressOf ProcessaListar))
        t.Start()
    End Sub
#End Region

#Region "EVENTOS"
    '##############################################################################################
    '############################### INÍCIO DA ÁREA DOS EVENTOS ###################################
    '##############################################################################################
    Private Sub frmMAN_DIGITAIS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the processing and filter panels centred whenever the form is resized.
        CentralizaObjeto(pnlPROCESSANDO, Me)
        CentralizaObjeto(pnlFILTROS, Me)
    End Sub
    ''' <summary>
    ''' Disables itself first, which also lets FormClosing allow closing, and DoEvents repaints it.
    ''' Abort exceptions are ignored. It then restores the buttons, cursor and panel that the
    ''' worker's fim section would have restored.
    ''' </summary>
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        btnCANCELAR.Enabled = False
        Application.DoEvents()

        If Not IsNothing(t) Then
            Try
                t.Abort()
            Catch ex As Exception
            End Try
        End If
        AtivarBotoes(True)
        Windows.Forms.Cursor.Current = Cursors.Default
        MensagemProcesso(False)
        btnCANCELAR.Enabled = True
    End Sub
    Private Sub dgvEQUIP_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEQUIP.CellClick
        ' A click on any cell selects every row of the same person; header clicks pass -1 and are
        ' ignored by AgruparLista.
        AgruparLista(dgvEQUIP, e.RowIndex)
    End Sub

    ''' <summary>
    ''' Selects every device row.
    ''' </summary>
    Private Sub SecFLATBOTAO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecFLATBOTAO2.Click
        Dim i As Integer
        For i = 0 To dgvEQUIP.Rows.Count - 1
            dgvEQUIP.Rows(i).Selected = True
        Next
    End Sub
    ''' <summary>
    ''' Clears the device grid selection.
    ''' </summary>
    Private Sub SecFLATBOTAO1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecFLATBOTAO1.Click
        Dim i As Integer
        For i = 0 To dgvEQUIP.Rows.Count - 1
            dgvEQUIP.Rows(i).Selected = False
        Next
    End Sub
    ''' <summary>
    ''' Selects every local row.
    ''' </summary>
    Private Sub btnMARCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMARCAR.Click
        Dim i As Integer
        For i = 0 To dgvLOCAIS.Rows.Count - 1
            dgvLOCAIS.Rows(i).Selected = True
        Next
    End Sub
    ''' <summary>
    ''' Clears the local grid selection.
    ''' </summary>
    Private Sub btnDESMARCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDESMARCAR.Click
        Dim i As Integer
        For i = 0 To dgvLOCAIS.Rows.Count - 1
            dgvLOCAIS.Rows(i).Selected = False
        Next
    End Sub

    ''' <summary>
    ''' Selects every row whose n_identificador equals that of the given row and deselects all
    ''' others. Example: identifiers 10, 10, 12 and Linha 1 select rows 0 and 1 and deselect row 2.
    ''' An out-of-range index such as -1 exits without change.
    ''' </summary>
    Private Sub AgruparLista(ByRef Grade As DataGridView, ByVal Linha As Integer)
        If Not (Linha >= 0 And Linha < Grade.Rows.Count) Then
            Exit Sub
        End If

        Dim id_referencia As Object, i As Integer

        With Grade
            If .Rows.Count = 0 Then
                Exit Sub
            Else
                id_referencia = .Rows(Linha).Cells("n_identificador").Value
                ' An identifier whose text is empty, as a DBNull value gives, leaves the selection
                ' unchanged.
                If id_referencia.ToString.Length = 0 Then
                    Exit Sub
                End If
            End If

            For i = 0 To .Rows.Count - 1
                If .Rows(i).Cells("n_identificador").Value.Equals(id_referencia) Then
                    .Rows(i).Selected = True
                Else
                    .Rows(i).Selected = False
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Needs at least one selected device row and a confirmation before starting the delete worker.
    ''' </summary>
    Private Sub btnAPAGAR_EQUIP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAPAGAR_EQUIP.Click
        If dgvEQUIP.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        If MsgBox(DLLSessao.TraduzPalavra("Tem certeza que deseja apagar as biometrias selecionadas") & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            t = New Thread(New ThreadStart(AddressOf ProcessaApagarEquip))
            t.Start()
        End If
    End Sub
    ''' <summary>
    ''' Runs on a worker thread: deletes the selected templates from the device, then reads the
    ''' device list again so dgvEQUIP shows what is left.
    ''' </summary>
    Private Sub ProcessaApagarEquip()
        Dim indice, i As Integer
        Dim listaIDS As New List(Of String)
        Dim retApi As Galnelia.Comum.stuRESPOSTA_OFFLINE
        Dim dtLISTA_EQUIP As DataTableListaDigitais


        Try
            AtivarBotoes(False)
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            MensagemProcesso(True, DLLSessao.TraduzPalavra("Apagando biometrias"))

            dtLISTA_EQUIP = New DataTableListaDigitais With {.minhaSESSAO = DLLSessao}

            With dgvEQUIP.SelectedRows
                ' When every row is selected, one delete-all call replaces the per-row list: with
                ' 8 of 8 rows selected ApagarDigitaisTodas is used, while 3 of 8 send three keys.
                If dgvEQUIP.SelectedRows.Count = dgvEQUIP.Rows.Count Then
                    retApi = objCOMU.ApagarDigitaisTodas(dEQUIP.ID)
                Else
                    indice = 0 'identificador
                    For i = 0 To .Count - 1 'linhas selecionadas
                        ' Cell 6 is the per-row key sent to the device, taken from the column
                        ' layout set in AtualizaListaDigitaisEquipamento.
                        listaIDS.Add(.Item(i).Cells(6).Value.ToString)
                    Next
                    retApi = objCOMU.ApagarDigitais(dEQUIP.ID, listaIDS.ToArray())
                End If
            End With

            If retApi.ErroComunicacao Then
                MsgBox(retApi.MensagemErro, MsgBoxStyle.Critical)
                GoTo fim
            End If

            ' After a successful delete the device list is read again, as in ProcessaListar; a
            ' delete error skips this and goes straight to fim.
            MensagemProcesso(True, DLLSessao.TraduzPalavra("Listando biometrias"))

            retApi = objCOMU.RecebeListaDigitais(dEQUIP.ID, dtLISTA_EQUIP)
            If retApi.ErroComunicacao Then
                MsgBox(retApi.MensagemErro, MsgBoxStyle.Critical)
                GoTo fim
            Else
                Me.Invoke(New dlgCHAMA_ATUALIZA_DIGITAIS(AddressOf AtualizaListaDigitaisEquipamento), dtLISTA_EQUIP)
            End If
        Catch ex As Exception
            GravaErro(ex)
        End Try
fim:
        AtivarBotoes(True)
        Windows.Forms.Cursor.Current = Cursors.Default
        MensagemProcesso(False)
    End Sub

    Private Sub btnRECEBER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRECEBER.Click
        ' A beep and no action when nothing is selected on the device grid.
        If dgvEQUIP.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        t = New Thread(New ThreadStart(AddressOf ProcessaReceber))
        t.Start()
    End Sub
    ''' <summary>
    ''' Runs on a worker thread: copies the selected device rows, with the biometric type, into a
    ''' list and passes it to RecebeDigitais.
    ''' </summary>
    Private Sub ProcessaReceber()
        Dim i As Integer
        Dim retApi As Galnelia.Comum.stuRESPOSTA_OFFLINE
        Dim dtLISTA_EQUIP As DataTableListaDigitais

        Try
            AtivarBotoes(False)
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            MensagemProcesso(True, DLLSessao.TraduzPalavra("Recebendo biometrias"))

            dtLISTA_EQUIP = New DataTableListaDigitais With {.minhaSESSAO = DLLSessao}

            With dgvEQUIP.SelectedRows
                For i = 0 To .Count - 1
                    ' Cells 0, 3, 4, 5 and 6 follow the positional layout of the device grid;
                    ' master and cell 5 are passed as raw values, the rest as text.
                    dtLISTA_EQUIP.IncluirLinha(.Item(i).Cells(0).Value.ToString, .Item(i).Cells(3).Value.ToString, .Item(i).Cells(4).Value, .Item(i).Cells(5).Value, .Item(i).Cells(6).Value.ToString, tipo_biometria)
                Next
            End With

            retApi = objCOMU.RecebeDigitais(dEQUIP.ID, dtLISTA_EQUIP)
            If retApi.ErroComunicacao Then
                MsgBox(retApi.MensagemErro, MsgBoxStyle.Critical)
                GoTo fim
            End If
        Catch ex As Exception
            GravaErro(ex)
        End Try

fim:
        AtivarBotoes(True)
        Windows.Forms.Cursor.Current = Cursors.Default
        MensagemProcesso(False)

        ' Placed after fim, so the local grid is reloaded after success, error or exception alike;
        ' Invoke is needed because ListaDigitaisSistema binds a grid.
        Me.Invoke(New dlgCHAMA_SUB_SIMPLES(AddressOf ListaDigitaisSistema))
    End Sub

    ''' <summary>
    ''' Runs on a worker thread: copies the selected local rows into a list and passes it to
    ''' EnviaDigitais, then reloads the local grid on the UI thread whatever the outcome.
    ''' </summary>
    Private Sub ProcessaEnviar()
        Dim i As Integer
        Dim retApi As Galnelia.Comum.stuRESPOSTA_OFFLINE
        Dim dtLISTA_EQUIP As DataTableListaDigitais


        Try
            AtivarBotoes(False)
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            MensagemProcesso(True, DLLSessao.TraduzPalavra("Enviando biometrias"))

            dtLISTA_EQUIP = New DataTableListaDigitais With {.minhaSESSAO = DLLSessao}

            With dgvLOCAIS.SelectedRows
                For i = 0 To .Count - 1
                    ' Reads local cells by column name; master and panico go as raw values,
                    ' whether bound to the text columns or the added check box columns.
                    dtLISTA_EQUIP.IncluirLinha(.Item(i).Cells("n_identificador").Value.ToString, .Item(i).Cells("dedo_nome").Value.ToString, .Item(i).Cells("master").Value, .Item(i).Cells("panico").Value, .Item(i).Cells("template_codigo").Value.ToString, tipo_biometria)
                Next
            End With

            retApi = objCOMU.EnviaDigitais(dEQUIP.ID, dtLISTA_EQUIP)
            If retApi.ErroComunicacao Then
                MsgBox(retApi.MensagemErro, MsgBoxStyle.Critical)
                GoTo fim
            End If
        Catch ex As Exception
            GravaErro(ex)
        End Try

fim:
        AtivarBotoes(True)
        Windows.Forms.Cursor.Current = Cursors.Default
        MensagemProcesso(False)

        Me.Invoke(New dlgCHAMA_SUB_SIMPLES(AddressOf ListaDigitaisSistema))
    End Sub
    Private Sub dgvLOCAIS_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLOCAIS.CellClick
        ' Same person grouping as the device grid, for the local list.
        AgruparLista(dgvLOCAIS, e.RowIndex)
    End Sub
    ''' <summary>
    ''' Runs on the UI thread: after confirmation each selected row's id is passed to ExcluirDigital
    ''' one at a time, then the local grid is rebuilt.
    ''' </summary>
    Private Sub btnAPAGAR_LOCAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAPAGAR_LOCAL.Click
        Dim i As Integer
        Dim objPESSOA_DIGITAL As PessoasDigitais

        If dgvLOCAIS.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        objPESSOA_DIGITAL = New PessoasDigitais(DLLSessao)

        If MsgBox(DLLSessao.TraduzPalavra("Tem certeza que deseja apagar as biometrias selecionadas") & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            AtivarBotoes(False)
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With dgvLOCAIS.SelectedRows
                For i = 0 To .Count - 1
                    objPESSOA_DIGITAL.ExcluirDigital(.Item(i).Cells("id").Value)
                Next
            End With

            AtivarBotoes(True)
            Windows.Forms.Cursor.Current = Cursors.Default
            ListaDigitaisSistema()
        End If
    End Sub

    ''' <summary>
    ''' Needs at least one selected local row before starting the send worker.
    ''' </summary>
    Private Sub btnENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENVIAR.Click
        If dgvLOCAIS.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        t = New Thread(New ThreadStart(AddressOf ProcessaEnviar))
        t.Start()
    End Sub

    Private Sub btnFILTRAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFILTRAR.Click
        ' BringToFront keeps the filter panel above the grids while it is open.
        pnlFILTROS.Visible = True
        pnlFILTROS.BringToFront()
    End Sub
    ''' <summary>
    ''' Applies the filters: ListaDigitaisSistema reads both check boxes, and the filter button
    ''' turns bold while either filter is on, as a visible reminder.
    ''' </summary>
    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Dim estilo As FontStyle

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ListaDigitaisSistema()
        Windows.Forms.Cursor.Current = Cursors.Default

        If (chkSOMENTE_LIBERADAS.Checked Or chkSOMENTE_NOVAS.Checked) Then
            estilo = FontStyle.Bold
        Else
            estilo = FontStyle.Regular
        End If

        ' Builds a new font from the current one so only the style changes.
        btnFILTRAR.Font = New Font(btnFILTRAR.Font, estilo)

        pnlFILTROS.Visible = False
    End Sub
    Private Sub frmMAN_DIGITAIS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Refresh paints the form before the local list loads, since that load blocks the UI
        ' thread.
        Me.Refresh()
        ListaDigitaisSistema()
    End Sub
    ''' <summary>
    ''' Sizes the form to the main window: width minus 30, capped at 1140, and height minus 130,
    ''' centred horizontally at the top. A 1000-wide main window gives width 970 and left 500 - 485
    ''' = 15.
    ''' </summary>
    Private Sub frmMAN_DIGITAIS_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim largura As Integer

        DLLSessao.TraduzTela(Me, ToolTip1)
        largura = frmPRINCIPAL.Width - 30
        If largura >= 1140 Then largura = 1140
        Me.Size = New Drawing.Size(largura, frmPRINCIPAL.Height - 130)
        Me.Location = New Drawing.Point(CInt(frmPRINCIPAL.Width / 2 - Me.Width / 2), 0)

        ' Created here so it exists before any button can start a worker that uses it.
        objCOMU = New Galnelia.Academia.ComunicacaoOffline(DLLSessao)
    End Sub

    '##############################################################################################
    '############################### FIM DA ÁREA DOS EVENTOS ######################################
    '##############################################################################################
    Private Sub TextoAVISO_EQUIP(ByVal Texto As String)
        lblAVISO_EQUIP.Text = Texto
        ' Refresh shows the text at once rather than waiting for the next paint.
        lblAVISO_EQUIP.Refresh()
    End Sub

    Private Sub MensagemAvisoEquip(ByVal Mensagem As String)
        ' objCOMU is used from worker threads, so its event may arrive off the UI thread; Invoke
        ' moves the label update onto the UI thread.
        Me.Invoke(New dlgAVISO_EQUIP_Texto(AddressOf TextoAVISO_EQUIP), Mensagem)
    End Sub
    Private Sub objCOMU_MensagemEquipamento(ByVal Texto As String) Handles objCOMU.MensagemEquipamento
        ' Device notices go to lblAVISO_EQUIP, which pnlPROCESSANDO_Ativar clears on the next
        ' status change.
        MensagemAvisoEquip(Texto)
    End Sub
#End Region
End Class
