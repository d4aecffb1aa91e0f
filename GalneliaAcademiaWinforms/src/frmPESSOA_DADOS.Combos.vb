' Fills the person-data form's lookup combo boxes when the form loads and releases its photo when
' it closes. Load calls Ajusta_Tela first and then Enche_combos. Most combo blocks follow one
' pattern: save the current text, bind or refill the list, then select the item whose display text
' matches exactly. If nothing matches, most blocks write the saved text back. The classification
' and company lists are narrowed by restriction lists returned for the logged-in user. The photo
' combo also sizes the shared arrFOTOS and mudouFoto arrays the first time it is filled.
Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each block reads .Text before assigning a new DataSource or clearing Items. Without that,
    ''' the shown value would be replaced by the first row or by nothing.
    ''' </summary>
    Private Sub Enche_combos()

        Dim xSEXO As String
        Dim xESTADO As String
        Dim xEST_CIVIL As String
        Dim xNIVEL As String
        Dim xADD_OUTRO_NIVEL As String
        Dim xHORARIO As String
        Dim xFILTRO1 As String
        Dim xFILTRO2 As String
        Dim xFILTRO3 As String
        Dim xFILTRO4 As String
        Dim xFILTRO5 As String
        Dim xTURMA As String
        Dim xPROC_LIBERADO As String
        Dim xPROC_NEGADO As String
        Dim xCONTA_BOLETO As String
        Dim xCLASSIF As String
        Dim xEMPRESA As String
        Dim xRestricoes As String

        Dim xFOTOS As String

        Dim oConsultas As New Comum.Consultas(DLLSessao)

        Dim tabTEMPO As DataTable
        Dim linha As DataRow

        ' One builder serves both the classification and company queries, so it must be emptied
        ' between them.
        Dim SQL As New Text.StringBuilder()

        Dim oUsuarios As New Comum.Usuarios(DLLSessao)

        '16/02/2016, Classificação - Restrição
        With cboCLASSIF
            xCLASSIF = .Text
            SQL.Append("SELECT ID, DESCRICAO FROM classificacoes")
            ' A nonzero xClassifID limits the list to that single classification; zero leaves
            ' every row in.
            If xClassifID <> 0 Then
                SQL.Append(" where id = ").Append(xClassifID.ToString())
            End If

            ' The returned string is appended right after "id in", so it must already be a
            ' complete SQL list such as (3,5). An empty string means no restriction is added.
            xRestricoes = oUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)

            If xRestricoes <> "" Then
                If SQL.ToString.ToLower.Contains("where") Then
                    SQL.Append(" and id in ")
                Else
                    SQL.Append(" where id in ")
                End If

                SQL.Append(xRestricoes)
            End If

            SQL.Append(" ORDER BY DESCRICAO")

            .DisplayMember = "DESCRICAO"
            .ValueMember = "ID"
            .DataSource = oConsultas.RetornaTabela(SQL.ToString, 0, False)

            ' FindStringExact returns -1 when the saved text is not in the new list. Writing the
            ' text back keeps it visible instead of leaving the field blank.
            .SelectedIndex = .FindStringExact(xCLASSIF)

            If .SelectedIndex = -1 Then
                .Text = xCLASSIF
            End If
        End With

        With cboEMPRESA
            xEMPRESA = .Text
            ' This clears the classification query so the company query starts from an empty
            ' builder.
            SQL.Remove(0, SQL.Length)
            SQL.Append("SELECT ID, NOME FROM empresas")

            xRestricoes = oUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)

            ' No WHERE can exist yet in this query, so the restriction always opens the clause.
            If xRestricoes <> "" Then
                SQL.Append(" where id in ")
                SQL.Append(xRestricoes)
            End If

            SQL.Append(" ORDER BY NOME")
            .DataSource = oConsultas.RetornaTabela(SQL.ToString, 0, False)
            .DisplayMember = "NOME"
            .ValueMember = "ID"

            ' An empty combo has nothing to match by text, so it goes to Procura_Item_Combo with
            ' "1" instead.
            If xEMPRESA.Length = 0 Then
                Procura_Item_Combo(cboEMPRESA, "1")
            Else

                .SelectedIndex = cboEMPRESA.FindStringExact(xEMPRESA)

                If .SelectedIndex = -1 Then
                    .Text = xEMPRESA
                End If
            End If
        End With

        With cboESTADO
            xESTADO = .Text
            ' BeginUpdate and EndUpdate suppress repainting while the fixed list is cleared and
            ' rebuilt.
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(DLLSessao.TraduzPalavra("Ativo", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Bloqueado", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Livre", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Desligado", False, False))
            .EndUpdate()
            ' Items are translated strings, so the saved text only matches if it is in the same
            ' translation. Unlike the bound combos, an unmatched text is not written back.
            .SelectedIndex = .FindStringExact(xESTADO)
        End With

        With cboESTADO_CIVIL
            xEST_CIVIL = .Text
            .DataSource = oConsultas.RetornaTabela("SELECT ID, DESCRICAO FROM ESTADO_CIVIL ORDER BY DESCRICAO", 0, False)
            .DisplayMember = "DESCRICAO"
            .ValueMember = "ID"
            .SelectedIndex = .FindStringExact(xEST_CIVIL)

            If .SelectedIndex = -1 Then
                .Text = xEST_CIVIL
            End If
        End With

        '23/03/2015
        With cboHORARIO
            xHORARIO = .Text
            ' Ids 1 and 2 are left out of the query because they are added below as special
            ' entries.
            tabTEMPO = oConsultas.RetornaTabela("SELECT ID, nome FROM horarios where id > 2 ORDER BY nome", 0, False)

            linha = tabTEMPO.NewRow
            linha("id") = 1
            linha("nome") = "<" & DLLSessao.TraduzPalavra("Por", False, False) & " " & DLLSessao.TraduzPalavra("Nível de Acesso", False, False) & ">"
            ' Inserting at positions 0 and 1 puts the two bracketed entries ahead of the
            ' alphabetically ordered schedules.
            tabTEMPO.Rows.InsertAt(linha, 0)

            linha = tabTEMPO.NewRow
            linha("id") = 2
            linha("nome") = "<" & DLLSessao.TraduzPalavra("Somente horários configurados em Turmas", False, False) & ">"
            tabTEMPO.Rows.InsertAt(linha, 1)

            .DataSource = tabTEMPO
            .DisplayMember = "NOME"
            .ValueMember = "ID"
            .SelectedIndex = .FindStringExact(xHORARIO)
            If .SelectedIndex = -1 Then
                .Text = xHORARIO
            End If
        End With

        With cboNIVEL
            xNIVEL = .Text
            ' Both level combos exclude id 1 and use the same query.
            .DataSource = oConsultas.RetornaTabela("SELECT ID, descricao FROM niveis where id <> 1 ORDER BY descricao", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "ID"
            .SelectedIndex = .FindStringExact(xNIVEL)

            If .SelectedIndex = -1 Then
                .Text = xNIVEL
            End If
        End With

        With cboADD_OUTRO_NIVEL
            xADD_OUTRO_NIVEL = .Text
            ' This combo gets its own table rather than sharing cboNIVEL's. Two combos bound to
            ' the same DataTable share one position under the form's BindingContext, so choosing
            ' in one would move the other.
            .DataSource = oConsultas.RetornaTabela("select id, descricao from niveis where id <> 1 order by descricao", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = .FindStringExact(xADD_OUTRO_NIVEL)

            If .SelectedIndex = -1 Then
                .Text = xADD_OUTRO_NIVEL
            End If
        End With

        With cboFOTOS
            xFOTOS = .Text

            Dim xTab As New DataTable
            xTab = oConsultas.RetornaTabela("SELECT ID, DESCRICAO, TIPO_CAPTURA, CAMERA_id FROM FOTOS_CADASTRO ORDER BY ordem", 0, False)
            ' Only the first photo type's description is translated; the remaining rows show their
            ' stored text.
            If xTab.Rows.Count > 0 Then
                xTab.Rows(0)("descricao") = DLLSessao.TraduzPalavra(xTab.Rows(0)("descricao").ToString, False, False)
            End If

            ' A copy is bound; setting xTab to Nothing afterwards only drops the local variable.
            .DataSource = xTab.Copy()
            .DisplayMember = "descricao"
            .ValueMember = "ID"
            xTab = Nothing

            ' The arrays are sized to the photo type count only when they do not exist yet, so
            ' later refills keep their existing length and contents.
            If arrFOTOS Is Nothing Then Array.Resize(arrFOTOS, cboFOTOS.Items.Count)
            If mudouFoto Is Nothing Then Array.Resize(mudouFoto, cboFOTOS.Items.Count)

            .SelectedIndex = .FindStringExact(xFOTOS)
            ' Unlike the other combos, an unmatched text falls back to the first photo type rather
            ' than restoring the old text.
            If .SelectedIndex = -1 Then .SelectedIndex = 0
        End With

        With cboSEXO
            xSEXO = .Text
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(DLLSessao.TraduzPalavra("Masculino", False, False))
            .Items.Add(DLLSessao.TraduzPalavra("Feminino", False, False))
            ' Here the selection is made before EndUpdate, inside the update block.
            .SelectedIndex = .FindStringExact(xSEXO)
            .EndUpdate()
        End With

        '17/10/2014
        With cboFILTRO1
            ' A filter combo is loaded only when its label has text. With an empty label the combo
            ' is left untouched and its saved variable stays unset.
            If lblFILTRO1.Text <> "" Then
                xFILTRO1 = .Text
                .DataSource = oConsultas.RetornaTabela("select id, descricao from filtro1 order by descricao", 0, False)
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(xFILTRO1)
                If .SelectedIndex = -1 Then
                    .Text = xFILTRO1
                End If
            End If
        End With
        With cboFILTRO2
            If lblFILTRO2.Text <> "" Then
                xFILTRO2 = .Text
                .DataSource = oConsultas.RetornaTabela("select id, descricao from filtro2 order by descricao", 0, False)
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(xFILTRO2)
                If .SelectedIndex = -1 Then
                    .Text = xFILTRO2
                End If
            End If
        End With
        With cboFILTRO3
            If lblFILTRO3.Text <> "" Then
                xFILTRO3 = .Text
                .DataSource = oConsultas.RetornaTabela("select id, descricao from filtro3 order by descricao", 0, False)
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(xFILTRO3)
                If .SelectedIndex = -1 Then
                    .Text = xFILTRO3
                End If
            End If
        End With
        With cboFILTRO4
            If lblFILTRO4.Text <> "" Then
                xFILTRO4 = .Text
                .DataSource = oConsultas.RetornaTabela("select id, descricao from filtro4 order by descricao", 0, False)
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(xFILTRO4)
                If .SelectedIndex = -1 Then
                    .Text = xFILTRO4
                End If
            End If
        End With
        '05/06/2017, filtro 5
        With cboFILTRO5
            ' This block follows the same label-gated rule as filters 1 to 4.
            If lblFILTRO5.Text <> "" Then
                xFILTRO5 = .Text
                .DataSource = oConsultas.RetornaTabela("select id, descricao from filtro5 order by descricao", 0, False)
                .DisplayMember = "descricao"
                .ValueMember = "id"
                .SelectedIndex = .FindStringExact(xFILTRO5)
                If .SelectedIndex = -1 Then
                    .Text = xFILTRO5
                End If
            End If
        End With

        With cboTURMA
            xTURMA = .Text
            .DisplayMember = "nome"
            .ValueMember = "id"
            .DataSource = oConsultas.RetornaTabela("select id, nome from turmas order by nome", 0, False)
            .SelectedIndex = .FindStringExact(xTURMA)
            If .SelectedIndex = -1 Then
                .Text = xTURMA
            End If
        End With

        With cboPROC_LIBERADO
            xPROC_LIBERADO = .Text
            .DataSource = oConsultas.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = .FindStringExact(xPROC_LIBERADO)
            If .SelectedIndex = -1 Then
                .Text = xPROC_LIBERADO
            End If
        End With

        With cboPROC_NEGADO
            xPROC_NEGADO = .Text
            ' It runs the same query as cboPROC_LIBERADO but binds a separate table, so the
            ' allowed and denied selections stay independent.
            .DataSource = oConsultas.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = .FindStringExact(xPROC_NEGADO)
            If .SelectedIndex = -1 Then
                .Text = xPROC_NEGADO
            End If
        End With

        With cboCONTA_BOLETO
            xCONTA_BOLETO = .Text
            .DataSource = oConsultas.RetornaTabela("select id, descricao from contas_correntes order by descricao", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = .FindStringExact(xCONTA_BOLETO)
            If .SelectedIndex = -1 Then
                .Text = xCONTA_BOLETO
            End If
        End With

        ' The processes link is only made visible here, never hidden. It appears once at least one
        ' process exists.
        If cboPROC_LIBERADO.Items.Count <> 0 Then
            lnkPROCESSOS.Visible = True
        End If

    End Sub

    Private Sub frmPESSOA_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Clearing the image first drops the picture box's reference to the bitmap before the
        ' forced collection.
        imgFOTO.Image = Nothing

        GC.Collect()

    End Sub

    Private Sub frmPESSOA_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enche_combos runs after Ajusta_Tela. It reads the lblFILTRO labels' text at that point
        ' to decide which filter combos get loaded.
        Ajusta_Tela()
        Enche_combos()
    End Sub

End Class
