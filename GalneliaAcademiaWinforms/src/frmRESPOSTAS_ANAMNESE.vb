' Lists one person's anamnesis records in a grid and lets the user add, open, delete and print
' them. A caller must call InformaPessoa first, because it stores the person id that AtualizaGrade
' puts into its query and that is passed on to the detail form. On load, buttons are hidden or
' disabled according to the current user's menu and registration restrictions. Editing, deleting
' and printing act on the grid's selected rows, keyed by the hidden "id" column. The Delete key
' reuses the delete handler, and the Alterar button reuses the double-click handler.
Imports Galnelia.Academia.Relatorios
Imports Galnelia.Academia.Instrutores
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Galnelia.Comum.Usuarios
Imports Galnelia.Comum.RestricoesCadastros
Imports Galnelia.Comum.Consultas

Public Class frmRESPOSTAS_ANAMNESE

    ''' <summary>
    ''' Stays zero until InformaPessoa runs; the grid query and the detail form both read it.
    ''' </summary>
    Dim pessoa_id As Integer

    Public Sub InformaPessoa(PessoaID As Integer)
        pessoa_id = PessoaID

        Dim _pessoas As New Pessoas(DLLSessao)
        lblNOME.Text = _pessoas.RetornaNome(pessoa_id)
        ' Reloads the grid at once, so an already open form shows the new person's records.
        AtualizaGrade()
    End Sub

    Private Sub frmRESPOSTAS_ANAMNESE_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()

    End Sub

    Private Sub frmRESPOSTAS_ANAMNESE_Load(sender As Object, e As EventArgs) Handles Me.Load
        AjustaTela()
    End Sub

    Private Sub AjustaTela()
        Me.Location = New Point(50, 50)
        DLLSessao.TraduzTela(Me)

        Dim _usuarios As New Usuarios(DLLSessao)
        Dim _restricoes As New RestricoesCadastros(DLLSessao)

        ' Configuration is hidden if either menu is restricted, and Fechar moves up into its slot
        ' so no gap is left.
        If _usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1MANUTENCAO") Or _usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2FICHA_ANAMNESE_QUESTOES") Then
            btnCONFIGURAR.Visible = False
            btnFECHAR.Top = btnCONFIGURAR.Top
        End If

        ' Only the Incluir restriction is checked, yet it disables both the include and delete
        ' buttons.
        If _restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, TiposTelasCadastro.FichaAnamnese, TiposAcao.Incluir) Then
            btnINCLUIR.Enabled = False
            btnEXCLUIR.Enabled = False
        End If

    End Sub

    Sub AtualizaGrade()
        Dim _consultas As New Consultas(DLLSessao)
        Dim _sql As New System.Text.StringBuilder

        With dgvGRADE
            ' The left join keeps records whose instructor has no matching person, leaving the
            ' instructor cell empty; the newest records come first.
            _sql.Append("select a.id, a.data, i.nome as instrutor ")
            _sql.Append("from anamnese a ")
            _sql.Append("left join pessoas i on a.instrutor_id = i.id ")
            _sql.Append("where a.pessoa_id = ")
            _sql.Append(pessoa_id.ToString)
            _sql.Append(" order by data desc")

            .DataSource = _consultas.RetornaTabela(_sql.ToString)

            ' These column names come from the select's aliases, so renaming a selected field
            ' breaks the lookups.
            .Columns("id").Visible = False

            .Columns("data").HeaderText = "Data"
            .Columns("data").Width = 200

            .Columns("instrutor").HeaderText = "Instrutor"
            .Columns("instrutor").Width = 300
        End With
    End Sub

    Private Sub btnFECHAR_Click(sender As Object, e As EventArgs) Handles btnFECHAR.Click
        Close()

    End Sub

    Private Sub btnEXCLUIR_Click(sender As Object, e As EventArgs) Handles btnEXCLUIR.Click
        ' The password is asked for before the selection is checked, so the prompt appears even
        ' when no row is selected.
        If Not Testa_Senha(TipoSenha.Exclusao) Then
            Exit Sub
        End If

        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        If MsgBox("Deseja excluir os registros selecionados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' While disabled, the Delete key is also ignored, because dgvGRADE_KeyDown checks this
            ' button.
            btnEXCLUIR.Enabled = False

            Dim _fichaAnamnese As New FichaAnamnese(DLLSessao)
            ' Rows are deleted one at a time. The first not-found result ends the loop, and rows
            ' already deleted stay deleted. The grid is refreshed either way.
            For Each Linha As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case _fichaAnamnese.ExcluirFichaAnamnese(Linha.Cells("id").Value)
                    Case FichaAnamnese.ResultadoExclusaoFichaAnamnese.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case FichaAnamnese.ResultadoExclusaoFichaAnamnese.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case Else
                End Select
            Next

            AtualizaGrade()
            btnEXCLUIR.Enabled = True

        End If
    End Sub

    Private Sub btnINCLUIR_Click(sender As Object, e As EventArgs) Handles btnINCLUIR.Click
        ' No CarregaDados call follows, so the detail form opens for a new record of this person.
        frmRESPOSTAS_ANAMNESE_DADOS.InformaPessoa(pessoa_id)
        Abre_Form(frmRESPOSTAS_ANAMNESE_DADOS)

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        frmRESPOSTAS_ANAMNESE_DADOS.InformaPessoa(pessoa_id)
        Abre_Form(frmRESPOSTAS_ANAMNESE_DADOS)
        ' Only the first selected row is loaded, after the form has been opened.
        frmRESPOSTAS_ANAMNESE_DADOS.CarregaDados(dgvGRADE.SelectedRows(0).Cells("id").Value)

    End Sub

    Private Sub btnALTERAR_Click(sender As Object, e As EventArgs) Handles btnALTERAR.Click
        ' Passing Nothing works because the handler reads neither argument.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)

    End Sub

    Private Sub dgvGRADE_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvGRADE.KeyDown
        ' A button disabled by restriction or by a running deletion also blocks the Delete key.
        If Not btnEXCLUIR.Enabled Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)

        End If

    End Sub

    Private Sub btnCONFIGURAR_Click(sender As Object, e As EventArgs) Handles btnCONFIGURAR.Click
        Abre_Form(frmFICHA_ANAMNESE_QUESTOES)

    End Sub

    Private Sub btnIMPRIMIR_Click(sender As Object, e As EventArgs) Handles btnIMPRIMIR.Click
        If dgvGRADE.SelectedRows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        Dim _rel_anamnese As New Relatorios(DLLSessao)
        ' The report data is built for the first selected row only.
        Dim _st_rel_ficha As stuRELATORIO = _rel_anamnese.DtRelFichaAnamnese(dgvGRADE.SelectedRows(0).Cells("id").Value)

        Using _relatorio As New Stimulsoft.Report.StiReport
            With _relatorio
                .Load(My.Resources.rel_anamnese)
                .RegData("datatable", _st_rel_ficha.DT)
                .Dictionary.Variables("SubTitulo").Value = _st_rel_ficha.Subtitulo
                ' The label comes from a configured field name, with "Nº Provisório" as the
                ' fallback, and is upper-cased.
                .Dictionary.Variables("NomeNFolha").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório").ToUpper
                .Dictionary.Synchronize()

                ConfiguraRelatorio(_relatorio, _st_rel_ficha.Logo, DLLSessao.CaminhoApp, NomePrograma)
                ' Show(True) opens the preview as a dialog, so the report is disposed only after
                ' the preview closes.
                .Show(True)
            End With
        End Using
    End Sub

End Class
