' Lists agenda entries for a date range and manages the people attached to an entry being edited.
' Atualiza_Grade checks the date fields and builds one SQL query from the person, company,
' classification, filter and status combos. FormataDTGrid binds the result to dgvGRADE and
' recounts the total and overdue labels. ListaPessoas fills the shared dtPESSOAS table behind
' cboNOME, and btnPROCURAR_Click adds to it on demand. The add and remove handlers keep dtRELAC
' and the comma-separated txtPESSOAS_ENVOLVIDAS text in step, and LimpaCampos resets both when a
' new entry is started.
Imports Galnelia.Comum
Imports Galnelia.Academia

Partial Public Class frmAGENDA
    Inherits System.Windows.Forms.Form

#Region "VARIÁVEIS GLOBAIS DESTE FORM"

#End Region

#Region "BOTÕES DO FORM"

#Region "BUSCA"

    Private Sub btnATUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATUALIZAR.Click

        ' All panels are hidden before the query, and pnlVAZIO is centred now so it is already
        ' placed when Atualiza_Grade makes it visible for an empty result.
        pnlAGENDA.Visible = False
        pnlRELACIONADOS.Visible = False
        pnlUSUARIOS.Visible = False
        pnlVAZIO.Visible = False
        CentralizaObjeto(pnlVAZIO, Me)
        Atualiza_Grade(False)

    End Sub

    ''' <summary>
    ''' When EmSilencio is True, invalid dates still stop the refresh but no message box is shown,
    ''' so the grid simply keeps its previous contents.
    ''' </summary>
    Private Sub Atualiza_Grade(ByVal EmSilencio As Boolean)

        If Not IsDate(mskDATA_INI.Text) Then
            If Not EmSilencio Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Data Inicial") & " " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
            End If
            Exit Sub
        Else
            ' IsDate alone accepts very old years, so any start date before 1910 is also rejected.
            If CDate(mskDATA_INI.Text).Year < 1910 Then
                If Not EmSilencio Then
                    MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Data Inicial") & " " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
                End If
                Exit Sub
            End If
        End If

        If Not IsDate(mskDATA_FIM.Text) Then
            If Not EmSilencio Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Data Final") & " " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
            End If
            Exit Sub
        Else
            If CDate(mskDATA_FIM.Text).Year < 1910 Then
                If Not EmSilencio Then
                    MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Data Final") & " " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
                End If
                Exit Sub
            End If
        End If

        ' Equal start and end dates pass, and the query then covers that single day.
        If CDate(mskDATA_INI.Text) > CDate(mskDATA_FIM.Text) Then
            If Not EmSilencio Then
                MsgBox(DLLSessao.TraduzPalavra("A data inicial deve ser menor que a data final"), MsgBoxStyle.Exclamation)
            End If
            Exit Sub
        End If

        Dim DLLConsulta = New Galnelia.Comum.Consultas(DLLSessao)
        Dim DLLAgenda = New Galnelia.Comum.Agenda(DLLSessao)
        Dim stuAgenda As New Galnelia.Comum.Agenda.stuAgenda
        Dim cmdSQL As New Text.StringBuilder
        Dim StrWhere As New Text.StringBuilder
        Dim IN_ids As String = String.Empty
        Dim AgendasPessoa As Boolean

        AgendasPessoa = False

        ' Index 0 of each combo is treated as "no filter", so only a selection from index 1 onward
        ' narrows the query. The same rule applies to every combo below.
        If cboNOME.SelectedIndex > 0 Then
            AgendasPessoa = True
        End If

        If AgendasPessoa Then
            IN_ids = DLLAgenda.RetornaAgendasPessoa(cboNOME.SelectedValue)
            ' When the person has no agendas, "(0)" keeps the later IN clause valid SQL, so it
            ' matches only an agenda with id 0 and never an empty list.
            If String.IsNullOrEmpty(IN_ids) Then
                IN_ids = "(0)"
            End If
        End If

        cmdSQL.Append("select agenda.* from agenda ")

        If (cboEMPRESA.SelectedIndex > 0) Or _
            (cboCLASSIF.SelectedIndex > 0) Or _
            (cboFILTRO1.SelectedIndex > 0) Or _
            (cboFILTRO2.SelectedIndex > 0) Or _
            (cboFILTRO3.SelectedIndex > 0) Or _
            (cboFILTRO4.SelectedIndex > 0) Or _
            (cboFILTRO5.SelectedIndex > 0) _
        Then
            ' Any person-based filter swaps the plain select for a join through agendas_pessoas to
            ' pessoas. Because an agenda with several linked people would appear once per person,
            ' distinct collapses them back to one row.
            cmdSQL.Length = 0
            cmdSQL.Append("select distinct agenda.* from agenda ")
            cmdSQL.Append(", agendas_pessoas ap, pessoas p ")
            StrWhere.Append("where ap.pessoa_id = p.id and ap.agenda_id = agenda.id ")

            ' Example: with only FILTRO1 set to value 7 and status Todas, the text becomes "...
            ' where ap.pessoa_id = p.id and ap.agenda_id = agenda.id  and  p.filtro1_id = 7 and
            ' Data >= ...".
            If cboFILTRO1.SelectedIndex > 0 Then
                StrWhere.Append(" and ")
                StrWhere.Append(" p.filtro1_id = ")
                StrWhere.Append(CInt(cboFILTRO1.SelectedValue).ToString())
            End If

            If cboFILTRO2.SelectedIndex > 0 Then
                StrWhere.Append(" and ")
                StrWhere.Append(" p.filtro2_id = ")
                StrWhere.Append(CInt(cboFILTRO2.SelectedValue).ToString())
            End If

            If cboFILTRO3.SelectedIndex > 0 Then
                StrWhere.Append(" and ")
                StrWhere.Append(" p.filtro3_id = ")
                StrWhere.Append(CInt(cboFILTRO3.SelectedValue).ToString())
            End If

            If cboFILTRO4.SelectedIndex > 0 Then
                StrWhere.Append(" and ")
                StrWhere.Append(" p.filtro4_id = ")
                StrWhere.Append(CInt(cboFILTRO4.SelectedValue).ToString())
            End If

            If cboFILTRO5.SelectedIndex > 0 Then
                StrWhere.Append(" and ")
                StrWhere.Append(" p.filtro5_id = ")
                StrWhere.Append(CInt(cboFILTRO5.SelectedValue).ToString())
            End If

            If cboEMPRESA.SelectedIndex > 0 Then
                StrWhere.Append(" and ")
                StrWhere.Append(" p.empresa_id = ")
                StrWhere.Append(CInt(cboEMPRESA.SelectedValue).ToString())
            End If

            If cboCLASSIF.SelectedIndex > 0 Then
                StrWhere.Append(" and ")
                StrWhere.Append(" p.classificacao_id = ")
                StrWhere.Append(CInt(cboCLASSIF.SelectedValue).ToString())
            End If
        End If

        ' Status values are shifted down by one for the Select: value 1 gives pending entries
        ' still ahead, value 2 gives pending entries already past, and value 3 gives concluded
        ' entries. Any other value adds only the "where" or "and" prefix.
        If CInt(cboSTATUS_AGENDA.SelectedValue) <> StatusAgenda.Todas Then
            If StrWhere.Length = 0 Then
                StrWhere.Append(" where ")
            Else
                StrWhere.Append(" and ")
            End If

            Select Case (CInt(cboSTATUS_AGENDA.SelectedValue) - 1)

                Case 0
                    ' Pending and later than today, or pending today with hora after the current
                    ' time. hora is compared on the same scale that Minutos returns for "HH:mm".
                    StrWhere.Append(" ( concluido is null ")
                    StrWhere.Append(" and data > ")
                    StrWhere.Append(New Galnelia.Comum.Consultas(DLLSessao).DataSQL(Now.Date))
                    StrWhere.Append(" or ( concluido is null and ")
                    StrWhere.Append("data = ")
                    StrWhere.Append(New Galnelia.Comum.Consultas(DLLSessao).DataSQL(Now.Date))
                    StrWhere.Append(" and hora > ")
                    StrWhere.Append(Comum.modPUBLICO.Minutos(Now.ToString("HH:mm")))
                    StrWhere.Append("))")

                Case 2
                    StrWhere.Append(" concluido is not null ")

                Case 1
                    ' This is the mirror of case 0: pending and earlier than today, or pending
                    ' today with hora before now. An entry due exactly at the current minute falls
                    ' into neither case.
                    StrWhere.Append(" ( data < ")
                    StrWhere.Append(DLLConsulta.DataSQL(Now.Date))
                    StrWhere.Append(" and concluido is null ")

                    StrWhere.Append(" or ( concluido is null and ")
                    StrWhere.Append("data = ")
                    StrWhere.Append(DLLConsulta.DataSQL(Now.Date))
                    StrWhere.Append(" and hora < ")
                    StrWhere.Append(Comum.modPUBLICO.Minutos(Now.ToString("HH:mm")))
                    StrWhere.Append("))")
            End Select
        End If

        ' StrWhere must always end with "where" or "and", because the date range below is appended
        ' directly without its own connector.
        If StrWhere.Length = 0 Then
            StrWhere.Append(" where ")
        Else
            StrWhere.Append(" and ")
        End If


        cmdSQL.Append(StrWhere.ToString())

        cmdSQL.Append(" Data >= ")
        cmdSQL.Append(DLLConsulta.DataSQL(CDate(mskDATA_INI.Text)))
        cmdSQL.Append(" and data <= ")
        cmdSQL.Append(DLLConsulta.DataSQL(CDate(mskDATA_FIM.Text)))

        ' The person restriction is added after the date range, so it needs its own leading "and".
        If AgendasPessoa Then
            cmdSQL.Append(" and agenda.id in ")
            cmdSQL.Append(IN_ids)
        End If

        cmdSQL.Append(" order by data, hora ")

        ' The table returned here is new on every refresh, so FormataDTGrid can add its helper
        ' column without finding it already present.
        Dim DTx As DataTable = DLLConsulta.RetornaTabela(cmdSQL.ToString(), 0, False)

        Call FormataDTGrid(DTx)
        pnlVAZIO.Visible = (DTx.Rows.Count = 0)
        HabilitaLinks(True)

    End Sub

    ''' <summary>
    ''' Adds a display column hora_s built by HoraMinutos from the stored hora value. The raw hora
    ''' stays hidden, and hora_s is moved to position 2, next to the date. It then recounts the
    ''' labels from the rows. The column names set here must exist in the agenda table, since the
    ''' select uses agenda.*.
    ''' </summary>
    Private Sub FormataDTGrid(ByRef xDT As DataTable)

        xDT.Columns.Add("hora_s", GetType(String))

        Dim z As DataRow

        For Each z In xDT.Rows
            z("hora_s") = HoraMinutos(z("hora"))
        Next

        dgvGRADE.DataSource = xDT

        With dgvGRADE
            .Columns("id").Visible = False
            .Columns("hora").Visible = False
            .Columns("criacao_usu_id").Visible = False
            .Columns("criacao_data").Visible = False
            .Columns("alteracao_usu_id").Visible = False
            .Columns("alteracao_data").Visible = False

            .Columns("data").HeaderText = DLLSessao.TraduzPalavra("Data")
            .Columns("data").Width = 100
            .Columns("hora_s").HeaderText = DLLSessao.TraduzPalavra("Hora")
            .Columns("hora_s").Width = 80
            .Columns("concluido").HeaderText = DLLSessao.TraduzPalavra("Concluído")
            .Columns("concluido").Width = 120
            .Columns("assunto").HeaderText = DLLSessao.TraduzPalavra("Assunto")
            .Columns("assunto").Width = 180
            .Columns("texto").HeaderText = DLLSessao.TraduzPalavra("Texto")
            .Columns("texto").Width = 200

            .Columns("hora_s").DisplayIndex = 2

        End With

        ' Both counters are rebuilt from zero on each refresh, so they always describe the current
        ' result set only.
        lblATRASO_NUM.Text = "0"
        lblTOTAL_NUM.Text = "0"

        Dim linha As DataRow

        For Each linha In xDT.Rows
            If linha("concluido") Is DBNull.Value Then
                Dim ATRASO As Integer

                ' In VB, And binds tighter than Or, so this reads as: date before today, or date
                ' today and hora earlier than now. Example: a pending row for today with hora
                ' below the current minute count is counted as overdue.
                If CDate(linha("data")) < Now.Date Or CDate(linha("data")) = Now.Date And CInt(linha("hora")) < Minutos(Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00")) Then
                    ATRASO = 1
                Else
                    ATRASO = 0
                End If

                If ATRASO <> 0 Then
                    lblATRASO_NUM.Text = CInt(lblATRASO_NUM.Text) + 1
                End If
            End If

            ' Total counts every returned row, concluded or not.
            lblTOTAL_NUM.Text = CInt(lblTOTAL_NUM.Text) + 1
        Next

    End Sub

    Private Sub btnPROCURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURAR.Click
        Dim x As Integer
        Dim DLLPessoas = New Galnelia.Academia.Pessoas(DLLSessao)

        ' AbrePessoasProcura returns 0 when no person is chosen, so nothing changes in that case.
        x = AbrePessoasProcura(False, False, 0)

        If x <> 0 Then
            Procura_Item_Combo(cboNOME, x.ToString)

            ' If the chosen person is not in cboNOME, because the list was never loaded or the
            ' person is missing from it, the person is appended to dtPESSOAS and searched again.
            ' The combo is enabled here because ListaPessoas enables it only when it loads the
            ' full list.
            If cboNOME.SelectedIndex = -1 Then
                cboNOME.Enabled = True
                dtPESSOAS.Rows.Add(x, DLLPessoas.RetornaNome(x))
                Procura_Item_Combo(cboNOME, x.ToString)
            End If
        End If
    End Sub

#End Region

#Region "NEGÓCIO"

    Private Sub ListaPessoas()
        Dim DTP As DataTable
        Dim buscar As Boolean
        Dim DLLC = New Galnelia.Comum.Consultas(DLLSessao)

        ' Counts people not in the Desligado state to decide whether the full list is small enough
        ' for the combo.
        DTP = DLLC.RetornaTabela("select count(id) c from pessoas where estado <> " & CInt(TipoEstadoPessoa.Desligado).ToString, 0, False)

        ' Above 600 people, or with no count row, the list is not loaded and cboNOME stays as it
        ' is. People are then added one at a time through btnPROCURAR_Click. Example: 601 active
        ' people means no list is loaded.
        If DTP.Rows.Count = 0 OrElse CInt(DTP.Rows(0).Item(0)) > 600 Then
            buscar = False
        Else
            buscar = True
        End If

        DTP.Dispose()

        If buscar Then
            Dim STR As System.Text.StringBuilder

            STR = New System.Text.StringBuilder("select id, nome from pessoas where estado <> ")
            STR.Append(CInt(TipoEstadoPessoa.Desligado).ToString())
            STR.Append(" order by nome")

            ' dtPESSOAS is shared with btnPROCURAR_Click, which adds rows to this same table.
            dtPESSOAS = DLLC.RetornaTabela(STR.ToString(), 0, False)
            Call PreparaComboPessoas()

            cboNOME.Enabled = True
        End If

    End Sub

    Private Sub PreparaComboPessoas()
        With cboNOME
            ' DataSource is set before DisplayMember and ValueMember, and both names must match
            ' the columns selected in ListaPessoas.
            .DataSource = dtPESSOAS
            .DisplayMember = "nome"
            .ValueMember = "id"
        End With
    End Sub

#Region "AGENDAMENTO"

    Private Sub btnADD_PESS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_PESS.Click
        Dim x As Integer
        Dim DLLConsulta = New Galnelia.Comum.Consultas(DLLSessao)
        Dim telefone As String
        Dim n_folha As String

        x = AbrePessoasProcura(False, False, 0)

        If x <> 0 Then

            '========================================================================================================================
            ' Não deverá exibir pessoas já adicionadas ao array dos envolvidos.
            '------------------------------------------------------------------------------------------------------------------------
            For i As Integer = 0 To dgvENVOLVIDOS.Rows.Count - 1
                ' A person already listed ends the handler quietly, with no message.
                If CInt(dgvENVOLVIDOS.Rows(i).Cells("id").Value) = x Then Exit Sub
            Next
            '------------------------------------------------------------------------------------------------------------------------

            Dim DTa As DataTable = New Galnelia.Comum.Consultas(DLLSessao).RetornaTabela("select n_folha, nome, telefone from pessoas where id = " & x.ToString, 0, False)

            ' A missing telephone or n_folha is stored as an empty string, so the related grid
            ' never shows DBNull. Rows(0) assumes the chosen id exists in pessoas.
            If DTa.Rows(0).Item("telefone") Is DBNull.Value Then
                telefone = ""
            Else
                telefone = DTa.Rows(0).Item("telefone").ToString
            End If

            If DTa.Rows(0).Item("n_folha") Is DBNull.Value Then
                n_folha = ""
            Else
                n_folha = DTa.Rows(0).Item("n_folha").ToString
            End If

            ' The row is added with id, n_folha, name and telephone in that order, and the name is
            ' also appended to the summary text with a comma separator.
            dtRELAC.Rows.Add(x, n_folha, DTa.Rows(0).Item("nome").ToString, telefone)
            If txtPESSOAS_ENVOLVIDAS.Text.Length > 0 Then txtPESSOAS_ENVOLVIDAS.Text += ", "

            txtPESSOAS_ENVOLVIDAS.Text += DTa.Rows(0).Item("nome").ToString
        End If
    End Sub


    Private Sub lnkPessoasEnvolv_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPESSOAS_ENVOLVIDAS.LinkClicked
        ' The id column is hidden every time the panel opens, since the id is kept only for the
        ' duplicate check and for removal.
        pnlRELACIONADOS.Visible = True
        pnlRELACIONADOS.BringToFront()
        dgvENVOLVIDOS.Columns("id").Visible = False
    End Sub

    Private Sub btnRELAC_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRELAC_FECHAR.Click
        pnlRELACIONADOS.Visible = False
    End Sub

    Private Sub btnREM_PESS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREM_PESS.Click
        Dim ln As Integer
        Dim i As Integer
        Dim n As Integer
        Dim lista As List(Of Integer)

        If dgvENVOLVIDOS.SelectedRows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione uma") & " " & DLLSessao.TraduzPalavra("pessoa") & " " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
        Else
            If MsgBox(DLLSessao.TraduzPalavra("Tem certeza que deseja remover as pessoas selecionadas?"), MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            lista = New List(Of Integer)

            ' Selected grid rows are collected in ascending index order and removed from dtRELAC
            ' by the same index. This relies on the grid rows being in the same order as the rows
            ' of dtRELAC.
            For i = 0 To dgvENVOLVIDOS.Rows.Count - 1
                If dgvENVOLVIDOS.Rows(i).Selected Then
                    lista.Add(i)
                End If
            Next

            ' Remover os itens a partir do final, pois as linhas podem mudar ao 
            ' apagar dados da tabela.
            For n = lista.Count - 1 To 0 Step -1
                ' Example: with rows 1 and 3 selected, row 3 is removed first, so index 1 still
                ' points at the intended row.
                dtRELAC.Rows.RemoveAt(lista(n))
            Next

            ' The summary text is rebuilt from the rows that remain, rather than edited, so it
            ' cannot drift from dtRELAC.
            txtPESSOAS_ENVOLVIDAS.Text = ""

            For ln = 0 To dtRELAC.Rows.Count - 1
                If txtPESSOAS_ENVOLVIDAS.Text.Length > 0 Then txtPESSOAS_ENVOLVIDAS.Text += ", "
                txtPESSOAS_ENVOLVIDAS.Text += dtRELAC.Rows(ln).Item("nome").ToString
            Next
        End If

    End Sub

#End Region

    Private Sub lnkINCLUIR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkINCLUIR.LinkClicked

        pnlAGENDA.Visible = True
        ' A Tag of "1" marks the panel as being in insert mode. Cancel resets it to Nothing.
        pnlAGENDA.Tag = "1"
        lblOper.Text = DLLSessao.TraduzPalavra("Incluir") & " " & DLLSessao.TraduzPalavra("Agenda")

        txtTEXTO.Height = 209

        ' LimpaCampos also clears dtRELAC, so people linked to a previously shown entry are not
        ' carried into the new one.
        LimpaCampos()

        chkCONCLUIDO.TabStop = False
        chkCONCLUIDO.Enabled = True

        mskDATA.Focus()

    End Sub

    Private Sub lnkALTERAR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkALTERAR.LinkClicked
        ' pode_alterar is read right after AlteraItem, so the OK button follows whatever state
        ' that call leaves behind.
        AlteraItem()

        If pode_alterar = False Then

            btnAGENDA_OK.Enabled = False

        Else

            btnAGENDA_OK.Enabled = True

        End If

    End Sub

    Private Sub btnAGENDA_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAGENDA_CANCELAR.Click
        pnlAGENDA.Tag = Nothing
        pnlAGENDA.Visible = False
    End Sub

    Private Sub LimpaCampos()
        mskDATA.Text = ""
        mskHORA.Text = ""
        chkCONCLUIDO.Checked = False
        txtASSUNTO.Text = ""
        ' A cleared entry shows as pending, in the translated text inside parentheses, instead of
        ' a blank completion date.
        txtDataConcluido.Text = "(" & DLLSessao.TraduzPalavra("Pendente") & ")"
        txtTEXTO.Text = ""
        txtALTERADO.Text = ""
        txtINCLUIDO.Text = ""
        txtPESSOAS_ENVOLVIDAS.Text = ""

        pnlUSUARIOS.Visible = False

        dtRELAC.Rows.Clear()
    End Sub

#End Region

#End Region

End Class
