' Edits one training sheet in a form with three exercise grids: pre-training, training and
' post-training. The constructor prepares the three tables and translates the screen. Load then
' positions the form, sets default values and fills the combos. CarregaDados reads a saved sheet
' into the controls and has PreencheDatatable append each item type to its table. InformaPessoa
' sets the person, and the instructor id is kept in txtINSTRUTOR.Tag. Concluir asks for a
' password, sends the data, and on success closes and refreshes frmFICHA_TREINO.
Imports Galnelia.Comum
Imports Galnelia.Academia

Partial Public Class frmFICHA_TREINO_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There is one table per training type, and PreencheDatatable selects the table from the type
    ''' it is given. Rows are only appended, never cleared, so loading a sheet twice duplicates its
    ''' items.
    ''' </summary>
    Private DtTreinoPre As New DataTable
    Private DtTreino As New DataTable
    Private DtTreinoPos As New DataTable

    Public Sub New()
        InitializeComponent()

        CriaDatatablesTreinos()

        DLLSessao.TraduzTela(Me, ToolTip, False, False)
        DLLSessao.TraduzGrid(dgvGRADEPRE, True)
        DLLSessao.TraduzGrid(dgvGRADETREINO, True)
        DLLSessao.TraduzGrid(dgvGRADEPOS, True)

    End Sub

    ''' <summary>
    ''' Load runs when the form is first shown, so AjustaTela resets the date to today and the cycle
    ''' to "A". Values that CarregaDados writes to mskDATA and txtCICLO therefore survive only if it
    ''' is called after the form is shown.
    ''' </summary>
    Private Sub frmFICHA_TREINO_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AjustaTela()
        Enche_combos()

    End Sub

    ''' <summary>
    ''' If LocalizarFichaTreino returns False, nothing changes: ficha_treino_id, the fields and the
    ''' grids keep their current contents.
    ''' </summary>
    Public Sub CarregaDados(ByVal FichaTreinoID As Integer)

        Dim FichaTreino As New FichaTreino(DLLSessao)

        Dim FichaTreinoC As New FichaTreino.stFichaTreino
        Dim FichaTreinoItem As New FichaTreino.stFichaTreinoItens

        Dim Pessoa As New Pessoas(DLLSessao)
        Dim Usuario As New Usuarios(DLLSessao)

        If FichaTreino.LocalizarFichaTreino(FichaTreinoID, FichaTreinoC) = True Then

            Me.ficha_treino_id = FichaTreinoID

            mskDATA.Text = FichaTreinoC.Data.ToString("dd/MM/yyyy")
            ' An instructor id of zero or less leaves txtINSTRUTOR and its Tag untouched.
            If FichaTreinoC.InstrutorID > 0 Then
                txtINSTRUTOR.Text = Pessoa.RetornaNome(FichaTreinoC.InstrutorID)
                txtINSTRUTOR.Tag = FichaTreinoC.InstrutorID
            End If
            txtCICLO.Text = FichaTreinoC.Ciclo
            txtOBSERVACAO.Text = FichaTreinoC.Observacoes
            chkVENCIDO.Checked = FichaTreinoC.Vencida

            mskDATA.Text = FichaTreinoC.Data.ToString("dd/MM/yyyy")
            ' For a Date, Nothing is the default date, so a sheet with no re-evaluation date shows
            ' an empty mask.
            If FichaTreinoC.Reavaliacao <> Nothing Then
                mskREAVALIACAO.Text = FichaTreinoC.Reavaliacao.ToString("dd/MM/yyyy")
            Else
                mskREAVALIACAO.Text = ""
            End If

            PreencheDatatable(FichaTreino.LocalizarFichaTreinoItem(Me.ficha_treino_id, FichaTreino.TipoTreino.PreTreino), FichaTreino.TipoTreino.PreTreino)
            PreencheDatatable(FichaTreino.LocalizarFichaTreinoItem(Me.ficha_treino_id, FichaTreino.TipoTreino.Treino), FichaTreino.TipoTreino.Treino)
            PreencheDatatable(FichaTreino.LocalizarFichaTreinoItem(Me.ficha_treino_id, FichaTreino.TipoTreino.PosTreino), FichaTreino.TipoTreino.PosTreino)

            ' The ordem value stays in each table for ordering but is hidden from the user.
            dgvGRADEPRE.Columns.Item("ordem").Visible = False
            dgvGRADETREINO.Columns.Item("ordem").Visible = False
            dgvGRADEPOS.Columns.Item("ordem").Visible = False

            ' The audit panel appears only for a sheet that was found. The "altered" line is
            ' filled only when an altering user id above zero exists.
            pnlUSUARIOS.Visible = True
            txtINCLUIDO.Text = Usuario.RetornaNome(FichaTreinoC.ControleReg.CriacaoIDUsuario) & " - " & FichaTreinoC.ControleReg.CriacaoData.ToString("dd/MM/yyyy HH:mm:ss")
            If FichaTreinoC.ControleReg.AlteracaoIDUsuario > 0 Then
                txtALTERADO.Text = Usuario.RetornaNome(FichaTreinoC.ControleReg.AlteracaoIDUsuario) & " - " & FichaTreinoC.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the six named columns row by row. For example, 3 source rows of type Treino add 3
    ''' rows to DtTreino. Any type other than PreTreino or Treino goes to DtTreinoPos.
    ''' </summary>
    Private Sub PreencheDatatable(ByVal tabela As DataTable, ByVal TipoTreino As FichaTreino.TipoTreino)

        Dim FichaTreino As New FichaTreino(DLLSessao)

        ' An empty source table leaves the target table unchanged.
        If tabela.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim novaLinha As DataRow

        Dim dt As DataTable

        If TipoTreino = FichaTreino.TipoTreino.PreTreino Then
            dt = DtTreinoPre
        ElseIf TipoTreino = FichaTreino.TipoTreino.Treino Then
            dt = DtTreino
        Else
            dt = DtTreinoPos
        End If

        For i As Integer = 0 To tabela.Rows.Count - 1


            novaLinha = dt.NewRow


            novaLinha("ordem") = tabela.Rows(i).Item("ordem")
            novaLinha("exercicio_id") = tabela.Rows(i).Item("exercicio_id")
            novaLinha("exercicio_descricao") = tabela.Rows(i).Item("exercicio_descricao")
            novaLinha("serie") = tabela.Rows(i).Item("serie")
            novaLinha("repeticoes") = tabela.Rows(i).Item("repeticoes")
            novaLinha("carga") = tabela.Rows(i).Item("carga")

            dt.Rows.Add(novaLinha)

        Next
    End Sub

    Private Sub Enche_combos()

        Dim consultas As New Galnelia.Comum.Consultas(DLLSessao)
        Dim tabela As DataTable

        ' The exercise combo lists the exercicios rows by name and uses id as the selected value.
        tabela = consultas.RetornaTabela("select id, nome from exercicios order by nome", 0, False)
        With cboExercicio
            .DisplayMember = "nome"
            .ValueMember = "id"
            .DataSource = tabela
        End With

        ' The items are translated, but the saved setting is compared with the untranslated
        ' "Matricial". Any other value, including an empty one, selects index 0.
        With cboFICHA_TIPOIMPRESSAO.Items
            .Add(DLLSessao.TraduzPalavra("Convencional", False, False))
            .Add(DLLSessao.TraduzPalavra("Matricial", False, False))
        End With

        If DLLSessao.LerConfig("ULT_TIPO_IMPRESSAO_FICHA_TREINO") = "Matricial" Then
            cboFICHA_TIPOIMPRESSAO.SelectedIndex = 1
        Else
            cboFICHA_TIPOIMPRESSAO.SelectedIndex = 0
        End If

    End Sub

    Private Sub AjustaTela()


        ' The size follows frmPRINCIPAL. For example, a 1280x800 main form gives 1250x670.
        Me.Location = New Point(0, 0)
        Me.Size = New Size(frmPRINCIPAL.Width - 30, frmPRINCIPAL.Height - 130)

        ' This assumes the tab control has at least three pages.
        TabControl1.TabPages(0).Text = DLLSessao.TraduzPalavra(TabControl1.TabPages(0).Text, False, False)
        TabControl1.TabPages(1).Text = DLLSessao.TraduzPalavra(TabControl1.TabPages(1).Text, False, False)
        TabControl1.TabPages(2).Text = DLLSessao.TraduzPalavra(TabControl1.TabPages(2).Text, False, False)

        CentralizaObjeto(pnlExercicio, Me)
        mskDATA.Text = Now.Date.ToString("dd/MM/yyyy")
        txtCICLO.Text = "A"


        Dim restricoes As New RestricoesCadastros(DLLSessao)
        ' A restriction only disables Concluir; nothing in this form enables it again.
        If restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Incluir) = True Then
            btnCONCLUIR.Enabled = False
        End If


    End Sub

    Public Sub InformaPessoa(ByVal PessoaID As Integer)
        Me.pessoa_id = PessoaID

        Dim pessoa As New Pessoas(DLLSessao)
        txtNOME_PESSOA.Text = pessoa.RetornaNome(Me.pessoa_id)

    End Sub

#Region "Intrutor"

    Private Sub btnINSTRUTOR_PROCURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINSTRUTOR_PROCURAR.Click

        ' A result of zero or less means nothing was chosen, so the current instructor is kept.
        Dim instrutor_id As Integer = AbrePessoasProcura(False, False, 0)

        If instrutor_id > 0 Then
            Dim pessoas As New Pessoas(DLLSessao)

            txtINSTRUTOR.Text = pessoas.RetornaNome(instrutor_id)
            txtINSTRUTOR.Tag = instrutor_id
        End If

    End Sub

    Private Sub btnINSTRUTOR_LIMPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINSTRUTOR_LIMPAR.Click

        txtINSTRUTOR.Clear()
        ' A Tag of Nothing marks that no instructor is selected.
        txtINSTRUTOR.Tag = Nothing

    End Sub

#End Region

    Private Sub chkVENCIDO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVENCIDO.CheckedChanged

        ' Each control is enabled exactly when the sheet is not expired. An expired sheet is
        ' therefore read-only for dates, texts, item buttons and the instructor, while chkVENCIDO
        ' and Concluir stay usable. Setting Checked in CarregaDados fires this handler whenever
        ' the value changes.
        mskREAVALIACAO.Enabled = chkVENCIDO.Checked = False
        btnREAVALIACAO.Enabled = chkVENCIDO.Checked = False
        mskDATA.Enabled = chkVENCIDO.Checked = False
        btnDATA.Enabled = chkVENCIDO.Checked = False
        txtCICLO.Enabled = chkVENCIDO.Checked = False
        txtOBSERVACAO.Enabled = chkVENCIDO.Checked = False
        btnSUBIRORDEMPRE.Enabled = chkVENCIDO.Checked = False
        btnDESCERORDEMPRE.Enabled = chkVENCIDO.Checked = False
        btnADICIONARPRE.Enabled = chkVENCIDO.Checked = False
        btnREMOVERPRE.Enabled = chkVENCIDO.Checked = False
        btnSUBIRORDEMTREINO.Enabled = chkVENCIDO.Checked = False
        btnDESCERORDEMTREINO.Enabled = chkVENCIDO.Checked = False
        btnADICIONARTREINO.Enabled = chkVENCIDO.Checked = False
        btnREMOVERTREINO.Enabled = chkVENCIDO.Checked = False
        btnSUBIRORDEMPOS.Enabled = chkVENCIDO.Checked = False
        btnDESCERORDEMPOS.Enabled = chkVENCIDO.Checked = False
        btnADICIONARPOS.Enabled = chkVENCIDO.Checked = False
        btnREMOVERPOS.Enabled = chkVENCIDO.Checked = False
        btnINSTRUTOR_PROCURAR.Enabled = chkVENCIDO.Checked = False
        btnINSTRUTOR_LIMPAR.Enabled = chkVENCIDO.Checked = False

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' If the password check fails, the method returns without sending any data.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If


        ' When EnviaDados returns False, the form stays open with its data. On success, the list
        ' form's grid and combos are refreshed after this form closes.
        If EnviaDados() Then
            Me.Close()

            frmFICHA_TREINO.AtualizaGrade()
            frmFICHA_TREINO.EncheCombos()

        End If

    End Sub

End Class
