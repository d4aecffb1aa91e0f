' Lists the equipment records the logged-in user may see, lets them open, add or delete entries,
' and filters the rows shown with a quick-search box. On load, Ajusta_Tela sets the caption,
' decides whether to show the packages notice panel and enables the insert and delete buttons
' according to registration restrictions. Atualiza_Grade then queries the equipamentos table,
' limited by the user's equipment restrictions, fills a derived "Tipo" column from the
' available-equipment list and lays out the grid columns. Atualiza_Grade always ends by calling
' AplicaFiltro, so the current search text is reapplied after every reload, including the one
' after deletions. Adding and editing go through frmEQUIPAMENTOS_DADOS, which is given the ID held
' in the grid's hidden first column.
Imports System.Text
Imports Galnelia.Academia

Public Class frmEQUIPAMENTOS

#Region "Form_Load"
    ''' <summary>
    ''' Requests a garbage collection each time this form closes.
    ''' </summary>
    Private Sub frmEQUIPAMENTOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmEQUIPAMENTOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor covers both the screen setup and the database query, and is restored
        ' once both finish.
        Cursor.Current = Cursors.WaitCursor

        Ajusta_Tela()

        Atualiza_Grade()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Ajusta_Tela()
        Top = 10
        Left = 10

        ' The translated word is appended to the caption already set on the form, so the caption
        ' keeps its original prefix.
        Text = Text + " " + DLLSessao.TraduzPalavra("Equipamentos", False, False)

        ' The packages button and notice are considered only when the main window's caption starts
        ' with the program name, compared case-insensitively; otherwise both keep their designer
        ' state.
        If frmPRINCIPAL.Text.ToUpper.StartsWith(modPRINCIPAL.NomePrograma.ToUpper) Then
            btnPACOTES.Visible = True

            Dim objComandos As Comum.Consultas
            Dim mostrarAviso As Boolean = True

            ' The ElseIf chain stops at the first setting that reads exactly "True", which hides
            ' the notice, so the equipamentos_modelos query runs only when none of them matched.
            ' The opt-out value is written by chkNAO_EXIBIR_NOVAMENTE_CheckedChanged through
            ' Boolean.ToString, so it matches the case-sensitive "True" compared here.
            If DLLSessao.LerConfig("NaoExibirAvisoPacoteCom").Equals("True") Then
                mostrarAviso = False
            ElseIf DLLSessao.LerConfig("EQUIP_HENRY").Equals("True") Then
                mostrarAviso = False
            ElseIf DLLSessao.LerConfig("EQUIP_TOPDATA").Equals("True") Then
                mostrarAviso = False
            ElseIf DLLSessao.LerConfig("EQUIP_TECNIBRA").Equals("True") Then
                mostrarAviso = False
            ElseIf DLLSessao.LerConfig("EQUIP_TRIX").Equals("True") Then
                mostrarAviso = False
            ElseIf DLLSessao.LerConfig("EQUIP_DIGICON").Equals("True") Then
                mostrarAviso = False
            ElseIf DLLSessao.LerConfig("EQUIP_COMMBOX").Equals("True") Then
                mostrarAviso = False
            ElseIf DLLSessao.LerConfig("EQUIP_PROVEU").Equals("True") Then
                mostrarAviso = False
            ElseIf DLLSessao.LerConfig("EQUIP_ANVIZ").Equals("True") Then
                mostrarAviso = False
            Else
                objComandos = New Comum.Consultas(DLLSessao)
                If objComandos.TemRegistros("select id from equipamentos_modelos", 0) Then
                    mostrarAviso = False
                End If
            End If

            pnlAVISO_PACOTES.Visible = mostrarAviso
        End If

        'seguranca por cadastro
        Dim restricoesCadastros As Comum.RestricoesCadastros = New Comum.RestricoesCadastros(DLLSessao)
        ' Each button is disabled when a restriction exists for this user, this screen and that
        ' action. btnALTERAR is not affected. dgvGRADE_KeyDown checks btnEXCLUIR.Enabled, so a
        ' delete restriction also blocks the Delete key.
        btnINCLUIR.Enabled = Not restricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, _
                                                                               Comum.RestricoesCadastros.TiposTelasCadastro.EQUIPAMENTOS, _
                                                                               Comum.RestricoesCadastros.TiposAcao.INCLUIR)

        btnEXCLUIR.Enabled = Not restricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, _
                                                                               Comum.RestricoesCadastros.TiposTelasCadastro.EQUIPAMENTOS, _
                                                                               Comum.RestricoesCadastros.TiposAcao.EXCLUIR)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. The query yields ID(0), codigo(1), descricao(2), T(3),
    ''' on_line(4) and Catraca(5), and "Tipo" is appended as index 6. Every numeric column index
    ''' used below and in the event handlers depends on this order.
    ''' </summary>
    Public Sub Atualiza_Grade()
        Dim objComandos As Comum.Consultas = New Comum.Consultas(DLLSessao)
        Dim sqlSelect As StringBuilder = New StringBuilder
        Dim objListaEquipamentos As Comum.ListaEquipamentosDisponiveis = New Comum.ListaEquipamentosDisponiveis(DLLSessao, False)
        Dim Tabela_Grid As DataTable = New DataTable
        Dim Tabela_Equipamentos As DataTable = New DataTable
        Dim objUsuarios As New Comum.Usuarios(DLLSessao)
        Dim RestricoesEquipamentosUsuario As String

        RestricoesEquipamentosUsuario = objUsuarios.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)

        ' An empty restriction string means no WHERE clause, so every equipment row is listed.
        ' Otherwise the returned text is appended directly after "where id in", so it must already
        ' be a bracketed list of IDs.
        If RestricoesEquipamentosUsuario <> "" Then
            RestricoesEquipamentosUsuario = " where id in " + RestricoesEquipamentosUsuario
        End If

        Tabela_Equipamentos = objListaEquipamentos.RetornaLista(True)

        sqlSelect.Append("SELECT ID, codigo, descricao,tipo as T, on_line, Catraca")
        sqlSelect.Append(" FROM equipamentos")
        sqlSelect.Append(RestricoesEquipamentosUsuario)
        sqlSelect.Append(" ORDER BY CODIGO")
        Tabela_Grid = objComandos.RetornaTabela(sqlSelect.ToString(), 0, False)

        Tabela_Grid.Columns.Add("Tipo", Type.GetType("System.String"))

        'preenche o campo tipo da grade
        For INT_Cont = 0 To Tabela_Grid.Rows.Count - 1
            For Each item As Data.DataRow In Tabela_Equipamentos.Rows
                ' The row's type code in column T (index 3) is compared with the first field of
                ' each list row. The first match writes its second and third fields into Tipo
                ' (index 6): a list row (3, "A", "B") gives "A - B" for a record of type 3. When
                ' nothing matches, Tipo stays DBNull.
                If CInt(item(0)) = CInt(Tabela_Grid.Rows(INT_Cont)(3)) Then
                    Tabela_Grid.Rows(INT_Cont)(6) = item(1).ToString + " - " + item(2).ToString
                    Exit For
                End If
            Next
        Next

        With dgvGRADE
            'ajusta as propriedades
            .Columns.Clear()
            .DataSource = Tabela_Grid
            .Columns(0).Visible = False
            .Columns(3).Visible = False

            .Columns(1).HeaderText = "Código"
            .Columns(2).HeaderText = "Descrição"
            .Columns(6).HeaderText = "Tipo"

            .Columns(1).Width = 70
            .Columns(2).Width = 200
            .Columns(4).Width = 70
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).HeaderText = "Online"
            .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(5).Width = 70
            .Columns(5).HeaderText = "Catraca"

            .Columns(6).Width = 240
            ' Tipo keeps index 6 for code access but is displayed in position 4, ahead of the
            ' Online and Catraca columns.
            .Columns(6).DisplayIndex = 4

            If DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.ADONet Or _
                DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.SQLServer Or _
                DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.FirebirdServer Then
                Dim colunaOnLine As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
                colunaOnLine.DataPropertyName = "on_line"
                Dim colunaOnLineCopia As DataGridViewColumn = colunaOnLine

                colunaOnLineCopia.HeaderText = dgvGRADE.Columns("on_line").HeaderText
                colunaOnLineCopia.Width = dgvGRADE.Columns("on_line").Width
                colunaOnLineCopia.DisplayIndex = dgvGRADE.Columns("on_line").DisplayIndex
                colunaOnLineCopia.HeaderCell.Style.Alignment = dgvGRADE.Columns("on_line").HeaderCell.Style.Alignment

                Dim colunaCatraca As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
                colunaCatraca.DataPropertyName = "catraca"
                Dim colunaCatracaCopia As DataGridViewColumn = colunaCatraca

                colunaCatracaCopia.HeaderText = dgvGRADE.Columns("catraca").HeaderText
                colunaCatracaCopia.Width = dgvGRADE.Columns("catraca").Width
                colunaCatracaCopia.DisplayIndex = dgvGRADE.Columns("catraca").DisplayIndex
                colunaCatracaCopia.HeaderCell.Style.Alignment = dgvGRADE.Columns("catraca").HeaderCell.Style.Alignment

                .Columns.Add(colunaOnLineCopia)
                .Columns.Add(colunaCatracaCopia)

                .Columns("on_line").Visible = False
                .Columns("catraca").Visible = False
            End If
        End With

        ' The new DataTable starts with an empty RowFilter, so the search box text has to be
        ' applied again here.
        AplicaFiltro()
    End Sub

#End Region

#Region "Botões"
    ''' <summary>
    ''' Opens the detail form for the ID in hidden column 0 of the current row, and beeps when there
    ''' is no current row. btnALTERAR_Click calls this with Nothing arguments, which works because
    ''' neither argument is read.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        ' The detail form is opened first and then told which record to load. btnINCLUIR_Click
        ' opens it without calling Carrega_dados.
        Abre_Form(frmEQUIPAMENTOS_DADOS)
        frmEQUIPAMENTOS_DADOS.Carrega_dados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
    End Sub

    ''' <summary>
    ''' The confirmation text depends on the selection count, and a single row is named by its
    ''' descricao in column 2. Testa_Senha must pass before the Yes/No question appears. Rows are
    ''' then deleted one by one. The first blocked deletion shows its reason and stops the loop, so
    ''' rows processed before it are already gone. Results not listed in the Select Case move on to
    ''' the next row.
    ''' </summary>
    Private Sub btnEXCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim str_msg_conf_exc As String = ""

        ' With nothing selected, the method returns before the password prompt.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            str_msg_conf_exc = "Deseja excluir o '" + dgvGRADE.SelectedRows(0).Cells(2).Value.ToString + "' ? "
        Else
            str_msg_conf_exc = "Deseja excluir todos os registros selecionados?"
        End If

        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Exclusao) Then
            Exit Sub
        End If

        If MessageBox.Show(str_msg_conf_exc, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim objEquipamentos As Comum.Equipamentos
            Dim mensagemExcluirEquipamento As String
            Dim resultadoExclusao As Comum.Equipamentos.ResultadoExclusaoEquipamento

            Cursor.Current = Cursors.WaitCursor
            ' Disabling the button during the loop also makes dgvGRADE_KeyDown ignore the Delete
            ' key until it is re-enabled.
            btnEXCLUIR.Enabled = False
            objEquipamentos = New Comum.Equipamentos(DLLSessao)

            ' This prebuilt text is shared by the consistency and controller-ID cases. The other
            ' cases build their own text.
            mensagemExcluirEquipamento = DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) + " " + DLLSessao.TraduzPalavra("equipamento", False, False) + ", " + DLLSessao.TraduzPalavra("pois há registros em", False, False) + " " + DLLSessao.TraduzPalavra("equipamentos", False, False) + " " + DLLSessao.TraduzPalavra("ligados à ele", False, False)

            For Each itemGrid As DataGridViewRow In dgvGRADE.SelectedRows
                resultadoExclusao = objEquipamentos.ExcluirEquipamento(CInt(itemGrid.Cells(0).Value))

                Select Case resultadoExclusao
                    Case Comum.Equipamentos.ResultadoExclusaoEquipamento.RegistrosEmAcessos
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) + " " + DLLSessao.TraduzPalavra("equipamento", False, False) + ", " + DLLSessao.TraduzPalavra("pois há registros em", False, False) + " " + DLLSessao.TraduzPalavra("acessos", False, False) + " " + DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Critical)
                        Exit For
                    Case Comum.Equipamentos.ResultadoExclusaoEquipamento.RegistrosEmEquipamentosConsistencia
                        MsgBox(mensagemExcluirEquipamento, MsgBoxStyle.Critical)
                        Exit For
                    Case Comum.Equipamentos.ResultadoExclusaoEquipamento.RegistrosEmControladorID
                        MsgBox(mensagemExcluirEquipamento, MsgBoxStyle.Critical)
                        Exit For
                    Case Comum.Equipamentos.ResultadoExclusaoEquipamento.RegistrosEmRestricoesUsuarios
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir o", False, False) + " " + DLLSessao.TraduzPalavra("equipamento", False, False) + ", " + DLLSessao.TraduzPalavra("pois existem", False, False) + " " + DLLSessao.TraduzPalavra("Restrições por Usuário", False, False) + " " + DLLSessao.TraduzPalavra("associadas a ele", False, False), MsgBoxStyle.Critical)
                        Exit For
                    Case Comum.Equipamentos.ResultadoExclusaoEquipamento.RegistrosEmNiveis
                        MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este", False, False) + " " + DLLSessao.TraduzPalavra("equipamento", False, False) + ", " + DLLSessao.TraduzPalavra("pois há registros em", False, False) + " " + DLLSessao.TraduzPalavra("níveis de acesso", False, False) + " " + DLLSessao.TraduzPalavra("ligados à ele", False, False), MsgBoxStyle.Critical)
                        Exit For
                End Select
            Next

            ' The grid is reloaded whether or not the loop stopped early, so rows that were
            ' deleted disappear and the search filter is reapplied.
            Atualiza_Grade()

            btnEXCLUIR.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        'chama a tela de dados
        Abre_Form(frmEQUIPAMENTOS_DADOS)
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Close()
    End Sub
#End Region

    ''' <summary>
    ''' The Delete key runs the same flow as the button, but only while the button is enabled. This
    ''' respects both the restriction check and the disable during deletion.
    ''' </summary>
    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        If Not btnEXCLUIR.Enabled Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmEQUIPAMENTOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the notice panel centred each time the form is resized.
        modPRINCIPAL.CentralizaObjeto(pnlAVISO_PACOTES, Me)
    End Sub

    Private Sub lnkVER_PACOTES_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVER_PACOTES.LinkClicked
        ' Opens the packages page through the system's default handler for web links.
        Process.Start("http://www.fornecedor.example/paccom.html")
    End Sub

    Private Sub btnAVISO_PACOTE_MOSTRAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAVISO_PACOTE_MOSTRAR.Click
        ' Hides the notice for this form instance only. It stays hidden on later openings only
        ' through the checkbox setting.
        pnlAVISO_PACOTES.Visible = False
    End Sub

    Private Sub chkNAO_EXIBIR_NOVAMENTE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNAO_EXIBIR_NOVAMENTE.CheckedChanged
        ' Every toggle is saved at once as "True" or "False", and Ajusta_Tela reads the value the
        ' next time the form opens.
        DLLSessao.SalvarConfig("NaoExibirAvisoPacoteCom", chkNAO_EXIBIR_NOVAMENTE.Checked.ToString())
    End Sub

    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        AplicaFiltro()
    End Sub

    ''' <summary>
    ''' ORs a LIKE '%text%' test over every String-typed column of the grid's table. If codigo,
    ''' descricao and Tipo are strings and the text is "ab", the filter becomes "codigo like '%ab%'
    ''' or descricao like '%ab%' or Tipo like '%ab%'". An empty search box clears the filter.
    ''' </summary>
    Private Sub AplicaFiltro()
        Dim tabelaFiltro As DataTable = CType(dgvGRADE.DataSource, DataTable)

        ' The corrected text is used in the filter, while the search box keeps what the user typed.
        Dim textoFiltro As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(txtPESQUISA_RAPIDA.Text) Then
            Dim sbRowFilter As New System.Text.StringBuilder

            For Each column As DataColumn In tabelaFiltro.Columns
                If column.DataType Is GetType(String) Then
                    If sbRowFilter.Length > 0 Then
                        sbRowFilter.Append(" or ")
                    End If

                    sbRowFilter.Append(column.ColumnName + " like '%" + textoFiltro + "%'")
                End If
            Next

            tabelaFiltro.DefaultView.RowFilter = sbRowFilter.ToString()
        Else
            tabelaFiltro.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = tabelaFiltro
    End Sub

    Private Sub btnPACOTES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPACOTES.Click
        ' The packages button reuses the link handler, so both open the same page.
        lnkVER_PACOTES_LinkClicked(Nothing, Nothing)
    End Sub
End Class
