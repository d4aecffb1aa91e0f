' Loads one person's access records for a chosen period into the frmACESSOPESSOAL grid and fills
' the form's filter controls. Enche_combos binds the company, classification, equipment, type,
' direction, peripheral, optional filter and function lists, restoring each previous choice by its
' text, then binds cboNOME to dtPESSOAS. Carrega_dados checks the person and the date range, joins
' the checked equipment into a list and passes it with the other filters to
' Relatorios.DtAcessosPessoal. It binds the result to dgvGRADE, then PintarCelulas marks and
' counts denied rows and AtivarDados enables the print, export and link controls. ConsisteFiltros
' separately checks the optional time window.
Imports System.Text
Imports Galnelia.Academia
Imports Galnelia.Comum

Partial Public Class frmACESSOPESSOAL
    Inherits System.Windows.Forms.Form

#Region "Edição/Inclusão/Exclusão"


    ''' <summary>
    ''' Silencioso suppresses every message box and focus change, so the load can run without user
    ''' interaction. An invalid person clears the fields even in silent mode, but an invalid date
    ''' only exits, which leaves the previous grid contents in place.
    ''' </summary>
    Private Sub Carrega_dados(Optional ByVal Silencioso As Boolean = False)

        Dim intCtr As Int32

        Dim dt As DataTable

        Dim objRelatorio As New Relatorios(DLLSessao)

        If cboNOME.SelectedIndex = -1 Then
            If Not Silencioso Then
                MsgBox("Selecione uma pessoa corretamente", MsgBoxStyle.Critical)
            End If
            LimpaCampos()
            Exit Sub
        End If

        ' IsDate fails on a mask that still holds placeholder characters, so a partly typed date
        ' stops the load here.
        If Not IsDate(mskDATA_INI.Text) Then
            If Not Silencioso Then
                MsgBox("Você deve informar a data de início corretamente", MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
            End If
            Exit Sub
        End If

        If Not IsDate(mskDATA_FIM.Text) Then
            If Not Silencioso Then
                MsgBox("Você deve informar a data final corretamente", MsgBoxStyle.Exclamation)
                mskDATA_FIM.Focus()
            End If
            Exit Sub
        End If

        ' Only a start strictly after the end is rejected, so equal dates give a valid single-day
        ' range.
        If CType(mskDATA_INI.Text, Date) > CType(mskDATA_FIM.Text, Date) Then
            If Not Silencioso Then
                MsgBox("A data inicial deve ser menor que a data final", MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
            End If
            Exit Sub
        End If

        ' Selecting each checked item is how its SelectedValue is read, so after the loop the
        ' list's selection is the last checked item. For example, checked ids 3 and 7 give "3, 7,
        ' ", and the trimming step below turns this into "3, 7". With nothing checked the text
        ' stays empty.
        Dim strEquipamentos As New StringBuilder
        For intCtr = 0 To lstEQUIPAMENTOS.Items.Count - 1
            If lstEQUIPAMENTOS.GetItemChecked(intCtr) Then
                lstEQUIPAMENTOS.SelectedIndex = intCtr
                strEquipamentos.Append(lstEQUIPAMENTOS.SelectedValue)
                strEquipamentos.Append(", ")
            End If
        Next

        ' The guard keeps Remove from getting a negative start index when nothing was checked;
        ' otherwise it drops the trailing ", ".
        If strEquipamentos.Length <> 0 Then
            strEquipamentos.Remove(strEquipamentos.Length - 2, 2)
        End If

        Dim stuRel As Relatorios.stuRELATORIO = objRelatorio.DtAcessosPessoal _
                            (
                                CType(mskDATA_INI.Text, Date),
                                CType(mskDATA_FIM.Text, Date),
                                cboNOME.SelectedValue,
                                mskHORA_INI.Text,
                                mskHORA_FIM.Text,
                                cboTIPO.SelectedIndex,
                                cboSENTIDO.SelectedIndex,
                                strEquipamentos.ToString,
                                False,
                                Nothing,
                                Nothing,
                                Nothing,
                                Nothing,
                                Nothing,
                                Nothing,
                                Nothing,
                                cboFUNCAO.SelectedValue,
                                chkPRIMEIRO_ULTIMO.Checked,
                                cboPERIFERICO.SelectedValue,
                                False
                            )

        dt = stuRel.DT

        With dgvGRADE
            .DataSource = dt

            ' pnlVAZIO is the empty-result indicator, shown only when the bound table has no rows.
            If .Rows.Count = 0 Then
                pnlVAZIO.Visible = True
            Else
                pnlVAZIO.Visible = False
            End If

            'Personalizando o grid
            .Columns(0).Visible = False

            ' Columns are addressed by position, so this layout assumes the returned table keeps a
            ' fixed column order with at least nine columns; column 7 keeps its default header.
            .Columns(1).HeaderText = "Data"
            .Columns(1).Width = 90

            .Columns(2).Visible = False

            .Columns(3).HeaderText = "Equipamento"
            .Columns(3).Width = 180

            .Columns(4).Visible = False

            .Columns(5).Visible = False

            .Columns(6).HeaderText = "Descrição"
            .Columns(6).Width = 190

            .Columns(8).HeaderText = "Hora"
            .Columns(8).Width = 80
            ' Display position 2 sits right after Data, because position 0 is a hidden column. So
            ' Hora is shown second, ahead of Equipamento.
            .Columns(8).DisplayIndex = 2

            ' These names must exist in the returned table, because the name indexer gives no
            ' column for an unknown name and the property access then fails.
            .Columns("pessoa_id").Visible = False
            .Columns("empresa_id").Visible = False
            .Columns("duracao").Visible = False

        End With


        ' The total counts table rows, including denied ones; the denied share is counted
        ' separately by PintarCelulas.
        lblTOTAL.Text = dt.Rows.Count.ToString
        ' Must run after the DataSource is set, since PintarCelulas walks the grid rows rather
        ' than the table.
        Call PintarCelulas()

        ' Print, export and links are enabled only after a load gets this far, so the early exits
        ' above never enable them.
        AtivarDados(True)

        MsgTestaSistemaRegistrado()

        ' Stores the period as the two mask texts joined by ";". Any exception while saving is
        ' caught and ignored, so a settings failure does not undo the loaded grid.
        Try
            My.Settings.UltimoPeriodoAcessoPessoal = Me.mskDATA_INI.Text & ";" & Me.mskDATA_FIM.Text
            My.Settings.Save()
        Catch ex As Exception

        End Try


    End Sub

#End Region

#Region "Rotinas"

    ''' <summary>
    ''' A single flag switches both buttons and all five links together, so they are always enabled
    ''' or disabled as a group.
    ''' </summary>
    Private Sub AtivarDados(ByVal acao As Boolean)

        'Botões
        Me.btnIMPRIMIR.Enabled = acao
        Me.btnEXPORTAR.Enabled = acao

        'Links
        Me.lnkCONSULTA_CADASTRO.Enabled = acao
        Me.lnkCONSULTAR_IMAGENS.Enabled = acao
        Me.lnkINCLUIR.Enabled = acao
        Me.lnkALTERAR.Enabled = acao
        Me.lnkEXCLUIR.Enabled = acao

    End Sub

    ''' <summary>
    ''' A row whose "negado" cell converts to True has every cell's text turned red. The count goes
    ''' to lblNEGADOS, so 5 rows with 2 denied show "2" beside a total of 5.
    ''' </summary>
    Private Sub PintarCelulas()

        Dim i As Integer
        Dim intCTR As Integer
        Dim intNEGADOS As Integer

        With dgvGRADE
            For i = 0 To .Rows.Count - 1
                If .Rows(i).Cells("negado").Value Then
                    intNEGADOS += 1
                    For intCTR = 0 To .Columns.Count - 1
                        .Rows(i).Cells(intCTR).Style.ForeColor = Color.Red
                    Next
                End If
            Next
        End With
        lblNEGADOS.Text = intNEGADOS

    End Sub

    ''' <summary>
    ''' Each combo saves its current text before rebinding and reselects it with FindStringExact, so
    ''' calling this again keeps the user's choices. With no previous text, index 0 is chosen.
    ''' </summary>
    Private Sub Enche_combos()

        Dim strTEXTO As String
        Dim i As Integer
        Dim dt As DataTable
        Dim dr As DataRow

        Dim objConsultas As New Consultas(DLLSessao)
        Dim objUsuarios As New Usuarios(DLLSessao)

        ' The returned text is placed directly after "where id in", so it has to be a complete SQL
        ' list; an empty string means no restriction.
        Dim strFiltroEmpresas As String = objUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
        If strFiltroEmpresas <> "" Then
            strFiltroEmpresas = " where id in " & strFiltroEmpresas
        End If

        dt = objConsultas.RetornaTabela("Select id, nome, nome as c from empresas" & strFiltroEmpresas & " order by nome", 0, False)
        ' The copy column c exists only for sorting. The added "Todas" row (id 0) has c = "", and
        ' an empty string sorts before any name, so "Todas" comes first in the view.
        dt.Rows.Add(0, "Todas", "")
        dt.DefaultView.Sort = "c"

        With cboEMPRESA
            strTEXTO = .Text
            .DataSource = dt
            .DisplayMember = "nome"
            .ValueMember = "id"
            ' If the saved text is no longer in the list, FindStringExact returns -1 and the combo
            ' is left with no selection; the filter combos further down fall back to index 0
            ' instead.
            If Trim(strTEXTO).Length <> 0 Then
                .SelectedIndex = .FindStringExact(strTEXTO)
            Else
                .SelectedIndex = 0
            End If
        End With

        Dim strFiltroClassifi As String = objUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        If strFiltroClassifi <> "" Then
            strFiltroClassifi = " where id in " & strFiltroClassifi
        End If

        With cboCLASSIF
            strTEXTO = .Text
            dt = objConsultas.RetornaTabela("Select id, descricao, descricao as c from classificacoes" & strFiltroClassifi & " order by descricao", 0, False)
            dt.Rows.Add(0, "Todas", "")
            dt.DefaultView.Sort = "c"
            .DataSource = dt
            .DisplayMember = "descricao"
            .ValueMember = "id"
            If Trim(strTEXTO).Length <> 0 Then
                .SelectedIndex = .FindStringExact(strTEXTO)
            Else
                .SelectedIndex = 0
            End If
        End With

        ' Equipamentos

        Dim strFiltroEquipamentos As String = objUsuarios.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)
        If strFiltroEquipamentos <> "" Then
            strFiltroEquipamentos = " where id in " & strFiltroEquipamentos
        End If

        ' Checked ids are saved as ",3,,7," with commas on both sides, so the Contains(",3,") test
        ' after rebinding matches id 3 but not 13 or 31. Items whose ids are still present are
        ' checked again.
        With lstEQUIPAMENTOS
            Dim strEquipamentos As New StringBuilder
            For i = 0 To .Items.Count - 1
                If .GetItemChecked(i) Then
                    .SelectedIndex = i
                    strEquipamentos.Append(",")
                    strEquipamentos.Append(.SelectedValue)
                    strEquipamentos.Append(",")
                End If
            Next
            strTEXTO = strEquipamentos.ToString
            dt = objConsultas.RetornaTabela("SELECT ID, DESCRICAO FROM EQUIPAMENTOS" & strFiltroEquipamentos & " ORDER BY DESCRICAO", 0, False)
            .DataSource = dt
            .DisplayMember = "descricao"
            .ValueMember = "id"
            For i = 0 To .Items.Count - 1
                .SelectedIndex = i
                If strTEXTO.Contains("," & CStr(.SelectedValue) & ",") Then
                    lstEQUIPAMENTOS.SetItemChecked(i, True)
                End If
            Next
        End With

        ' cboEQUIPAMENTO is bound to the same DataTable instance that was just given to
        ' lstEQUIPAMENTOS.
        With cboEQUIPAMENTO
            .DataSource = dt
            .DisplayMember = "descricao"
            .ValueMember = "id"
        End With

        With cboTIPO
            strTEXTO = .Text
            .DataSource = New String() {"Todos", "Bloqueados", "Liberados"}
            If Trim(strTEXTO).Length <> 0 Then
                .SelectedIndex = .FindStringExact(strTEXTO)
            Else
                .SelectedIndex = 0
            End If
        End With

        With cboSENTIDO
            strTEXTO = .Text
            .DataSource = New String() {"Todos", "Entradas", "Saídas", "Registros"}
            If Trim(strTEXTO).Length <> 0 Then
                .SelectedIndex = .FindStringExact(strTEXTO)
            Else
                .SelectedIndex = 0
            End If
        End With


        ' Unlike the other lists, this one is not restored, so rebinding resets its selection.
        cboREG_SENTIDO.DataSource = New String() {"Registro", "Entrada", "Saída"}

        ' Built in memory, with the TiposPerifericos values cast to Byte as ids. The texts go
        ' through TraduzPalavra, so restoring by text only works while the language is unchanged.
        ' "Não informado" is wrapped in parentheses.
        With cboPERIFERICO

            strTEXTO = .Text
            Dim dtPERIFERICOS As New DataTable
            dtPERIFERICOS.Columns.Add("id", GetType(Byte))
            dtPERIFERICOS.Columns.Add("descricao", GetType(String))

            dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Todos), DLLSessao.TraduzPalavra("Todos", False, False))
            dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.NaoInformado), "(" & DLLSessao.TraduzPalavra("Não informado", False, False) & ")")
            dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Teclado), DLLSessao.TraduzPalavra("Teclado", False, False))
            dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Barras), DLLSessao.TraduzPalavra("Barras", False, False))
            dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Proximidade), DLLSessao.TraduzPalavra("Proximidade", False, False))
            dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Mifare), DLLSessao.TraduzPalavra("Mifare", False, False))
            dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Biometria), DLLSessao.TraduzPalavra("Biometria", False, False))
            dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Outros), DLLSessao.TraduzPalavra("Outros", False, False))

            .DataSource = dtPERIFERICOS
            .DisplayMember = "descricao"
            .ValueMember = "id"
            If Trim(strTEXTO).Length <> 0 Then
                .SelectedIndex = .FindStringExact(strTEXTO)
            Else
                .SelectedIndex = 0
            End If
        End With

        If lblFILTRO1.Text <> "" Then
            With cboFILTRO1
                strTEXTO = .Text
                dt = objConsultas.RetornaTabela("select id, descricao from filtro1 order by descricao", 0, False)
                dr = dt.NewRow
                dr.Item("id") = 0
                dr.Item("descricao") = "Todos"
                dt.Rows.InsertAt(dr, 0)
                .DataSource = dt
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(strTEXTO)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO2.Text <> "" Then
            With cboFILTRO2
                strTEXTO = .Text
                dt = objConsultas.RetornaTabela("select id, descricao from filtro2 order by descricao", 0, False)
                dr = dt.NewRow
                dr.Item("id") = 0
                dr.Item("descricao") = "Todos"
                dt.Rows.InsertAt(dr, 0)
                .DataSource = dt
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(strTEXTO)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO3.Text <> "" Then
            With cboFILTRO3
                strTEXTO = .Text
                dt = objConsultas.RetornaTabela("select id, descricao from filtro3 order by descricao", 0, False)
                dr = dt.NewRow
                dr.Item("id") = 0
                dr.Item("descricao") = "Todos"
                dt.Rows.InsertAt(dr, 0)
                .DataSource = dt
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(strTEXTO)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO4.Text <> "" Then

            With cboFILTRO4
                strTEXTO = .Text
                dt = objConsultas.RetornaTabela("select id, descricao from filtro4 order by descricao", 0, False)
                dr = dt.NewRow
                dr.Item("id") = 0
                dr.Item("descricao") = "Todos"
                dt.Rows.InsertAt(dr, 0)
                .DataSource = dt
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(strTEXTO)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With
        End If

        If lblFILTRO5.Text <> "" Then

            With cboFILTRO5
                strTEXTO = .Text
                dt = objConsultas.RetornaTabela("select id, descricao from filtro5 order by descricao", 0, False)
                dr = dt.NewRow
                dr.Item("id") = 0
                dr.Item("descricao") = "Todos"
                dt.Rows.InsertAt(dr, 0)
                .DataSource = dt
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(strTEXTO)
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With

        End If

        ' The SQL joins code and description, so items read "code - description" ordered by code,
        ' with "Todas" (id 0) inserted on top.
        With cboFUNCAO
            strTEXTO = .Text
            dt = objConsultas.RetornaTabela("select id, codigo + ' - ' + descricao as descricao from equipamentos_funcoes order by codigo", 0, False)
            dr = dt.NewRow()
            dr.Item("id") = 0
            dr.Item("descricao") = "Todas"
            dt.Rows.InsertAt(dr, 0)
            .DataSource = dt
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = .FindStringExact(strTEXTO)
            If .SelectedIndex = -1 Then .SelectedIndex = 0
        End With

        ' The person list is bound last, after all filter controls are ready.
        Call PreparaComboPessoas()

    End Sub

    ''' <summary>
    ''' Binds the form-level dtPESSOAS; its "id" column is the value that Carrega_dados and the
    ''' cadastro link both read.
    ''' </summary>
    Private Sub PreparaComboPessoas()

        With Me.cboNOME
            .DataSource = dtPESSOAS
            .ValueMember = "id"
            .DisplayMember = "nome"
        End With

    End Sub

#End Region

#Region "Links e Botões"

    ''' <summary>
    ''' Does nothing without a selected person. Otherwise it opens the person form first and then
    ''' loads the selected id into it.
    ''' </summary>
    Private Sub lnkCONSULTA_CADASTRO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCONSULTA_CADASTRO.LinkClicked

        If cboNOME.SelectedIndex = -1 Then Exit Sub
        Abre_Form(frmPESSOA_DADOS)
        frmPESSOA_DADOS.Carrega_dados(CType(cboNOME.SelectedValue, Int32))

    End Sub

    ''' <summary>
    ''' Only hides the filter panel; the filter values and the grid stay as they are.
    ''' </summary>
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click

        pnlFILTROS.Visible = False

    End Sub

#End Region

#Region "Funções"

    ''' <summary>
    ''' The time check runs only when at least one mask differs from the empty "__:__:__" pattern.
    ''' Once either is filled, both must be valid and the start must not be after the end. For
    ''' example, "08:00:00" with an empty end fails the second check and returns False. An ordering
    ''' error focuses the end field.
    ''' </summary>
    Private Function ConsisteFiltros() As Boolean

        If mskHORA_INI.Text <> "__:__:__" Or mskHORA_FIM.Text <> "__:__:__" Then
            If Not IsDate(mskHORA_INI.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha a Hora Inicial corretamente", False, False), MsgBoxStyle.Exclamation)
                mskHORA_INI.Focus()
                Return False
            End If
            If Not IsDate(mskHORA_FIM.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha a Hora Final corretamente", False, False), MsgBoxStyle.Exclamation)
                mskHORA_FIM.Focus()
                Return False
            End If
            If CDate(mskHORA_INI.Text) > CDate(mskHORA_FIM.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("A Hora Inicial deve ser menor que a Hora Final", False, False), MsgBoxStyle.Exclamation)
                mskHORA_FIM.Focus()
                Return False
            End If
        End If

        Return True

    End Function

#End Region

End Class
