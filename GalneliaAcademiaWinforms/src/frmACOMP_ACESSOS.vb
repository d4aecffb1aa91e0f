Imports Galnelia.Comum
Imports Galnelia.Academia

''' <summary>
''' Access monitoring: the latest confirmed accesses and the system events, newest at the
''' top; with "Atualizar automaticamente" the grid receives every 3 seconds what arrived since
''' (Relatorios.dtAcompanhamentos / AcompanhamentosDtAvisos). An allowed access of someone with a notice
''' message shows that message. Also opened from the floor plans, with the equipment already chosen.
''' </summary>
Public Class frmACOMP_ACESSOS

    ''' <summary>
    ''' Raises GeraAviso and UltimoRegistroID, handled below; it is created in Load, so it is
    ''' Nothing until then, which chkATUALIZAR_CheckedChanged checks for.
    ''' </summary>
    Private WithEvents cRel As Relatorios
    Private dtGrade As DataTable
    ''' <summary>
    ''' Access id mark passed to both queries: Atualiza reads it fresh, and each tick moves it to
    ''' the id of the last row received.
    ''' </summary>
    Private UltimoAcesso As Integer
    ''' <summary>
    ''' Event mark passed to AcompanhamentosDtAvisos; Atualiza sets it and the UltimoRegistroID
    ''' event keeps it current between ticks.
    ''' </summary>
    Private UltimoRegEvento As Integer

    Private Sub frmACOMP_ACESSOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        cRel = New Relatorios(DLLSessao)
        EncheListaEquipamentos(lstEQUIPAMENTOS)
        With lstAMBIENTES
            .DataSource = (New Consultas(DLLSessao)).RetornaTabela("select id, descricao from ambientes order by descricao", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
        End With
        txtREGISTROS.Text = "50"
        ' cRel already exists here, so this fires CheckedChanged and starts the timer; Atualiza
        ' then stops it and restarts it after the first load.
        chkATUALIZAR.Checked = True

        Atualiza()
    End Sub

    ''' <summary>Checks only the requested equipment and reloads the grid with its accesses.</summary>
    Public Sub SelecionaEquipamento(ByVal EquipamentoID As Integer)
        For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
            ' Checks the item whose id matches and unchecks all others; an id not in the list
            ' leaves every item unchecked.
            lstEQUIPAMENTOS.SetItemChecked(i, CInt(CType(lstEQUIPAMENTOS.Items(i), DataRowView)("id")) = EquipamentoID)
        Next
        Atualiza()
    End Sub

    Private Function NroRegistros() As Integer
        Dim Nro As Integer
        ' Text such as "abc", "0" or "-3" falls back to 50 and the box is rewritten; "20" gives
        ' 20.
        If Not Integer.TryParse(txtREGISTROS.Text, Nro) OrElse Nro <= 0 Then
            Nro = 50
            txtREGISTROS.Text = "50"
        End If
        Return Nro
    End Function

    Private Function UsarMascara() As Boolean
        ' The comparison is case-sensitive, so only the exact text "True" enables the mask.
        Return DLLSessao.LerConfig("UsarMascaraNIdentificador").Equals("True")
    End Function

    ''' <summary>Loads the latest accesses and events again with the screen's filters.</summary>
    Private Sub Atualiza()
        tmrATUALIZA.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        ' The marks are read before the full load, so later ticks ask only for what comes after
        ' this point.
        UltimoAcesso = cRel.AcompanhamentosUltimoAcesso()
        UltimoRegEvento = cRel.AcompanhamentosUltimoRegEventos()
        dtGrade = cRel.dtAcompanhamentos(chkNAO_LIBERADOS.Checked, String.Join(",", ItensMarcados(lstEQUIPAMENTOS)),
                                         String.Join(",", ItensMarcados(lstAMBIENTES)), UltimoAcesso, NroRegistros())
        ' The column is hidden on the table itself, before MostraGrade binds it.
        If UsarMascara() Then OcultaColuna(dtGrade, "n_identificador")
        MostraGrade()

        Cursor.Current = Cursors.Default
        tmrATUALIZA.Enabled = chkATUALIZAR.Checked
    End Sub

    Private Sub MostraGrade()
        dgvGRADE.DataSource = dtGrade
        For Each Coluna As DataGridViewColumn In dgvGRADE.Columns
            ' Names are lowercased, so matching ignores case; any column not listed stays in the
            ' row but is hidden, which keeps flags such as negado readable in CellFormatting.
            Select Case Coluna.Name.ToLower
                Case "data"
                    Coluna.HeaderText = DLLSessao.TraduzPalavra("Data")
                    Coluna.DefaultCellStyle.Format = "dd/MM/yyyy"
                Case "hora_formatada"
                    Coluna.HeaderText = DLLSessao.TraduzPalavra("Hora")
                Case "n_identificador"
                    Coluna.HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
                Case "nome"
                    Coluna.HeaderText = DLLSessao.TraduzPalavra("Nome")
                Case "tipo"
                    Coluna.HeaderText = DLLSessao.TraduzPalavra("Descrição")
                Case "equipamento"
                    Coluna.HeaderText = DLLSessao.TraduzPalavra("Equipamento")
                Case Else
                    Coluna.Visible = False
            End Select
        Next
        ' DisplayIndex 1 puts the time second, after the first visible column.
        If dgvGRADE.Columns.Contains("hora_formatada") Then dgvGRADE.Columns("hora_formatada").DisplayIndex = 1
        dgvGRADE.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    End Sub

    Private Sub tmrATUALIZA_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrATUALIZA.Tick
        Dim Novos As DataTable

        ' The timer is off while the tick runs and is re-enabled after the Try block, so a failing
        ' query does not stop polling.
        tmrATUALIZA.Enabled = False
        Try
            Novos = cRel.dtAcompanhamentos(chkNAO_LIBERADOS.Checked, String.Join(",", ItensMarcados(lstEQUIPAMENTOS)),
                                           String.Join(",", ItensMarcados(lstAMBIENTES)), UltimoAcesso, NroRegistros(), True)
            ' The new ones come from the oldest to the newest: the last one has the highest id.
            If Novos.Rows.Count > 0 Then UltimoAcesso = CInt(Novos.Rows(Novos.Rows.Count - 1)("id"))
            dtGrade = cRel.AcompanhamentosDtAvisos(dtGrade, Novos, UsarMascara(), UltimoRegEvento, NroRegistros())
            If dgvGRADE.DataSource IsNot dtGrade Then MostraGrade()
        Catch ex As Exception
            GravaErro(ex)
        End Try
        tmrATUALIZA.Enabled = chkATUALIZAR.Checked
    End Sub

    ''' <summary>An allowed access arrived: shows the person's notice message on that equipment, if any.</summary>
    Private Sub cRel_GeraAviso(ByVal id As Integer) Handles cRel.GeraAviso
        ' A MensagemID of zero or less, or a message that cannot be found, leaves the label with
        ' its previous text; only the refresh button clears it.
        Dim MensagemID As Integer = cRel.AcompanhamentosTestaMostraAviso(id)
        Dim Mensagem As New MensagensEspecificas.stuMensagemEspecifica

        If MensagemID > 0 AndAlso (New MensagensEspecificas(DLLSessao)).LocalizarMensagem(MensagemID, Mensagem) Then
            lblAVISO.Text = Mensagem.MensagemPopup
        End If
    End Sub

    Private Sub cRel_UltimoRegistroID(ByVal id As Integer) Handles cRel.UltimoRegistroID
        UltimoRegEvento = id
    End Sub

    Private Sub dgvGRADE_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvGRADE.CellFormatting
        ' Denied ones in red; system events in blue, the urgent ones in orange.
        Dim Linha As DataRowView = TryCast(dgvGRADE.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If Linha Is Nothing Then Exit Sub
        ' The checks run in order, so urgent wins over event and event wins over denied: a row
        ' with urgente and evento both True is orange. Only negado is read without checking that
        ' its column exists.
        If Linha.Row.Table.Columns.Contains("urgente") AndAlso Linha("urgente") IsNot DBNull.Value AndAlso CBool(Linha("urgente")) Then
            e.CellStyle.ForeColor = Color.DarkOrange
        ElseIf Linha.Row.Table.Columns.Contains("evento") AndAlso Linha("evento") IsNot DBNull.Value AndAlso CBool(Linha("evento")) Then
            e.CellStyle.ForeColor = Color.SteelBlue
        ElseIf Linha("negado") IsNot DBNull.Value AndAlso CBool(Linha("negado")) Then
            e.CellStyle.ForeColor = Color.Red
        End If
    End Sub

    Private Sub chkATUALIZAR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkATUALIZAR.CheckedChanged
        ' A change raised before Load has created cRel does not start the timer.
        If cRel IsNot Nothing Then tmrATUALIZA.Enabled = chkATUALIZAR.Checked
    End Sub

    Private Sub btnATUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATUALIZAR.Click
        ' A manual refresh clears any notice shown; Atualiza itself does not clear it.
        lblAVISO.Text = ""
        Atualiza()
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub frmACOMP_ACESSOS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops the timer so no tick queries or rebinds the grid while the form closes.
        tmrATUALIZA.Enabled = False
    End Sub

End Class
