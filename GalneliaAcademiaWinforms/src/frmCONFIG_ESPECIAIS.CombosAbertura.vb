' Builds and runs a special-settings dialog. On load it stacks every option panel at one spot,
' translates the screen, and scans the equipment table to set the brand flags tem_henry7x,
' tem_ihm, tem_trix and tem_anviz. It then calls EncheCombos, which reads those flags, so the scan
' must come first. EncheCombos binds every list and combo to fixed tables or database queries,
' narrowed by the current user's restrictions. Concluir validates, saves, closes and asks the main
' form to recheck its options; Cancelar only closes.
Imports Galnelia.Comum
Imports System.Text
Partial Public Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    Private Sub EncheCombos()

        ' Section codes are fixed, not positional. When an optional section is left out, the codes
        ' skip, e.g. without Henry 7x the list runs 2 then 4. So a section must be identified by
        ' its "codigo" value, never by its list index.
        Dim objTipos As New DataTable
        With objTipos
            .Columns.Add("codigo", GetType(Int32))
            .Columns.Add("nome", GetType(String))
            .Rows.Add({0, "Gerais"})
            .Rows.Add({1, "Caminhos"})
            .Rows.Add({2, "Servidor Online"})
            If tem_henry7x Then .Rows.Add({3, "Henry 7x"})
            .Rows.Add({4, "Filtros de Pessoas"})
            .Rows.Add({5, "Sistemas DVR/NVR"})
            .Rows.Add({6, "Emails"})
            .Rows.Add({7, "Padrões de cadastro"})
            .Rows.Add({8, "Gerenciador de Tarefas"})
            .Rows.Add({9, "Servidor SMS"})
            .Rows.Add({10, "Telas de pessoas"})
            .Rows.Add({11, "Renomear campos"})
            If tem_ihm Then .Rows.Add({12, "Tecnibra"})
            If tem_trix Then .Rows.Add({13, "Trix"})
            .Rows.Add({14, "Visualizador de Acessos"})
            ' The training-sheet section is added only when UsaMiniAcesso is False.
            If UsaMiniAcesso = False Then .Rows.Add({15, "Ficha de Treino"})
            .Rows.Add({16, "Biometria Galnelia"})
            If tem_anviz Then
                Dim usarBioIT As Boolean
                ' TryParse leaves usarBioIT False when the setting is missing or not a valid
                ' Boolean, so the section falls back to the "Anviz" label. Code 17 is the same
                ' either way.
                Boolean.TryParse(DLLSessao.LerConfig("USAR_BIOIT"), usarBioIT)
                If usarBioIT Then
                    .Rows.Add({17, "BioIT"})
                Else
                    .Rows.Add({17, "Anviz"})
                End If
            End If
        End With

        With Me.lstOPCOES
            ' Tag holds "at" only while DataSource and the member names are assigned. It is
            ' cleared before the explicit selection below, so selection changes raised during
            ' binding can be told apart from the later ones.
            Me.lstOPCOES.Tag = "at"
            .DataSource = objTipos
            .ValueMember = "codigo"
            .DisplayMember = "nome"
            Me.lstOPCOES.Tag = Nothing
            .SelectedIndex = 0
            ' The handler is called directly so the first section is applied even if setting
            ' SelectedIndex to 0 raised no change event because binding had already selected it.
            Call Me.lstOPCOES_SelectedIndexChanged(Nothing, Nothing)
        End With

        ' The untranslated key is the bound value and the translated text is what the user sees,
        ' so saved settings stay language-independent.
        Dim objTiposMSG As New DataTable
        With objTiposMSG
            .Columns.Add("nome", GetType(String))
            .Columns.Add("valor", GetType(String))
            .Rows.Add({"MSG_Acesso_Limit", DLLSessao.TraduzPalavra("Acesso limitado")})
            .Rows.Add({"MSG_Acesso_Restr", DLLSessao.TraduzPalavra("Acesso restrito")})
            .Rows.Add({"MSG_Aguardar_Rev", DLLSessao.TraduzPalavra("Aguardar revista")})
            .Rows.Add({"MSG_Amb_Lotado", DLLSessao.TraduzPalavra("Ambiente lotado")})
            .Rows.Add({"MSG_Entrada_Neg", DLLSessao.TraduzPalavra("Entrada negada")})
            .Rows.Add({"MSG_Equip_N_Existe", DLLSessao.TraduzPalavra("Equipamento não existe")})
            .Rows.Add({"MSG_Fora_Rota", DLLSessao.TraduzPalavra("Fora da rota")})
            .Rows.Add({"MSG_Fora_Validade", DLLSessao.TraduzPalavra("Fora da validade")})
            .Rows.Add({"MSG_Fora_Horario", DLLSessao.TraduzPalavra("Fora do horário")})
            .Rows.Add({"MSG_Liberado", DLLSessao.TraduzPalavra("Liberado")})
            .Rows.Add({"MSG_N_Prov_Bloq", DLLSessao.TraduzPalavra("Nº Provisório bloqueado")})
            .Rows.Add({"MSG_Nao_encontrado", DLLSessao.TraduzPalavra("Não encontrado")})
            .Rows.Add({"MSG_Pessoa_Bloq", DLLSessao.TraduzPalavra("Pessoa bloqueada")})
            .Rows.Add({"MSG_Saida_Neg", DLLSessao.TraduzPalavra("Saída negada")})
            .Rows.Add({"MSG_Saldo_Indisp", DLLSessao.TraduzPalavra("Saldo indisponível")})
            .Rows.Add({"MSG_Senha_Incorreta", DLLSessao.TraduzPalavra("Senha incorreta")})
            .Rows.Add({"MSG_Consultar_Finan", DLLSessao.TraduzPalavra("Consultar Financeiro")})
            .Rows.Add({"MSG_Pessoa_Deslig", DLLSessao.TraduzPalavra("Pessoa desligada")})
            .Rows.Add({"MSG_Feliz_Aniver", DLLSessao.TraduzPalavra("Feliz aniversário")})
        End With

        With cboTIPO_MSG
            .DataSource = objTiposMSG
            .ValueMember = "nome"
            .DisplayMember = "valor"
            .SelectedIndex = 0
        End With

        Dim objCon As New Consultas(DLLSessao)
        Dim objSql As New Text.StringBuilder
        Dim objUsu As New Usuarios(DLLSessao)
        Dim restricoes As String = ""

        With cboCLASSIF
            ' The text shown before rebinding is kept and restored by exact match afterwards. If
            ' no item matches, the old text is written back into the box.
            Dim vText As String = .Text
            Dim exato As Boolean = False

            objSql.Append("SELECT ID, DESCRICAO FROM classificacoes")

            ' An empty string means no restriction. Otherwise the result is appended verbatim
            ' after "id in", so it must already be a complete parenthesised list.
            restricoes = objUsu.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
            If restricoes <> "" Then
                If objSql.ToString.ToLower.Contains("where") Then
                    objSql.Append(" and id in ")
                Else
                    objSql.Append(" where id in ")
                End If
                objSql.Append(restricoes)
            End If

            objSql.Append(" ORDER BY DESCRICAO")

            .DataSource = objCon.RetornaTabela(objSql.ToString)
            .DisplayMember = "DESCRICAO"
            .ValueMember = "ID"

            'Define a classificação que estava selecionada
            If exato = False Then
                .SelectedIndex = .FindStringExact(vText)
                If .SelectedIndex = -1 Then .Text = vText
            End If
        End With

        With cboEMPRESA
            Dim oldText As String = .Text

            ' The same StringBuilder is reused for each query, so it is emptied first.
            objSql.Remove(0, objSql.Length)
            objSql.Append("SELECT ID, NOME FROM empresas")

            restricoes = objUsu.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
            If restricoes <> "" Then
                objSql.Append(" where id in ")
                objSql.Append(restricoes)
            End If

            objSql.Append(" ORDER BY NOME")

            .DataSource = objCon.RetornaTabela(objSql.ToString)
            .DisplayMember = "NOME"
            .ValueMember = "ID"

            .SelectedIndex = Me.cboEMPRESA.FindStringExact(oldText)
            If .SelectedIndex = -1 Then
                .Text = oldText
            End If
        End With

        With cboESTADO
            Dim vText As String = .Text
            .BeginUpdate()
            .Items.Clear()
            .Items.Add("Ativo")
            .Items.Add("Bloqueado")
            .Items.Add("Livre")
            .Items.Add("Desligado")
            .EndUpdate()
            ' These states are fixed. If the previous text is not one of them, the index stays at
            ' -1, and unlike the other combos no text is restored.
            .SelectedIndex = .FindStringExact(vText)
        End With

        With cboHORARIO
            Dim vText As String = .Text
            Dim objTab As DataTable
            Dim objNovo As DataRow

            ' Ids 1 and 2 are excluded from the query. A synthetic row with id 1 is then inserted
            ' at the top, so choosing "<Por Nível de Acesso>" yields value 1.
            objTab = objCon.RetornaTabela("SELECT ID, nome FROM horarios where id > 2 ORDER BY nome")

            objNovo = objTab.NewRow
            ' DataTable column lookup ignores case when there is no ambiguity, so "id" and "nome"
            ' reach the ID and nome columns returned by the query.
            objNovo("id") = 1
            objNovo("nome") = "<Por Nível de Acesso>"

            objTab.Rows.InsertAt(objNovo, 0)

            .DataSource = objTab
            .DisplayMember = "NOME"
            .ValueMember = "ID"
            .SelectedIndex = .FindStringExact(vText)
            If .SelectedIndex = -1 Then
                .Text = vText
            End If
        End With

        With cboNIVEL
            Dim vText As String = .Text

            ' Level id 1 is left out of the choices.
            .DataSource = objCon.RetornaTabela("SELECT ID, descricao FROM niveis where id <> 1 ORDER BY descricao")
            .DisplayMember = "descricao"
            .ValueMember = "ID"

            .SelectedIndex = .FindStringExact(vText)
            If .SelectedIndex = -1 Then .Text = vText
        End With

        With cboEQUIPAMENTOS
            objSql.Remove(0, objSql.Length)
            objSql.Append("SELECT ID, descricao FROM EQUIPAMENTOS")
            objSql.Append(" ORDER BY descricao")
            .DataSource = objCon.RetornaTabela(objSql.ToString)
            .DisplayMember = "descricao"
            .ValueMember = "ID"
            ' The equipment combo starts with no selection.
            Me.cboEQUIPAMENTOS.SelectedIndex = -1
        End With

        ' Unlike cboCLASSIF, this combo lists every classification, without the user's
        ' restrictions.
        Me.cboCLASSIFICACAO_INCLUIR.DataSource = objCon.RetornaTabela("select id, descricao from classificacoes order by descricao")
        Me.cboCLASSIFICACAO_INCLUIR.DisplayMember = "descricao"
        Me.cboCLASSIFICACAO_INCLUIR.ValueMember = "id"

        objSql.Length = 0
        ' Builds the filter suffix. With restrictions "(3,5)" it becomes " where id in (3,5) and
        ' on_line = 1 ". With none it becomes " where on_line = 1 ". Either way, only online
        ' equipment is listed.
        restricoes = objUsu.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)
        If restricoes <> "" Then
            objSql.Append(" where id in ")
            objSql.Append(restricoes)
        Else
            objSql.Length = 0
        End If
        If objSql.Length = 0 Then
            objSql.Append(" where on_line = 1 ")
        Else
            objSql.Append(" and on_line = 1 ")
        End If

        ' Each entry shows the equipment code and description joined with " - " and sorted by
        ' code, while the bound value stays the id.
        Me.lstFICHA_EQUIPAMENTOS.DataSource = objCon.RetornaTabela("select id, codigo + ' - ' + descricao as descricao from equipamentos" & objSql.ToString & " order by codigo")
        Me.lstFICHA_EQUIPAMENTOS.DisplayMember = "descricao"
        Me.lstFICHA_EQUIPAMENTOS.ValueMember = "id"

        ' Items are added without clearing first, so a second run of EncheCombos on the same form
        ' would duplicate these entries. In this code it is called only from Load.
        With Me.cboFICHA_IMPRESSAOACESSO.Items
            .Add(DLLSessao.TraduzPalavra("A cada acesso"))
            .Add(DLLSessao.TraduzPalavra("Somente 1º acesso do dia"))
        End With
        Me.cboFICHA_IMPRESSAOACESSO.SelectedIndex = 0
        With Me.cboFICHA_SENTIDO.Items
            .Add(DLLSessao.TraduzPalavra("Entrada"))
            .Add(DLLSessao.TraduzPalavra("Saída"))
            .Add(DLLSessao.TraduzPalavra("Todos"))
        End With
        Me.cboFICHA_SENTIDO.SelectedIndex = 0

        With Me.cboFICHA_TIPOIMPRESSAO.Items
            .Add(DLLSessao.TraduzPalavra("Convencional"))
            .Add(DLLSessao.TraduzPalavra("Matricial"))
        End With
        Me.cboFICHA_TIPOIMPRESSAO.SelectedIndex = 0

        ' Every installed printer is listed by its name.
        For i As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            Me.cboIMPRESSORAS.Items.Add(System.Drawing.Printing.PrinterSettings.InstalledPrinters(i).ToString)
        Next

        Dim dsQualidade As New DataTable
        dsQualidade.Columns.Add("id", GetType(Byte))
        dsQualidade.Columns.Add("descricao", GetType(String))


        ' Quality levels are stored as Byte 1 to 3, so the combo's SelectedValue is a Byte, not an
        ' Integer.
        dsQualidade.Rows.Add(New Object() {CByte(1), DLLSessao.TraduzPalavra("Baixa")})
        dsQualidade.Rows.Add(New Object() {CByte(2), DLLSessao.TraduzPalavra("Média")})
        dsQualidade.Rows.Add(New Object() {CByte(3), DLLSessao.TraduzPalavra("Alta")})

        Me.cboSECBIO_QUALIDADE_MINIMA.DataSource = dsQualidade
        Me.cboSECBIO_QUALIDADE_MINIMA.DisplayMember = "descricao"
        Me.cboSECBIO_QUALIDADE_MINIMA.ValueMember = "id"
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub frmCONFIG_ESPECIAIS_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Drops the form's reference to objH7X when the dialog closes.
        Me.objH7X = Nothing
    End Sub

    Private Sub frmCONFIG_ESPECIAIS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Posiciona painéis
        Me.pnlPASTAS_SISTEMA.Location = New Point(168, 12)
        Me.pnlGERAIS.Location = New Point(168, 12)
        Me.pnlCOM_ONLINE.Location = New Point(168, 12)
        Me.pnlHENRY7X.Location = New Point(168, 12)
        Me.pnlFILTROS_PESSOAS.Location = New Point(168, 12)
        Me.pnlDVR.Location = New Point(168, 12)
        Me.pnlEMAIL.Location = New Point(168, 12)
        Me.pnlPADROES_CADASTROS.Location = New Point(168, 12)
        Me.pnlGER_TAREFAS.Location = New Point(168, 12)
        Me.pnlHUMAM_SMS.Location = New Point(168, 12)
        Me.pnlTELAS_PESSOAS.Location = New Point(168, 12)
        Me.pnlRENOMEAR_CAMPOS.Location = New Point(168, 12)
        Me.pnlTECNIBRA.Location = New Point(168, 12)
        Me.pnlTRIX.Location = New Point(168, 12)
        Me.pnlVISUALIZADOR_ACESSOS.Location = New Point(168, 12)
        Me.pnlFICHADETREINO.Location = New Point(168, 12)
        Me.pnlBIOMETRIA_GALNELIA.Location = New Point(168, 12)
        Me.pnlANVIZ.Location = New Point(168, 12)
        ' The window size is set in code after the panels are moved.
        Me.Size = New Size(617, 464)

        ' The classification-include panel is centred over the people-screens panel, and the
        ' expiry-notice panel over the whole form.
        Call CentralizaObjeto(Me.pnlINCLUIR_CLASSIF, Me.pnlTELAS_PESSOAS)
        Call CentralizaObjeto(Me.pnlCONFIG_AVISOS_VENCIMENTO, Me)

        DLLSessao.TraduzTela(Me, ToolTip1)

        Dim objCon As Consultas = New Consultas(DLLSessao)
        Dim objListaEquipto As ListaEquipamentosDisponiveis = New ListaEquipamentosDisponiveis(DLLSessao, False)

        ' Each equipment TIPO is mapped to a brand by RetornaMarca. Henry counts only when
        ' VERSAO_EPRON is not null and equals 7; AndAlso stops before CInt when the value is
        ' DBNull. Flags are only ever set True here, never reset.
        Dim objEquipament As DataTable = objCon.RetornaTabela("SELECT TIPO, VERSAO_EPRON FROM EQUIPAMENTOS")
        For intIndEquipament As Integer = 0 To objEquipament.Rows.Count - 1
            If objListaEquipto.RetornaMarca(objEquipament.Rows(intIndEquipament).Item(0)) = "Henry" AndAlso objEquipament.Rows(intIndEquipament).Item("VERSAO_EPRON") IsNot DBNull.Value AndAlso CInt(objEquipament.Rows(intIndEquipament).Item("VERSAO_EPRON")) = 7 Then
                tem_henry7x = True
            End If
            If objListaEquipto.RetornaMarca(objEquipament.Rows(intIndEquipament).Item(0)) = "Tecnibra" Then
                tem_ihm = True
            End If
            If objListaEquipto.RetornaMarca(objEquipament.Rows(intIndEquipament).Item(0)) = "Trix" Then
                tem_trix = True
            End If
            If objListaEquipto.RetornaMarca(objEquipament.Rows(intIndEquipament).Item(0)) = "Anviz" Then
                tem_anviz = True
            End If
        Next
        objEquipament.Dispose()

        ' The order matters: the brand flags must be set before EncheCombos builds the section
        ' list. RecebeDados runs only after every list and combo has been bound.
        EncheCombos()

        RecebeDados()

    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' When validation fails the dialog stays open and nothing is saved.
        If ConsisteDados() = False Then
            Exit Sub
        End If

        EnviarDados()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
        ' VerificaOpcoes on the main form runs after this dialog has closed and DialogResult has
        ' been set to OK.
        frmPRINCIPAL.VerificaOpcoes()

    End Sub

End Class
