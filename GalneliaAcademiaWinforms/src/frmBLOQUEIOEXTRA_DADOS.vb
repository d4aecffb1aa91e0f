' Creates or edits a group of extra blocks, made of a description, a date and time window, a
' two-line display message, a reason, an optional list of equipments and a set of persons.
' Carrega_dados fills the form from an existing group id and sets xID_BLOQUEIO. While that field
' is 0, concluding inserts a new group. Persons come from a search dialog whose filter
' AdicionaPessoa narrows by the user's restrictions and merges into the grid. On conclusion
' ConsisteDados validates and pads the input, then the group is written, then one record per grid
' person, then the group's previous records are deleted.
Imports Galnelia.Comum
Imports System.Text
Public Class frmBLOQUEIOEXTRA_DADOS

    ''' <summary>
    ''' Group id being edited. 0 means a new group: Carrega_dados sets it when the group is found,
    ''' and btnCONCLUIR_Click sets it from RetornaID right after inserting. It decides between
    ''' insert and update.
    ''' </summary>
    Private xID_BLOQUEIO As Int32
    ''' <summary>
    ''' Set in Ajusta_Tela only when the config value equals the exact string "True". AdicionaPessoa
    ''' reads it to pass the n_identificador column to OcultaColuna.
    ''' </summary>
    Private UsarMascaraNIdentificador As Boolean = False

    Private Sub frmBLOQUEIOEXTRA_DADOS_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
        ' Besides loading the equipment list, Enche_combos sets cboTIPO to index 0, which raises
        ' cboTIPO_SelectedIndexChanged and lays the form out in period mode.
        Enche_combos()
        txtDESCRICAO.Focus()
    End Sub

    Private Sub frmBLOQUEIOEXTRA_DADOS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub btnCANCELAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnADICIONAR_Click(sender As System.Object, e As System.EventArgs) Handles btnADICIONAR.Click
        ' The dialog leaves filtro_pessoas as a SQL fragment that AdicionaPessoa appends to its
        ' WHERE clause. An empty value leaves the grid unchanged.
        Dim tela As New frmBUSCA_GRUPO_PESSOAS
        tela.InformaSubtitulo(frmBUSCA_GRUPO_PESSOAS.TipoBusca.BloqueioExtra)
        tela.ShowDialog()
        If tela.filtro_pessoas <> "" Then
            AdicionaPessoa(tela.filtro_pessoas)
        End If
        tela.Dispose()
        tela = Nothing
    End Sub

    Private Sub btnREMOVER_Click(sender As System.Object, e As System.EventArgs) Handles btnREMOVER.Click
        If dgvGRADE.CurrentRow IsNot Nothing Then
            ' Only the grid changes here. Stored records follow at conclusion, because every
            ' per-person record of the group is rebuilt from the rows the grid then holds.
            dgvGRADE.Rows.Remove(dgvGRADE.CurrentRow)
        End If
    End Sub

    Private Sub lnkEQUIPAMENTOS_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEQUIPAMENTOS.LinkClicked
        ' The equipment panel is an overlay centred in Ajusta_Tela. The OK and close buttons both
        ' just hide it, so the checked items stay as they are either way.
        pnlCOLETORES.BringToFront()
        pnlCOLETORES.Visible = True
    End Sub

    Private Sub btnCOLETOR_OK_Click(sender As System.Object, e As System.EventArgs) Handles btnCOLETOR_OK.Click
        pnlCOLETORES.Visible = False
    End Sub

    Private Sub btnCOLETORES_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCOLETORES_FECHAR.Click
        pnlCOLETORES.Visible = False
    End Sub

    Private Sub optSELECIONAR_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSELECIONAR.CheckedChanged
        If optSELECIONAR.Checked Then
            lstEQUIPAMENTOS.Enabled = True
        Else
            ' Leaving "select" mode unchecks every item. btnCONCLUIR_Click only reads the list
            ' while optSELECIONAR is checked, so Equipamentos is then left at its default.
            lstEQUIPAMENTOS.Enabled = False

            For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                lstEQUIPAMENTOS.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub btnDATA_INI_Click(sender As System.Object, e As System.EventArgs) Handles btnDATA_INI.Click
        ' The calendar mc is shared by both date buttons. The button sits inside Panel1, so adding
        ' Panel1's offset puts the calendar over the button in the coordinates of the container
        ' that holds the calendar.
        mc.Left = btnDATA_INI.Left + Panel1.Left
        mc.Top = btnDATA_INI.Top + Panel1.Top
        If IsDate(mskDATA_INI.Text) Then
            mc.SetDate(CDate(mskDATA_INI.Text))
        End If
        mc.Visible = True
        ' The Tag tells mc_DateSelected which of the two masked boxes should receive the picked
        ' date.
        mc.Tag = "ini"
    End Sub

    Private Sub btnDATA_FIM_Click(sender As System.Object, e As System.EventArgs) Handles btnDATA_FIM.Click
        mc.Left = btnDATA_FIM.Left + Panel1.Left
        mc.Top = btnDATA_FIM.Top + Panel1.Top
        If IsDate(mskDATA_FIM.Text) Then
            mc.SetDate(CDate(mskDATA_FIM.Text))
        End If
        mc.Visible = True
        mc.Tag = "fim"
    End Sub

    Private Sub mc_DateSelected(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' The date is written as dd/MM/yyyy, matching the format Carrega_dados uses, and the
        ' calendar hides after each pick.
        Select Case mc.Tag.ToString
            Case "ini"
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        mc.Visible = False
    End Sub

    Private Function ConsisteDados() As Boolean
        ' The checks run in order and stop at the first failure, which shows a translated message
        ' and usually focuses the offending field.
        If dgvGRADE.RowCount = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Você deve selecionar ao menos uma pessoa para o bloqueio", False, False), MsgBoxStyle.Exclamation)
            Return False
        End If

        If Not IsDate(mskDATA_INI.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data inicial corretamente", False, False), MsgBoxStyle.Exclamation)
            mskDATA_INI.Focus()
            Return False
        End If

        ' The end date is hidden in single-date mode (cboTIPO index 1), so it is checked, and
        ' compared with the start date, only in period mode.
        If mskDATA_FIM.Visible Then
            If Not IsDate(mskDATA_FIM.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha a data final corretamente", False, False), MsgBoxStyle.Exclamation)
                mskDATA_FIM.Focus()
                Return False
            End If

            If CDate(mskDATA_INI.Text) > CDate(mskDATA_FIM.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("A data inicial não pode ser maior que a data final", False, False), MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
                Return False
            End If
        End If

        ' At least one of the two display lines must hold non-blank text. The other may be empty.
        If txtMSG_DISPLAY1.Text.Trim = "" And txtMSG_DISPLAY2.Text.Trim = "" Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha corretamente o campo Msg do Display", False, False), MsgBoxStyle.Exclamation)
            txtMSG_DISPLAY1.Focus()
            Return False
        End If

        ' Each line is forced to exactly 16 characters. For example, "ABC" becomes "ABC" plus 13
        ' spaces, and a 20-character line keeps its first 16. The joined message is therefore
        ' always 32 characters, which Carrega_dados relies on when it splits it at 16. The text
        ' boxes are changed here even if a later step fails.
        If txtMSG_DISPLAY1.Text.Length < 16 Then
            txtMSG_DISPLAY1.Text = txtMSG_DISPLAY1.Text.PadRight(16, " ")
        Else
            txtMSG_DISPLAY1.Text = txtMSG_DISPLAY1.Text.Substring(0, 16)
        End If

        If txtMSG_DISPLAY2.Text.Length < 16 Then
            txtMSG_DISPLAY2.Text = txtMSG_DISPLAY2.Text.PadRight(16, " ")
        Else
            txtMSG_DISPLAY2.Text = txtMSG_DISPLAY2.Text.Substring(0, 16)
        End If

        ' The password is asked for only after all field checks have passed.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then Return False

        Return True

    End Function

    Private Sub btnCONCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnCONCLUIR.Click
        If Not ConsisteDados() Then Exit Sub

        ' The group record is written first, because every per-person record needs the group id.
        Dim bloqueioextragrupo As New BloqueiosExtrasGrupo(DLLSessao)
        Dim stuBloqEG As New BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO

        stuBloqEG.Descricao = txtDESCRICAO.Text

        Dim resultado1 As BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra

        If xID_BLOQUEIO = 0 Then
            resultado1 = bloqueioextragrupo.IncluirGrupoBloqueioExtra(stuBloqEG)
        Else
            resultado1 = bloqueioextragrupo.AlterarGrupoBloqueioExtra(xID_BLOQUEIO, stuBloqEG)
        End If

        Dim msg As String = ""
        Select Case resultado1
            Case BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.DescricaoCaracsInvalidos
                msg = DLLSessao.TraduzPalavra("O campo", False, False) + " '" + DLLSessao.TraduzPalavra("Descrição", False, False) + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) + Chr(13) +
                   MsgCaracteresInvalidos()
            Case BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.DescricaoJaExistente
                msg = DLLSessao.TraduzPalavra("Já existe um bloqueio cadastrado com esta descrição", False, False)
            Case BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.DescricaoVazia
                msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("descrição", False, False)
            Case BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.RegistroNaoEncontrado
                msg = DLLSessao.TraduzPalavra("Registro não Encontrado", False, False)
            Case BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.UsuarioNaoEncontrado
                msg = DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False)
        End Select
        ' Any non-OK result stops before the per-person records are touched. A result with no case
        ' above leaves msg empty.
        If resultado1 <> BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK Then
            MsgBox(DLLSessao.TraduzPalavra(msg, False, False), MsgBoxStyle.Exclamation)
            txtDESCRICAO.Focus()
            Exit Sub
        End If

        If xID_BLOQUEIO = 0 Then
            ' A new group's id is looked up by description. The DescricaoJaExistente result keeps
            ' descriptions unique, so the lookup finds the row just inserted.
            xID_BLOQUEIO = bloqueioextragrupo.RetornaID(stuBloqEG.Descricao)
        End If

        Dim bloqueioextra As New BloqueiosExtras(DLLSessao)
        Dim stuBlo As New BloqueiosExtras.stuBLOQEXTRAS

        Dim consulta As New Consultas(DLLSessao), tabela As New DataTable
        ' Every per-person record of the group is rebuilt from the grid. The ids of the records
        ' there now are read here and deleted only after all new ones were written, so a rejected
        ' insert leaves the block with its persons.
        tabela = consulta.RetornaTabela("select id from bloqueios_extras where grupo_bloqueio_id = " + xID_BLOQUEIO.ToString, 0, False)

        ' An invalid date, such as the hidden and empty end date in single-date mode, is stored as
        ' Date.MinValue. Carrega_dados shows an end date of MinValue as blank.
        If IsDate(mskDATA_INI.Text) Then
            stuBlo.DataInicio = mskDATA_INI.Text
        Else
            stuBlo.DataInicio = Date.MinValue
        End If
        If IsDate(mskDATA_FIM.Text) Then
            stuBlo.DataFim = mskDATA_FIM.Text
        Else
            stuBlo.DataFim = Date.MinValue
        End If

        ' The message is two 16-character lines run together (32 characters), as padded in
        ' ConsisteDados.
        stuBlo.MsgDisplay = txtMSG_DISPLAY1.Text & txtMSG_DISPLAY2.Text
        stuBlo.HoraInicio = mskHORA_INI.Text
        stuBlo.HoraFim = mskHORA_FIM.Text
        stuBlo.GrupoBloqueioID = xID_BLOQUEIO
        ' The combo index is stored as the type: 0 for period and 1 for the single date, matching
        ' the order the items are added in Enche_combos.
        stuBlo.Tipo = cboTIPO.SelectedIndex

        Dim sb As New StringBuilder

        If optSELECIONAR.Checked Then
            For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                ' SelectedValue reports only the current selection, so each item is selected in
                ' turn to read its id. For example, checked items with ids 3 and 7 give "3,7," and
                ' the trailing comma is then removed, leaving "3,7". If nothing is checked, the
                ' result is an empty string.
                lstEQUIPAMENTOS.SelectedIndex = i
                If lstEQUIPAMENTOS.GetItemChecked(i) Then
                    sb.Append(lstEQUIPAMENTOS.SelectedValue.ToString)
                    sb.Append(",")
                End If
            Next
            If sb.Length > 0 Then
                sb.Remove(sb.Length - 1, 1)
            End If

            stuBlo.Equipamentos = sb.ToString
        End If

        stuBlo.Obs = txtOBS.Text
        ' The same structure is reused for every row, and only PessoaID changes. All records of a
        ' group therefore share their dates, times, message, reason and equipments, which lets
        ' Carrega_dados read them from a single record.
        For Each dr As DataGridViewRow In dgvGRADE.Rows
            stuBlo.PessoaID = Convert.ToInt32(dr.Cells(0).Value)
            ' When a row is rejected, the loop ends. Rows inserted earlier in this run stay
            ' stored, alongside the group's old records.
            Dim resultado As BloqueiosExtras.ResultadoGravacaoBloqueioExtra = bloqueioextra.IncluirBloqueioExtra(stuBlo)

            Select Case resultado
                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.DataFimVazia
                    msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Validade Fim", False, False)
                    mskDATA_FIM.Focus()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.DataInicioVazia
                    msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Validade Início", False, False)
                    mskDATA_INI.Focus()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.EquipamentosCaracsInvalidos
                    msg = DLLSessao.TraduzPalavra("O campo", False, False) + " '" + DLLSessao.TraduzPalavra("Equipamentos", False, False) + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) + Chr(13) +
                      MsgCaracteresInvalidos()
                    pnlCOLETORES.Visible = True
                    lstEQUIPAMENTOS.Focus()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.HoraFimCaracsInvalidos
                    msg = DLLSessao.TraduzPalavra("O campo", False, False) + " '" + DLLSessao.TraduzPalavra("Hora Fim", False, False) + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) + Chr(13) +
                      MsgCaracteresInvalidos()
                    mskHORA_FIM.Focus()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.HoraFimVazia
                    msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Hora Fim", False, False)
                    mskHORA_FIM.Focus()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.HoraInicioCaracsInvalidos
                    msg = DLLSessao.TraduzPalavra("O campo", False, False) + " '" + DLLSessao.TraduzPalavra("Hora Início", False, False) + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) + Chr(13) +
                    MsgCaracteresInvalidos()
                    mskHORA_INI.Focus()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.HoraInicioVazia
                    msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Hora Início", False, False)
                    mskHORA_INI.Focus()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.ObsVazia
                    msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Motivo", False, False)
                    txtOBS.Focus()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.ObsCaracsInvalidos
                    msg = DLLSessao.TraduzPalavra("O campo", False, False) + " '" + DLLSessao.TraduzPalavra("Motivo", False, False) + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) + Chr(13) +
                        MsgCaracteresInvalidos()
                    txtOBS.Focus()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.PessoaIDVazio
                    msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Pessoas", False, False)

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.RegistroNaoEncontrado
                    msg = DLLSessao.TraduzPalavra("Registro não Encontrado", False, False)

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.UsuarioNaoEncontrado
                    msg = DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False)

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.MsgDisplayCaracsInvalidos
                    msg = DLLSessao.TraduzPalavra("O campo", False, False) + " '" + DLLSessao.TraduzPalavra("Msg do Display", False, False) + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) +
                        Chr(13) + MsgCaracteresInvalidos()

                Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.MsgDisplayVazia
                    msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Msg do Display", False, False)
            End Select
            If resultado <> BloqueiosExtras.ResultadoGravacaoBloqueioExtra.OK Then
                ' The parts of msg were translated while it was built, so it is shown as it
                ' stands.
                MsgBox(msg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next

        'comando no banco para excluir todos os registros
        For Each row As DataRow In tabela.Rows
            ' Only the ids read before the inserts are deleted, so the records just written are
            ' kept.
            bloqueioextra.ExcluirBloqueioExtra(Convert.ToInt32(row(0)))
        Next

        ' Refreshes the list form's grid before this form closes.
        frmBLOQUEIOEXTRA.Atualiza_Grade()
        Me.Close()
    End Sub

    Private Sub Ajusta_Tela()
        ' The form opens at a fixed position, and the equipment panel is centred over it.
        Me.Top = 30
        Me.Left = 110

        CentralizaObjeto(pnlCOLETORES, Me)

        If DLLSessao.LerConfig("UsarMascaraNIdentificador").Equals("True") Then UsarMascaraNIdentificador = True

        DLLSessao.TraduzTela(Me, ToolTip, False, False)
        lblMSG_DISPLAY.Text = DLLSessao.TraduzPalavra("Msg. Display", False, False) & " (" & DLLSessao.TraduzPalavra("Linha", False, False) & ")"
        lblMSG_DISPLAY2.Text = DLLSessao.TraduzPalavra("Msg. Display", False, False) & " (" & DLLSessao.TraduzPalavra("Linha", False, False) & ")"

        Me.Text = Me.Text + " " + DLLSessao.TraduzPalavra("Bloqueios Extras", False, False)

        ' The status label follows 8 pixels after Label1, so it stays beside it whatever length
        ' the translated text takes.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
    End Sub

    Private Sub Enche_combos()
        Dim consulta As New Consultas(DLLSessao)
        Dim SQL_sistema As String
        Dim usuario As New Usuarios(DLLSessao)
        Dim restricoes As String

        ' The restriction string is placed straight after "in", so it must already be a
        ' parenthesised list. When it is empty, every equipment is listed.
        restricoes = usuario.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)
        If restricoes <> "" Then
            SQL_sistema = " where id in " & restricoes
        Else
            SQL_sistema = ""
        End If

        SQL_sistema = "select id, codigo + ' - ' + descricao as descricao from equipamentos" & SQL_sistema & " order by codigo"

        lstEQUIPAMENTOS.DataSource = consulta.RetornaTabela(SQL_sistema, 0, False)

        lstEQUIPAMENTOS.DisplayMember = "descricao"
        lstEQUIPAMENTOS.ValueMember = "id"

        ' The order of these items fixes the stored type: index 0 is period and index 1 is single
        ' date.
        cboTIPO.Items.Add(DLLSessao.TraduzPalavra("Período", False, False))
        cboTIPO.Items.Add(DLLSessao.TraduzPalavra("Vencimento", False, False))
        cboTIPO.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The filter is appended after the WHERE conditions, so it must start with " and". Both
    ''' callers follow this, for example with " and pessoas.id = 12". Persons whose state is
    ''' Desligado are never returned.
    ''' </summary>
    Private Sub AdicionaPessoa(ByVal filtro As String)
        Dim consulta As New Consultas(DLLSessao)
        Dim usuario As New Usuarios(DLLSessao)
        Dim restricoes = usuario.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        If restricoes <> "" Then
            filtro = filtro & " and pessoas.classificacao_id in " & restricoes
        End If
        restricoes = usuario.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
        If restricoes <> "" Then
            filtro = filtro & " and pessoas.empresa_id in " & restricoes
        End If


        Dim tabela As DataTable = consulta.RetornaTabela("Select pessoas.id, pessoas.n_identificador, pessoas.nome ,classificacoes.descricao " _
                                                         & "from pessoas, classificacoes where pessoas.classificacao_id =  classificacoes.id and pessoas.estado <> " & CInt(TipoEstadoPessoa.Desligado).ToString _
                                                         & " " & filtro & " order by pessoas.nome", 0, False)

        ' The person id becomes the table's key, so rows already in the grid can be looked up by
        ' id.
        Dim Keys(0) As DataColumn
        Keys(0) = tabela.Columns(0)
        tabela.PrimaryKey = Keys

        ' Grid rows the query did not return are copied into the new table, so adding persons
        ' never drops earlier ones or duplicates them. For example, a grid holding ids 5 and 8 and
        ' a query returning 8 and 9 give 5, 8 and 9.
        For Each linha As DataGridViewRow In dgvGRADE.Rows
            If tabela.Rows.Find(linha.Cells(0).Value.ToString) Is Nothing Then
                tabela.Rows.Add(linha.Cells(0).Value, linha.Cells(1).Value, linha.Cells(2).Value, linha.Cells(3).Value)
            End If
        Next

        If UsarMascaraNIdentificador Then OcultaColuna(tabela, "n_identificador")
        tabela.DefaultView.Sort = "nome"
        ' The grid gets a new table sorted by name, built from the view, so disposing the source
        ' table afterwards does not empty the grid.
        dgvGRADE.DataSource = tabela.DefaultView.ToTable
        tabela.Dispose()

        With dgvGRADE
            .Columns(1).HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            .Columns(2).HeaderText = "Nome"
            .Columns(3).HeaderText = "Classificação"
            ' Column 0 holds the person id. It stays hidden but is what btnCONCLUIR_Click and the
            ' merge above read.
            .Columns(0).Visible = False
            .Columns(1).Width = 125
            .Columns(3).Width = 110
            ' The name column takes the grid width left over after subtracting 265.
            .Columns(2).Width = dgvGRADE.Width - 265
        End With

        DLLSessao.TraduzGrid(dgvGRADE, False)
    End Sub

    Public Sub Carrega_dados(ByVal xID As Int32)
        Cursor.Current = Cursors.WaitCursor

        Dim consulta As New Consultas(DLLSessao)
        Dim bloqueioextragrupo As New BloqueiosExtrasGrupo(DLLSessao)
        Dim stuBloqEG As New BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO, tabela As New DataTable

        Dim bloqueioextra As New BloqueiosExtras(DLLSessao)
        Dim stuBlo As New BloqueiosExtras.stuBLOQEXTRAS

        ' If the group is not found, the form stays unchanged and xID_BLOQUEIO keeps its previous
        ' value.
        If bloqueioextragrupo.LocalizarGrupoBloqueioExtra(xID, stuBloqEG) Then
            xID_BLOQUEIO = xID
            txtDESCRICAO.Text = stuBloqEG.Descricao

            tabela = consulta.RetornaTabela("SELECT ID FROM BLOQUEIOS_EXTRAS WHERE GRUPO_BLOQUEIO_ID = " + xID_BLOQUEIO.ToString + " order by id", 0, False)

            If tabela.Rows.Count > 0 Then
                ' The shared fields are read from the lowest-id record of the group, since every
                ' record of a group is written with the same values.
                bloqueioextra.LocalizarBloqueioExtra(Convert.ToInt32(tabela.Rows(0)(0)), stuBlo)
                mskDATA_INI.Text = stuBlo.DataInicio.ToString("dd/MM/yyyy")
                cboTIPO.SelectedIndex = stuBlo.Tipo

                ' An end date of MinValue, stored when the end date was absent, leaves the box
                ' blank.
                If Not (stuBlo.DataFim.Equals(DBNull.Value) OrElse stuBlo.DataFim = Date.MinValue) Then mskDATA_FIM.Text = stuBlo.DataFim.ToString("dd/MM/yyyy")
                If Not String.IsNullOrEmpty(stuBlo.HoraFim) Then mskHORA_FIM.Text = stuBlo.HoraFim.ToString
                If Not String.IsNullOrEmpty(stuBlo.MsgDisplay) Then
                    ' This relies on the 32-character message built in ConsisteDados. Trim removes
                    ' the padding spaces added there.
                    txtMSG_DISPLAY1.Text = stuBlo.MsgDisplay.Substring(0, 16).Trim
                    txtMSG_DISPLAY2.Text = stuBlo.MsgDisplay.Substring(16, 16).Trim
                End If
                mskHORA_INI.Text = stuBlo.HoraInicio.ToString
                txtOBS.Text = stuBlo.Obs

                ' Nothing means all equipments. Any other value, even an empty one, selects
                ' "select" mode, and each comma-separated id checks the list item with that id:
                ' "3,7" checks the items whose ids are 3 and 7.
                If stuBlo.Equipamentos IsNot Nothing Then
                    optSELECIONAR.Checked = True
                    Dim auxiliar() As String = stuBlo.Equipamentos.ToString.Split(",")

                    For i0 As Integer = 0 To auxiliar.Length - 1
                        For i1 As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                            lstEQUIPAMENTOS.SelectedIndex = i1
                            If lstEQUIPAMENTOS.SelectedValue.ToString = auxiliar(i0).ToString Then
                                lstEQUIPAMENTOS.SetItemChecked(i1, True)
                            End If
                        Next
                    Next
                Else
                    optTODOS.Checked = True
                End If


            End If


            ' Each record contributes its person through one AdicionaPessoa query, so the grid is
            ' rebuilt one person at a time.
            For Each row As DataRow In tabela.Rows
                bloqueioextra.LocalizarBloqueioExtra(Convert.ToInt32(row(0)), stuBlo)
                AdicionaPessoa(" and pessoas.id = " + stuBlo.PessoaID.ToString)
            Next

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)

            Dim restricoes As New RestricoesCadastros(DLLSessao)
            ' The conclude button stays disabled when the user is restricted from altering extra
            ' blocks.
            btnCONCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.BloqueiosExtras, RestricoesCadastros.TiposAcao.Alterar)

        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub cboTIPO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTIPO.SelectedIndexChanged
        ' Index 1 is single-date mode. The end fields are hidden, which also makes ConsisteDados
        ' skip the end date, and the lower controls move up to fixed rows. Each label sits 8
        ' pixels below its box's top.
        If CByte(cboTIPO.SelectedIndex) = 1 Then
            lblDataInicio.Text = DLLSessao.TraduzPalavra("Data", False, False)
            lblHoraInicio.Text = DLLSessao.TraduzPalavra("Hora", False, False)

            lblHoraFim.Visible = False
            lblDataFim.Visible = False

            mskHORA_FIM.Visible = False
            mskDATA_FIM.Visible = False
            btnDATA_FIM.Visible = False

            mskHORA_INI.Location = New System.Drawing.Point(mskHORA_INI.Location.X, 135)
            txtMSG_DISPLAY1.Location = New System.Drawing.Point(txtMSG_DISPLAY1.Location.X, 162)
            txtMSG_DISPLAY2.Location = New System.Drawing.Point(txtMSG_DISPLAY2.Location.X, 189)
            txtOBS.Location = New System.Drawing.Point(txtOBS.Location.X, 216)


            lblHoraInicio.Location = New System.Drawing.Point(lblHoraInicio.Location.X, mskHORA_INI.Location.Y + 8)
            lblMSG_DISPLAY.Location = New System.Drawing.Point(lblMSG_DISPLAY.Location.X, txtMSG_DISPLAY1.Location.Y + 8)
            lblMSG_DISPLAY2.Location = New System.Drawing.Point(lblMSG_DISPLAY2.Location.X, txtMSG_DISPLAY2.Location.Y + 8)
            lblOBS.Location = New System.Drawing.Point(lblOBS.Location.X, txtOBS.Location.Y + 8)

        Else 'período
            lblDataInicio.Text = DLLSessao.TraduzPalavra("Validade Início", False, False)
            lblHoraInicio.Text = DLLSessao.TraduzPalavra("Hora Início", False, False)

            ' Period mode puts every moved control and label back at its fixed coordinates and
            ' shows the end date and end time fields again.
            mskHORA_INI.Location = New System.Drawing.Point(156, 162)
            txtMSG_DISPLAY1.Location = New System.Drawing.Point(156, 216)
            txtMSG_DISPLAY2.Location = New System.Drawing.Point(156, 243)
            txtOBS.Location = New System.Drawing.Point(156, 270)

            lblHoraInicio.Location = New System.Drawing.Point(13, 170)
            lblMSG_DISPLAY.Location = New System.Drawing.Point(13, 224)
            lblMSG_DISPLAY2.Location = New System.Drawing.Point(13, 251)
            lblOBS.Location = New System.Drawing.Point(13, 278)

            lblHoraFim.Visible = True
            lblDataFim.Visible = True

            mskHORA_FIM.Visible = True
            mskDATA_FIM.Visible = True
            btnDATA_FIM.Visible = True

        End If
    End Sub

End Class
