' Runs the agenda form's edit, save, delete and filter actions. AlteraItem fills the edit panel
' from the selected grid row, stores that row's id in id_agenda_alteracao and loads the linked
' people into dtRELAC. btnAGENDA_OK_Click validates the fields through ConsisteDados, then inserts
' when pnlAGENDA.Tag is "1" and updates otherwise. On success it rewrites the people links from
' dtRELAC and refreshes the grid through Atualiza_Grade. The filter panel's OK matches each
' visible combo's typed text to an exact item before refreshing, and the calendar control mc is
' shown by the date button and hidden whenever a date mask gets focus.
Imports Galnelia.Comum

Partial Public Class frmAGENDA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Members take the values 0 to 3 in declared order, starting with Todas.
    ''' </summary>
    Private Enum StatusAgenda
        Todas
        AVencer
        EmAtraso
        Concluido
    End Enum

#Region "ROTINAS"
    ''' <summary>
    ''' The fields are cleared and Tag is set to "0" before the selection check. With no row
    ''' selected, the method still leaves the panel cleared and marked as an edit, then warns and
    ''' returns without showing it.
    ''' </summary>
    Private Sub AlteraItem()
        LimpaCampos()

        ' Passa tab no chkCONCLUIDO
        Me.chkCONCLUIDO.TabStop = True

        ' Marca para indicar que é alteração
        Me.pnlAGENDA.Tag = "0"

        Me.txtTEXTO.Height = 167

        If Me.dgvGRADE.SelectedRows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um item para alterar", False, False), vbExclamation)
            Exit Sub
        End If

        Me.lblOper.Text = DLLSessao.TraduzPalavra("Alterar", False, False) & " " & DLLSessao.TraduzPalavra("Agenda", False, False)
        Me.pnlAGENDA.Visible = True

        Dim daousu As New Galnelia.Comum.Usuarios(DLLSessao)
        Dim dr As DataGridViewRow = Me.dgvGRADE.SelectedRows.Item(0)
        ' btnAGENDA_OK_Click reads this id in its update branch, so it must be set here before the
        ' panel can be saved as an edit.
        id_agenda_alteracao = CInt(dr.Cells("id").Value)

        ' Both values are written as text into masked fields. The date is reformatted to
        ' dd/MM/yyyy, and the time is copied from the hora_s column as it stands.
        Me.mskDATA.Text = CDate(dr.Cells("data").Value).ToString("dd/MM/yyyy")
        Me.mskHORA.Text = dr.Cells("hora_s").Value.ToString

        ' A date in concluido means the item is complete, so the checkbox is locked checked.
        ' Setting Checked fires chkCONCLUIDO_CheckedChanged, which writes the current time into
        ' txtDataConcluido. The next line must come after it so the stored completion timestamp
        ' overwrites that value.
        If IsDate(dr.Cells("concluido").Value) Then
            Me.chkCONCLUIDO.Enabled = False
            Me.chkCONCLUIDO.Checked = True
            Me.txtDataConcluido.Text = CDate(dr.Cells("concluido").Value).ToString("dd/MM/yyyy HH:mm:ss")
        Else
            Me.chkCONCLUIDO.Checked = False
            Me.chkCONCLUIDO.Enabled = True
            Me.txtDataConcluido.Text = "(" & DLLSessao.TraduzPalavra("Pendente", False, False) & ")"
        End If

        Me.txtASSUNTO.Text = dr.Cells("assunto").Value.ToString
        Me.txtTEXTO.Text = dr.Cells("texto").Value.ToString
        ' CInt and CDate require criacao_usu_id and criacao_data to be non-null in the row.
        ' Otherwise the conversion throws and the panel stays partly filled.
        Me.txtINCLUIDO.Text = daousu.RetornaNome(CInt(dr.Cells("criacao_usu_id").Value)) & " - " & CDate(dr.Cells("criacao_data").Value).ToString("dd/MM/yyyy HH:mm:ss")

        ' The alteration line is filled only when alteracao_usu_id is neither DBNull nor 0. In
        ' every other case this method does not touch txtALTERADO.
        If dr.Cells("alteracao_usu_id").Value IsNot DBNull.Value Then
            If CInt(dr.Cells("alteracao_usu_id").Value) <> 0 Then
                Me.txtALTERADO.Text = daousu.RetornaNome(CInt(dr.Cells("alteracao_usu_id").Value)) & " - " & CDate(dr.Cells("alteracao_data").Value).ToString("dd/MM/yyyy HH:mm:ss")
            End If
        End If

        Me.pnlUSUARIOS.Visible = True

        ' The returned string is appended directly after "in" in the query below, so it must
        ' already be a SQL list in parentheses. An empty string means no linked people and skips
        ' the query.
        Dim pessoas As String = New Galnelia.Comum.Agenda(DLLSessao).RetornaPessoasAgenda(CInt(dr.Cells("id").Value))

        ' dtRELAC is cleared so people from a previously edited item are not carried over. The OK
        ' handler rewrites the links from exactly these rows.
        dtRELAC.Rows.Clear()

        Dim DataTable_Relac As DataTable
        Dim strNomPessoa, strTelPessoa As String
        If pessoas <> "" Then
            DataTable_Relac = New Galnelia.Comum.Consultas(DLLSessao).RetornaTabela("select id, n_folha, nome, telefone from pessoas where id in " & pessoas, 0, False)
            For I As Integer = 0 To DataTable_Relac.Rows.Count - 1
                ' A null telefone or n_folha becomes an empty string before the row is added to
                ' dtRELAC.
                If DataTable_Relac.Rows(I)("telefone") Is DBNull.Value Then
                    strTelPessoa = ""
                Else
                    strTelPessoa = DataTable_Relac.Rows(I)("telefone").ToString
                End If

                If DataTable_Relac.Rows(I)("n_folha") Is DBNull.Value Then
                    strNomPessoa = ""
                Else
                    strNomPessoa = DataTable_Relac.Rows(I)("n_folha").ToString
                End If

                dtRELAC.Rows.Add(CInt(DataTable_Relac.Rows(I)("id")), strNomPessoa, DataTable_Relac.Rows(I)("nome").ToString, strTelPessoa)

                ' Names are joined by appending, so people A then B produce "A, B". The comma is
                ' only added when the box already holds text.
                If Me.txtPESSOAS_ENVOLVIDAS.Text.Length > 0 Then
                    Me.txtPESSOAS_ENVOLVIDAS.Text &= ", "
                End If

                Me.txtPESSOAS_ENVOLVIDAS.Text &= DataTable_Relac.Rows(I)("nome").ToString
            Next
        End If

        dr = Nothing

        Me.mskDATA.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' mc is placed at fixed coordinates, tagged "data_ag" and brought in front of other controls
    ''' so it is not hidden behind the panel. mskDATA_GotFocus hides it again.
    ''' </summary>
    Private Sub btnDATA_AGENDA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDATA_AGENDA.Click
        Me.mc.Top = 90
        Me.mc.Left = 418
        Me.mc.Tag = "data_ag"
        Me.mc.BringToFront()
        Me.mc.Visible = True
    End Sub

    ''' <summary>
    ''' Double-clicking any cell opens the selected row for editing, the same as the alter action.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        AlteraItem()
    End Sub

#Region "GRAVACAO AGENDA"
    ''' <summary>
    ''' Checks run in order and stop at the first failure. Each failure shows a message and focuses
    ''' the offending field. The three date fields must parse before the period comparison, because
    ''' the comparison calls CDate on all of them.
    ''' </summary>
    Private Function ConsisteDados() As Boolean

        If Not IsDate(Me.mskDATA.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Data", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False), vbExclamation)
            Me.mskDATA.Focus()
            Return False
        End If

        If Not IsDate(Me.mskDATA_INI.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Data", False, False) & " " & DLLSessao.TraduzPalavra("Inicial", False, False) & " " & DLLSessao.TraduzPalavra("corretamente", False, False), vbExclamation)
            Me.mskDATA_INI.Focus()
            Return False
        End If

        If Not IsDate(Me.mskDATA_FIM.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Data", False, False) & " " & DLLSessao.TraduzPalavra("Fim", False, False) & " " & DLLSessao.TraduzPalavra("corretamente", False, False), vbExclamation)
            Me.mskDATA_FIM.Focus()
            Return False
        End If

        ' The date must lie inside the period, ends included. With a period of 01/03 to 31/03, a
        ' date of 31/03 passes, while 01/04 fails and focus returns to mskDATA.
        If CDate(Me.mskDATA.Text) < CDate(Me.mskDATA_INI.Text) Or CDate(Me.mskDATA.Text) > CDate(Me.mskDATA_FIM.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Data", False, False) & "' " & DLLSessao.TraduzPalavra("dentro do período informado", False, False), vbExclamation)
            Me.mskDATA.Focus()
            Return False
        End If

        ' The time only has to parse as a date value, so "08:30" passes and "25:00" fails.
        If Not IsDate(Me.mskHORA.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Hora", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False), vbExclamation)
            Me.mskHORA.Focus()
            Return False
        End If

        If Me.txtASSUNTO.Text.Trim = "" Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Assunto", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False), vbExclamation)
            Me.txtASSUNTO.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' On any non-OK result, only a message is shown and the panel stays open with the entries
    ''' intact for correction.
    ''' </summary>
    Private Sub btnAGENDA_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAGENDA_OK.Click

        If ConsisteDados() = False Then Exit Sub

        Dim daoage As New Galnelia.Comum.Agenda(DLLSessao)
        Dim ses_stuAGENDA As Galnelia.Comum.Agenda.stuAgenda = Nothing
        Dim resultado As Galnelia.Comum.Agenda.ResultadoGravacaoAgenda
        Dim objIdAgenda As Integer
        ses_stuAGENDA.Data = CDate(Me.mskDATA.Text)
        ses_stuAGENDA.Assunto = Me.txtASSUNTO.Text
        If chkCONCLUIDO.Checked = True Then
            ' The text is either the stored completion timestamp loaded by AlteraItem or the
            ' current time written by the checkbox handler. Either way it is in dd/MM/yyyy
            ' HH:mm:ss form, which CDate parses here.
            ses_stuAGENDA.Concluido = CDate(txtDataConcluido.Text)
        Else
            ses_stuAGENDA.Concluido = Nothing
        End If
        ses_stuAGENDA.Texto = Me.txtTEXTO.Text
        ' Hora receives what Minutos returns for the masked time text, not the text itself.
        ses_stuAGENDA.Hora = Minutos(Me.mskHORA.Text)

        If Me.pnlAGENDA.Tag.Equals("1") Then
            resultado = daoage.IncluirAgenda(ses_stuAGENDA)
            ' The new appointment's id is taken as the largest id in agenda created by this user,
            ' so one saved meanwhile by another user is not taken. It is read only on OK, when the
            ' row was written.
            If resultado = Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.OK Then
                Dim conAGENDA As New Galnelia.Comum.Consultas(DLLSessao)
                conAGENDA.PreparaSelectComando("select id from agenda where criacao_usu_id = @usuario_id order by id desc", 1)
                conAGENDA.Insere_Parametro("@usuario_id", DLLSessao.DadosUsuario.ID, Galnelia.DBA.TiposCampos.Inteiro)
                Dim dtAGENDA As DataTable = conAGENDA.RetornaSelectComando()
                ' Because of "order by id desc", the row at index 0 holds this user's highest id.
                objIdAgenda = CInt(dtAGENDA.Rows(0).Item(0).ToString)
            End If
        Else
            ' The id is the one AlteraItem loaded, not the row selected when OK is pressed.
            objIdAgenda = id_agenda_alteracao
            resultado = daoage.AlteraAgenda(objIdAgenda, ses_stuAGENDA)
        End If

        ' objIdAgenda is used only in the OK branch. A failed insert therefore never reaches the
        ' link update with an unset id.
        Select Case resultado
            Case Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.AssuntoCaracInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Assunto", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & ChrW(13) & MsgCaracteresInvalidos(), vbExclamation)
            Case Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.AssuntoMuitoExtenso
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Assunto", False, False) & "' " & DLLSessao.TraduzPalavra("é muito extenso", False, False))
            Case Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.AssuntoVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Assunto", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False), vbExclamation)
            Case Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.DataInvalida
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Data", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False), vbExclamation)
            Case Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.HoraInvalida
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Hora", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False), vbExclamation)
            Case Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.TextoCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Texto", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & ChrW(13) & MsgCaracteresInvalidos(), vbExclamation)
            Case Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.TextoMuitoExtenso
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Texto", False, False) & "' " & DLLSessao.TraduzPalavra("é muito extenso", False, False))
            Case Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), vbExclamation)
            Case Galnelia.Comum.Agenda.ResultadoGravacaoAgenda.OK
                ' Links are replaced wholesale: all existing people are removed, then one link is
                ' added per dtRELAC row. An empty dtRELAC leaves the appointment with no people.
                daoage.ExcluiPessoasAgenda(objIdAgenda)

                For Each item As DataRow In dtRELAC.Rows
                    daoage.IncluirPessoaAgenda(CInt(item.Item("id").ToString), objIdAgenda)
                Next

                ' The panel is hidden and the grid reloaded only after the links are written, so
                ' the refreshed grid reflects them.
                Me.pnlAGENDA.Visible = False
                Atualiza_Grade(False)
        End Select
    End Sub

#End Region

#Region "EXCLUIR"

    ''' <summary>
    ''' A single confirmation covers the whole selection. The wording changes only between one row
    ''' and several rows.
    ''' </summary>
    Private Sub lnkEXCLUIR_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkEXCLUIR.LinkClicked
        Dim objIdAgenda As Integer

        If Me.dgvGRADE.SelectedRows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um item para excluir", False, False), vbExclamation)
            Exit Sub
        End If

        If dgvGRADE.SelectedRows.Count > 1 Then
            If MsgBox(DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False), MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            If MsgBox(DLLSessao.TraduzPalavra("Tem certeza que deseja remover a agenda selecionada?", False, False), MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim daoage As New Galnelia.Comum.Agenda(DLLSessao)
        ' Each row is tested for Selected instead of walking SelectedRows, so every selected row
        ' is deleted once, in grid order. The grid is reloaded only after all deletions.
        For x As Integer = 0 To Me.dgvGRADE.Rows.Count - 1
            If Me.dgvGRADE.Rows(x).Selected = True Then
                objIdAgenda = CInt(Me.dgvGRADE.Rows(x).Cells("id").Value.ToString)
                daoage.ExcluirAgenda(objIdAgenda)
            End If
        Next
        Atualiza_Grade(False)
    End Sub

#End Region

#Region "LISTAR AS INFORMAÇÕES"

    ''' <summary>
    ''' The period fields are filled from the upcoming agendas. The first row's date becomes the
    ''' start and the last row's date the end, so the period matches only when the rows come ordered
    ''' by data.
    ''' </summary>
    Private Sub ListaDT_A_Atrasar()

        Dim dtAGENDAS As DataTable = New Galnelia.Comum.AvisosSistema(DLLSessao).RetornaDTAgendasProximas()

        If dtAGENDAS.Rows.Count > 0 Then
            Me.mskDATA_INI.Text = CDate(dtAGENDAS.Rows(0)("data")).ToString("dd/MM/yyyy")
            Me.mskDATA_FIM.Text = CDate(dtAGENDAS.Rows(dtAGENDAS.Rows.Count - 1)("data")).ToString("dd/MM/yyyy")
        Else
            ' With no rows, the period becomes the current month. For April this gives 01/04 to
            ' 30/04 of the current year, and DaysInMonth gives 29 for February in a leap year.
            Me.mskDATA_INI.Text = "01/" & DateAndTime.Now.Month.ToString("00") & "/" & DateAndTime.Now.Year.ToString("0000")
            Me.mskDATA_FIM.Text = Date.DaysInMonth(DateAndTime.Now.Year, DateAndTime.Now.Month).ToString("00") & "/" & DateAndTime.Now.Month.ToString("00") & "/" & DateAndTime.Now.Year.ToString("0000")
        End If

        ' The grid is filled and the links enabled only after the period fields are set.
        FormataDTGrid(dtAGENDAS)

        HabilitaLinks(True)

    End Sub

#End Region

    ''' <summary>
    ''' The status combo and the always-visible combos go back to index 0. Hidden filter combos keep
    ''' their current selection.
    ''' </summary>
    Private Sub btnLIMPAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLIMPAR.Click
        Me.cboEMPRESA.SelectedIndex = 0
        Me.cboCLASSIF.SelectedIndex = 0
        Me.cboSTATUS_AGENDA.SelectedIndex = 0

        If Me.cboFILTRO1.Visible = True Then
            Me.cboFILTRO1.SelectedIndex = 0
        End If

        If Me.cboFILTRO2.Visible = True Then
            Me.cboFILTRO2.SelectedIndex = 0
        End If

        If Me.cboFILTRO3.Visible = True Then
            Me.cboFILTRO3.SelectedIndex = 0
        End If

        If Me.cboFILTRO4.Visible = True Then
            Me.cboFILTRO4.SelectedIndex = 0
        End If

        If Me.cboFILTRO5.Visible = True Then
            Me.cboFILTRO5.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnFILTRAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFILTRAR.Click
        Me.pnlFILTROS.Visible = True
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCANCELAR.Click
        Me.pnlFILTROS.Visible = False
    End Sub

    ''' <summary>
    ''' Each combo's typed text is matched exactly against its items. Text that matches no item
    ''' falls back to index 0, so the refresh always runs with a real item selected. Hidden filter
    ''' combos are skipped, and cboSTATUS_AGENDA is not adjusted here.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim idx As Integer

        With Me.cboEMPRESA
            idx = .FindStringExact(.Text)
            If idx = -1 Then
                .SelectedIndex = 0
            Else
                .SelectedIndex = idx
            End If
        End With

        With Me.cboCLASSIF
            idx = .FindStringExact(.Text)
            If idx = -1 Then
                .SelectedIndex = 0
            Else
                .SelectedIndex = idx
            End If
        End With

        With Me.cboFILTRO1
            If .Visible = True Then
                idx = .FindStringExact(.Text)
                If idx = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = idx
                End If
            End If
        End With

        With Me.cboFILTRO2
            If .Visible = True Then
                idx = .FindStringExact(.Text)
                If idx = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = idx
                End If
            End If
        End With

        With Me.cboFILTRO3
            If .Visible = True Then
                idx = .FindStringExact(.Text)
                If idx = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = idx
                End If
            End If
        End With

        With Me.cboFILTRO4
            If .Visible = True Then
                idx = .FindStringExact(.Text)
                If idx = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = idx
                End If
            End If
        End With

        With Me.cboFILTRO5
            If .Visible = True Then
                idx = .FindStringExact(.Text)
                If idx = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = idx
                End If
            End If
        End With

        ' The grid is refreshed before the filter panel is hidden, using the selections just fixed
        ' above.
        Atualiza_Grade(False)
        Me.pnlFILTROS.Visible = False
    End Sub

    ''' <summary>
    ''' A single handler serves all three date masks, so typing into any date field closes the
    ''' calendar.
    ''' </summary>
    Private Sub mskDATA_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles mskDATA.GotFocus, mskDATA_INI.GotFocus, mskDATA_FIM.GotFocus
        Me.mc.Visible = False
    End Sub

    ''' <summary>
    ''' This also fires when AlteraItem sets Checked in code. AlteraItem overwrites the text
    ''' afterwards in those cases. When the user ticks the box, the current time becomes the
    ''' completion time that OK saves.
    ''' </summary>
    Private Sub chkCONCLUIDO_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCONCLUIDO.CheckedChanged
        If chkCONCLUIDO.Checked = True Then
            txtDataConcluido.Text = Now.ToString("dd/MM/yyyy HH:mm:ss")
        Else
            txtDataConcluido.Text = "(" & DLLSessao.TraduzPalavra("Pendente", False, False) & ")"
        End If
    End Sub

End Class
