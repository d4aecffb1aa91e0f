' Builds a statistics report from a date range, an equipment, a classification, a company and up
' to five optional filters whose names come from configuration, then shows it as a Stimulsoft
' report. On load, Ajusta_Tela reads the filter names and hides and collapses unused filter rows,
' then Enche_combos fills the lists. An empty filter label is the shared marker for an unused
' filter, and ConsisteCampos, MontaRelatorio and Enche_combos all rely on it. OK runs
' ConsisteCampos and then MontaRelatorio, which picks the data query and the report layout by the
' same cboTIPO index. A single calendar control serves both date fields, and its Tag records which
' field it fills.
Imports Stimulsoft.Report
Imports Galnelia.Academia
Imports Galnelia.Academia.Relatorios
Imports Galnelia.Comum
Imports System.Text

Partial Public Class frmESTATISTICAS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False after showing a message and focusing the first invalid field, so only one
    ''' problem is reported per click. Equal start and end dates pass, because only a start strictly
    ''' later than the end is rejected.
    ''' </summary>
    Private Function ConsisteCampos() As Boolean
        ' Both dates must parse before they can be compared. `And` evaluates both IsDate calls,
        ' which is harmless here.
        If IsDate(mskDATA_INI.Text) And IsDate(mskDATA_FIM.Text) Then
            If CDate(mskDATA_INI.Text) > CDate(mskDATA_FIM.Text) Then
                MsgBox("A data final deve ser maior que a data inicial", MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
                Return False
            End If
        Else
            ' When either date fails to parse, focus goes to the start field if it is bad,
            ' otherwise to the end field.
            MsgBox("Informe o período corretamente", MsgBoxStyle.Exclamation)
            If IsDate(mskDATA_INI.Text) = False Then
                mskDATA_INI.Focus()
            Else
                mskDATA_FIM.Focus()
            End If
            Return False
        End If


        ' FindStringExact returns -1 when the typed text matches no list item exactly, so free
        ' text not in the list is rejected even though the combo accepts typing.
        If cboEQUIPAMENTO.FindStringExact(cboEQUIPAMENTO.Text) = -1 Then
            MsgBox("Informe o equipamento corretamente", MsgBoxStyle.Exclamation)
            cboEQUIPAMENTO.Focus()
            Return False
        End If
        If cboCLASSIF.FindStringExact(cboCLASSIF.Text) = -1 Then
            MsgBox("Informe a classificação corretamente", MsgBoxStyle.Exclamation)
            cboCLASSIF.Focus()
            Return False
        End If
        If cboEMPRESA.FindStringExact(cboEMPRESA.Text) = -1 Then
            MsgBox("Informe a empresa corretamente", MsgBoxStyle.Exclamation)
            cboEMPRESA.Focus()
            Return False
        End If

        ' A filter is checked only when its label has text, meaning a name was configured for it.
        ' Hidden filters are skipped.
        If lblFILTRO1.Text <> "" Then
            If cboFILTRO1.FindStringExact(cboFILTRO1.Text) = -1 Then
                MsgBox("Informe " & lblFILTRO1.Text & " corretamete", MsgBoxStyle.Exclamation)
                cboFILTRO1.Focus()
                Return False
            End If
        End If

        If lblFILTRO2.Text <> "" Then
            If cboFILTRO2.FindStringExact(cboFILTRO2.Text) = -1 Then
                MsgBox("Informe " & lblFILTRO2.Text & " corretamete", MsgBoxStyle.Exclamation)
                cboFILTRO2.Focus()
                Return False
            End If
        End If

        If lblFILTRO3.Text <> "" Then
            If cboFILTRO3.FindStringExact(cboFILTRO3.Text) = -1 Then
                MsgBox("Informe " & lblFILTRO3.Text & " corretamete", MsgBoxStyle.Exclamation)
                cboFILTRO3.Focus()
                Return False
            End If
        End If

        If lblFILTRO4.Text <> "" Then
            If cboFILTRO4.FindStringExact(cboFILTRO4.Text) = -1 Then
                MsgBox("Informe " & lblFILTRO4.Text & " corretamete", MsgBoxStyle.Exclamation)
                cboFILTRO4.Focus()
                Return False
            End If
        End If

        If lblFILTRO5.Text <> "" Then
            If cboFILTRO5.FindStringExact(cboFILTRO5.Text) = -1 Then
                MsgBox("Informe " & lblFILTRO5.Text & " corretamete", MsgBoxStyle.Exclamation)
                cboFILTRO5.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ConsisteCampos() = False Then Exit Sub
        MontaRelatorio()
    End Sub

    ''' <summary>
    ''' The button is disabled and a wait cursor is shown for the whole build. The Finally block
    ''' restores both, even when a query or the report throws. There is no Catch, so the exception
    ''' still propagates after that.
    ''' </summary>
    Private Sub MontaRelatorio()
        btnOK.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        Try

        Dim objRel As New Relatorios(DLLSessao)
        Dim dadosRelatorio As stuRELATORIO

        Dim msgSub As New StringBuilder
        Dim Filtro1ID, Filtro2ID, Filtro3ID, Filtro4ID, Filtro5ID As Integer

        Filtro1ID = 0
        Filtro2ID = 0
        Filtro3ID = 0
        Filtro4ID = 0
        Filtro5ID = 0
        ' SelectedValue is read only for configured filters. Enche_combos fills only those combos,
        ' so the others have no data source.
        If (lblFILTRO1.Text <> "") Then Filtro1ID = Integer.Parse(cboFILTRO1.SelectedValue.ToString)
        If (lblFILTRO2.Text <> "") Then Filtro2ID = Integer.Parse(cboFILTRO2.SelectedValue.ToString)
        If (lblFILTRO3.Text <> "") Then Filtro3ID = Integer.Parse(cboFILTRO3.SelectedValue.ToString)
        If (lblFILTRO4.Text <> "") Then Filtro4ID = Integer.Parse(cboFILTRO4.SelectedValue.ToString)
        If (lblFILTRO5.Text <> "") Then Filtro5ID = Integer.Parse(cboFILTRO5.SelectedValue.ToString)

        ' Index 0 is "Acessos por Dia e Classificação" and any other index is "Horário de Maior
        ' Movimento", matching the order of the items set in Enche_combos. Both calls take the
        ' same arguments.
        Select Case cboTIPO.SelectedIndex
            Case 0
                dadosRelatorio = objRel.DtEstatisticaDiaClassif(CDate(mskDATA_INI.Text), CDate(mskDATA_FIM.Text),
                                CInt(cboEQUIPAMENTO.SelectedValue), CInt(cboEMPRESA.SelectedValue), CInt(cboCLASSIF.SelectedValue), Filtro1ID, Filtro2ID, Filtro3ID, Filtro4ID, Filtro5ID)

            Case Else
                dadosRelatorio = objRel.DtEstatisticaMaiorMovimento(CDate(mskDATA_INI.Text), CDate(mskDATA_FIM.Text),
                                CInt(cboEQUIPAMENTO.SelectedValue), CInt(cboEMPRESA.SelectedValue), CInt(cboCLASSIF.SelectedValue), Filtro1ID, Filtro2ID, Filtro3ID, Filtro4ID, Filtro5ID)

        End Select

        ' Builds the subtitle shown in the report. Example: dates <ini> and <fim>, all equipment,
        ' one company chosen and no filters give "De <ini> até <fim> - Empresa: <name>".
        With msgSub
            .Append("De ")
            .Append(mskDATA_INI.Text)
            .Append(" até ")
            .Append(mskDATA_FIM.Text)
            If (CInt(cboEQUIPAMENTO.SelectedValue) <> 0) Then
                .Append(" - Equipamento: ")
                .Append(cboEQUIPAMENTO.Text)
            End If
            If (CInt(cboEMPRESA.SelectedValue) <> 0) Then
                .Append(" - Empresa: ")
                .Append(cboEMPRESA.Text)
            End If
            If (CInt(cboCLASSIF.SelectedValue) <> 0) Then
                .Append(" - Classificação: ")
                .Append(cboCLASSIF.Text)
            End If

            If (cboFILTRO1.SelectedIndex > 0) Then
                .Append(" - ")
                .Append(lblFILTRO1.Text)
                .Append(": ")
                .Append(cboFILTRO1.Text)
            End If

            If (cboFILTRO2.SelectedIndex > 0) Then
                .Append(" - ")
                .Append(lblFILTRO2.Text)
                .Append(": ")
                .Append(cboFILTRO2.Text)
            End If

            If (cboFILTRO3.SelectedIndex > 0) Then
                .Append(" - ")
                .Append(lblFILTRO3.Text)
                .Append(": ")
                .Append(cboFILTRO3.Text)
            End If

            If (cboFILTRO4.SelectedIndex > 0) Then
                .Append(" - ")
                .Append(lblFILTRO4.Text)
                .Append(": ")
                .Append(cboFILTRO4.Text)
            End If

            If (cboFILTRO5.SelectedIndex > 0) Then
                .Append(" - ")
                .Append(lblFILTRO5.Text)
                .Append(": ")
                .Append(cboFILTRO5.Text)
            End If

        End With


        Dim rel As New StiReport()

        With rel
            ' The layout is chosen by the same cboTIPO index as the query, so the data table
            ' matches the fields the layout expects.
            Select Case cboTIPO.SelectedIndex
                Case 0
                    .Load(My.Resources.grafico_acessos_dia_classif)
                Case 1
                    .Load(My.Resources.grafico_acessos_maior_movimento)
            End Select

            ' The table must be registered before Synchronize so the dictionary picks it up. The
            ' first data source is then renamed and given the alias "datatable", which assumes the
            ' layout's own source is at index 0.
            .RegData("datatable", dadosRelatorio.DT)
            .Dictionary.Synchronize()
            .Dictionary.DataSources.Item(0).Name = "datatable"
            .Dictionary.DataSources.Item(0).Alias = "datatable"
            ' Sets the report variable "subtitulo", which must exist in both layouts, or the Item
            ' lookup fails.
            .Dictionary.Variables.Item("subtitulo").Value = msgSub.ToString()

            ' Passes the logo returned with the data, the application path and the program name.
            ' The last argument is True when the session reports the system as unregistered.
            ConfiguraRelatorio(rel, dadosRelatorio.Logo, DLLSessao.CaminhoApp, NomePrograma,
                               Not DLLSessao.EhSistemaRegistrado)
            .Show()
        End With

        MsgTestaSistemaRegistrado()

        Finally
        btnOK.Enabled = True
        Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Must run before Enche_combos, because it sets the filter label texts that decide which
    ''' filter combos are filled.
    ''' </summary>
    Private Sub Ajusta_Tela()
        Me.Top = 30
        Me.Left = 30

        ' Counts hidden filters seen so far. Each visible filter below them moves up 27 pixels per
        ' hidden one, so visible rows close the gaps.
        Dim qtdFiltroVazio As Integer = 0
        ' Filter 1 is never moved because no row sits above it. Its label stays visible with empty
        ' text when unused.
        lblFILTRO1.Text = DLLSessao.LerConfig("Nome_Filtro1")
        If (lblFILTRO1.Text = "") Then
            cboFILTRO1.Visible = False
            qtdFiltroVazio += 1
        End If

        lblFILTRO2.Text = DLLSessao.LerConfig("Nome_Filtro2")
        If (lblFILTRO2.Text = "") Then
            cboFILTRO2.Visible = False
            qtdFiltroVazio += 1
        Else
            ' Example: if filters 2 and 3 have no name, qtdFiltroVazio is 2 when filter 4 is
            ' reached, so filter 4 moves up 54 pixels into filter 2's slot.
            lblFILTRO2.Top -= (qtdFiltroVazio * 27)
            cboFILTRO2.Top -= (qtdFiltroVazio * 27)
        End If

        lblFILTRO3.Text = DLLSessao.LerConfig("Nome_Filtro3")
        If (lblFILTRO3.Text = "") Then
            cboFILTRO3.Visible = False
            qtdFiltroVazio += 1
        Else
            lblFILTRO3.Top -= (qtdFiltroVazio * 27)
            cboFILTRO3.Top -= (qtdFiltroVazio * 27)
        End If

        lblFILTRO4.Text = DLLSessao.LerConfig("Nome_Filtro4")
        If (lblFILTRO4.Text = "") Then
            cboFILTRO4.Visible = False
            qtdFiltroVazio += 1
        Else
            lblFILTRO4.Top -= (qtdFiltroVazio * 27)
            cboFILTRO4.Top -= (qtdFiltroVazio * 27)
        End If

        lblFILTRO5.Text = DLLSessao.LerConfig("Nome_Filtro5")
        If (lblFILTRO5.Text = "") Then
            cboFILTRO5.Visible = False
            qtdFiltroVazio += 1
        Else
            lblFILTRO5.Top -= (qtdFiltroVazio * 27)
            cboFILTRO5.Top -= (qtdFiltroVazio * 27)
        End If

        ' The panel and the form shrink by the total space freed, 27 pixels per hidden filter.
        Panel1.Height -= (qtdFiltroVazio * 27)
        Me.Height -= (qtdFiltroVazio * 27)


    End Sub

    ''' <summary>
    ''' Each list gets an extra row with ID 0 for "all". The text typed before the refill is kept
    ''' and reselected when possible.
    ''' </summary>
    Private Sub Enche_combos()
        Dim objCon As New Consultas(DLLSessao)
        Dim tabela As New DataTable
        Dim obj As New Usuarios(DLLSessao)

        ' A non-empty restriction string is placed after "where id in" in the SQL, so it has to be
        ' a complete parenthesised list, which limits the equipment to the user's allowed IDs.
        Dim objSql As String = obj.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)
        If objSql <> "" Then
            objSql = " where id in " & objSql
        End If
        ' The current text is saved because binding a new DataSource replaces the selection.
        Dim txt As String = cboEQUIPAMENTO.Text
        tabela = objCon.RetornaTabela("SELECT ID, DESCRICAO, DESCRICAO as c FROM EQUIPAMENTOS" & objSql & " ORDER BY DESCRICAO", 0, False)
        tabela.Rows.Add(0, "Todos", "")
        tabela.DefaultView.Sort = "c"
        cboEQUIPAMENTO.DataSource = tabela
        cboEQUIPAMENTO.DisplayMember = "DESCRICAO"
        cboEQUIPAMENTO.ValueMember = "ID"
        If txt.Trim <> "" Then
            ' If the saved text no longer matches an item, FindStringExact gives -1 and the combo
            ' is left with no selection.
            cboEQUIPAMENTO.SelectedIndex = cboEQUIPAMENTO.FindStringExact(txt)
        Else
            cboEQUIPAMENTO.SelectedIndex = 0
        End If

        objSql = obj.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        If objSql <> "" Then
            objSql = " where id in " & objSql
        End If
        txt = cboCLASSIF.Text
        tabela = objCon.RetornaTabela("SELECT ID, DESCRICAO, descricao as c FROM classificacoes" & objSql & " ORDER BY DESCRICAO", 0, False)
        tabela.Rows.Add(0, "Todas", "")
        tabela.DefaultView.Sort = "c"
        cboCLASSIF.DataSource = tabela
        cboCLASSIF.DisplayMember = "DESCRICAO"
        cboCLASSIF.ValueMember = "ID"
        If txt.Trim <> "" Then
            cboCLASSIF.SelectedIndex = cboCLASSIF.FindStringExact(txt)
        Else
            cboCLASSIF.SelectedIndex = 0
        End If

        objSql = obj.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
        If objSql <> "" Then
            objSql = " where id in " & objSql
        End If
        txt = cboEMPRESA.Text
        tabela = objCon.RetornaTabela("SELECT ID, NOME, nome as c FROM empresas" & objSql & " ORDER BY NOME", 0, False)
        tabela.Rows.Add(0, "Todas", "")
        tabela.DefaultView.Sort = "c"
        cboEMPRESA.DataSource = tabela
        cboEMPRESA.DisplayMember = "NOME"
        cboEMPRESA.ValueMember = "ID"
        If txt.Trim <> "" Then
            cboEMPRESA.SelectedIndex = cboEMPRESA.FindStringExact(txt)
        Else
            cboEMPRESA.SelectedIndex = 0
        End If

        ' The order of these two items is the index that MontaRelatorio switches on for both the
        ' query and the layout.
        cboTIPO.DataSource = New Object() {"Acessos por Dia e Classificação", "Horário de Maior Movimento"}
        cboTIPO.SelectedIndex = 0

        If lblFILTRO1.Text <> "" Then
            With cboFILTRO1
                txt = .Text
                tabela = objCon.RetornaTabela("select id, descricao from filtro1 order by descricao", 0, False)
                Dim c As DataRow = tabela.NewRow()
                c("id") = 0
                c("descricao") = "Todos"
                tabela.Rows.InsertAt(c, 0)
                .DataSource = tabela
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(txt)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO2.Text <> "" Then
            With cboFILTRO2
                txt = .Text
                tabela = objCon.RetornaTabela("select id, descricao from filtro2 order by descricao", 0, False)
                Dim c As DataRow = tabela.NewRow()
                c("id") = 0
                c("descricao") = "Todos"
                tabela.Rows.InsertAt(c, 0)
                .DataSource = tabela
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(txt)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO3.Text <> "" Then
            With cboFILTRO3
                txt = .Text
                tabela = objCon.RetornaTabela("select id, descricao from filtro3 order by descricao", 0, False)
                Dim c As DataRow = tabela.NewRow()
                c("id") = 0
                c("descricao") = "Todos"
                tabela.Rows.InsertAt(c, 0)
                .DataSource = tabela
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(txt)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO4.Text <> "" Then
            With cboFILTRO4
                txt = .Text
                tabela = objCon.RetornaTabela("select id, descricao from filtro4 order by descricao", 0, False)
                Dim c As DataRow = tabela.NewRow()
                c("id") = 0
                c("descricao") = "Todos"
                tabela.Rows.InsertAt(c, 0)
                .DataSource = tabela
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(txt)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO5.Text <> "" Then
            With cboFILTRO5
                txt = .Text
                tabela = objCon.RetornaTabela("select id, descricao from filtro5 order by descricao", 0, False)
                Dim c As DataRow = tabela.NewRow()
                c("id") = 0
                c("descricao") = "Todos"
                tabela.Rows.InsertAt(c, 0)
                .DataSource = tabela
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(txt)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each time the form is activated, focus returns to the start date, including when the user
    ''' comes back from the report window.
    ''' </summary>
    Private Sub frmESTATISTICAS_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        mskDATA_INI.Focus()
    End Sub
    ''' <summary>
    ''' The order matters: Ajusta_Tela sets the filter labels that Enche_combos reads to decide
    ''' which filter lists to load.
    ''' </summary>
    Private Sub frmESTATISTICAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        Ajusta_Tela()
        Enche_combos()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The shared calendar opens over the start-date button and shows the current start date when
    ''' it parses. The "ini" tag tells mc_DateSelected which field to fill.
    ''' </summary>
    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        mc.BringToFront()
        mc.Left = btnDATA_INI.Left
        mc.Top = btnDATA_INI.Top

        If IsDate(mskDATA_INI.Text) Then mc.SetDate(CDate(mskDATA_INI.Text))

        mc.Visible = True
        mc.Tag = "ini"
    End Sub

    ''' <summary>
    ''' The calendar uses the end button's vertical position but a fixed horizontal one. The "fim"
    ''' tag routes the chosen date to the end field.
    ''' </summary>
    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        mc.BringToFront()
        mc.Left = 210
        mc.Top = btnDATA_FIM.Top

        If IsDate(mskDATA_FIM.Text) Then mc.SetDate(CDate(mskDATA_FIM.Text))

        mc.Visible = True
        mc.Tag = "fim"
    End Sub

    ''' <summary>
    ''' The chosen date is written as dd/MM/yyyy into whichever field the Tag names, then the
    ''' calendar is hidden. The calendar is shown only by the two buttons, which set Tag first.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Dim origem As String = mc.Tag.ToString

        If origem = "ini" Then
            mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        ElseIf origem = "fim" Then
            mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End If

        mc.Visible = False
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub


End Class
