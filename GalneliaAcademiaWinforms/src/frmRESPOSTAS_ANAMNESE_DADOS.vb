' Form that records or edits one anamnesis questionnaire for a person. On load, AjustaTela sizes
' and translates the form, defaults the date and may disable saving; ColocaQuestoes builds the
' questions from the database as a bold label per question, each followed by a FlowLayoutPanel of
' alternative controls tagged with their alternative id. Callers set the person with InformaPessoa
' and, when editing, call CarregaDados, which walks those panels to mark stored answers, so it
' must run after the load has built them. Confirming saves the header, then deletes and rewrites
' every answer from the same controls and refreshes the list form's grid.
Imports System.Text

Public Class frmRESPOSTAS_ANAMNESE_DADOS
    ''' <summary>
    ''' anamnese_id stays 0 for a new record and is set by CarregaDados or after a successful
    ''' insert; pessoa_id stays 0 until InformaPessoa is called.
    ''' </summary>
    Private anamnese_id, pessoa_id As Integer

    Public Sub CarregaDados(ByVal AnamneseID As Integer)
        Dim fa As New Academia.FichaAnamnese(DLLSessao)
        Dim pes As New Academia.Pessoas(DLLSessao)
        Dim use As New Comum.Usuarios(DLLSessao)
        Dim itens As New Academia.FichaAnamnese.stFichaAnamnese

        ' When no record is found nothing is filled and anamnese_id stays 0, so a later save
        ' inserts instead of altering.
        If fa.LocalizarFichaAnamnese(AnamneseID, itens) = True Then
            anamnese_id = AnamneseID
            mskDATA.Text = itens.Data.ToString("dd/MM/yyyy")

            ' An InstrutorID of 0 means no instructor; the id kept in Tag is what the save reads
            ' back.
            If itens.InstrutorID > 0 Then
                txtINSTRUTOR.Text = pes.RetornaNome(itens.InstrutorID)
                txtINSTRUTOR.Tag = itens.InstrutorID
            End If

            ' Only FlowLayoutPanel children carry answers; the question labels sit directly in
            ' pnlQUESTOES and are skipped. Each control's Tag holds the alternative id assigned in
            ' ColocaQuestoes, and each one triggers its own lookup.
            For Each ctr As Control In pnlQUESTOES.Controls
                If TypeOf (ctr) Is FlowLayoutPanel Then
                    For Each ctr2 As Control In ctr.Controls

                        If TypeOf (ctr2) Is System.Windows.Forms.CheckBox Then
                            ' Check and option answers are stored as the text "True"; any other
                            ' returned value leaves the box unchecked, and nothing here ever
                            ' unchecks a box.
                            If fa.RetornaRespostaAnamnese(AnamneseID, CInt(ctr2.Tag)).Equals("True") = True Then
                                CType(ctr2, CheckBox).Checked = True
                            End If
                        ElseIf TypeOf (ctr2) Is System.Windows.Forms.RadioButton Then
                            If fa.RetornaRespostaAnamnese(AnamneseID, CInt(ctr2.Tag)).Equals("True") = True Then
                                CType(ctr2, RadioButton).Checked = True
                            End If
                        ElseIf TypeOf (ctr2) Is Galnelia.ControlsNet.secTEXT Then
                            ctr2.Text = fa.RetornaRespostaAnamnese(AnamneseID, CInt(ctr2.Tag))
                        End If
                    Next
                End If
            Next

            ' The audit panel appears only for an existing record.
            pnlUSUARIOS.Visible = True
            txtINCLUIDO.Text = use.RetornaNome(itens.ControleReg.CriacaoIDUsuario) & " - " & itens.ControleReg.CriacaoData.ToString("dd/MM/yyyy HH:mm:ss")

            ' An AlteracaoIDUsuario of 0 means the record was never altered, so the box stays
            ' blank.
            If itens.ControleReg.AlteracaoIDUsuario > 0 Then
                txtALTERADO.Text = use.RetornaNome(itens.ControleReg.AlteracaoIDUsuario) & " - " & itens.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")
            End If

        End If
    End Sub

    ''' <summary>
    ''' The id is only stored and shown here; it becomes itens.PessoaID when saving.
    ''' </summary>
    Public Sub InformaPessoa(ByVal PessoaID As Integer)
        pessoa_id = PessoaID

        Dim pes As New Academia.Pessoas(DLLSessao)
        lblNOME.Text = pes.RetornaNome(pessoa_id)
    End Sub

    Private Sub AjustaTela()
        Me.Location = New System.Drawing.Point(0, 0)
        ' The form fills the main window minus a 30 px width and 130 px height margin.
        Me.Size = New System.Drawing.Size(frmPRINCIPAL.Width - 30, frmPRINCIPAL.Height - 130)

        'Traduz a tela
        DLLSessao.TraduzTela(Me, ToolTip1)

        ' Today's date is the default; CarregaDados overwrites it for an existing record.
        mskDATA.Text = Now.Date.ToString("dd/MM/yyyy")

        'Verifica se pode salvar
        Dim rest As New Comum.RestricoesCadastros(DLLSessao)
        ' A True result means the user is restricted from altering person registrations, which
        ' also blocks saving this questionnaire.
        If rest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Pessoas, Comum.RestricoesCadastros.TiposAcao.Alterar) = True Then
            btnCONCLUIR.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rows come sorted by question order, then alternative id, so a question's alternatives arrive
    ''' together; qst_id tracks the current question and a change starts a new label and panel. The
    ''' inner join leaves out questions with no alternatives.
    ''' </summary>
    Private Sub ColocaQuestoes()
        Dim bd As New Comum.Consultas(DLLSessao)
        Dim sql As New StringBuilder
        Dim ctr As Control = Nothing
        Dim qst_id As Integer = 0
        Dim pnl As FlowLayoutPanel = Nothing

        sql.Append("select q.id as questao_id, q.descricao as questao, a.id as alternativa_id, a.descricao as alternativa, a.tamanho, a.tipo_campo ")
        sql.Append("from anamnese_questoes q ")
        sql.Append("inner join anamnese_alternativas a on a.anamnese_questao_id = q.id ")
        sql.Append("order by q.ordem, a.id")

        Using dt As DataTable = bd.RetornaTabela(sql.ToString)
            For Each dr As DataRow In dt.Rows
                ' Example: rows (q3,a7), (q3,a8), (q5,a9). The first row starts question 3, the
                ' second joins its panel, the third flushes panel 3 into pnlQUESTOES and starts
                ' question 5.
                If CInt(dr("questao_id")) <> qst_id Then
                    qst_id = CInt(dr("questao_id"))

                    ' A panel is added only when flushed, after its label is already in place,
                    ' keeping label-then-panel order; empty panels are never added.
                    If pnl IsNot Nothing AndAlso pnl.Controls.Count > 0 Then
                        pnlQUESTOES.Controls.Add(pnl)
                        pnlQUESTOES.SetFlowBreak(pnl, True)
                    End If

                    ctr = CriaLabel(dr("questao").ToString)
                    ctr.Font = New System.Drawing.Font(ctr.Font, FontStyle.Bold)
                    pnlQUESTOES.Controls.Add(ctr)
                    pnlQUESTOES.SetFlowBreak(ctr, True)

                    ' The small starting height is grown by AutoSize as controls are added.
                    Dim nPnl As New FlowLayoutPanel
                    nPnl.AutoSize = True
                    nPnl.Height = 5

                    pnl = nPnl
                End If

                Select Case CType(dr("tipo_campo"), Academia.FichaAnamnese.TipoCampo)
                    Case Academia.FichaAnamnese.TipoCampo.CheckBox
                        ctr = CriaCheckBox(dr("alternativa").ToString)
                    Case Academia.FichaAnamnese.TipoCampo.OptionBox
                        ctr = CriaOptionBox(dr("alternativa").ToString)
                    Case Academia.FichaAnamnese.TipoCampo.TextBox
                        ' A text alternative's description becomes a separate untagged label
                        ' before the field; load and save ignore labels, so it never counts as an
                        ' answer.
                        If dr("alternativa") IsNot DBNull.Value AndAlso String.IsNullOrEmpty(dr("alternativa").ToString) = False Then
                            pnl.Controls.Add(CriaLabel(dr("alternativa").ToString))
                        End If

                        ctr = CriaTextBox(CInt(dr("tamanho")))
                End Select

                ' This Tag is the key that both CarregaDados and the save use to match controls to
                ' alternatives.
                ctr.Tag = CInt(dr("alternativa_id"))
                pnl.Controls.Add(ctr)
            Next
        End Using

        ' The loop flushes a panel only when the question changes, so the last question's panel is
        ' added here.
        If pnl IsNot Nothing AndAlso pnl.Controls.Count > 0 Then
            pnlQUESTOES.Controls.Add(pnl)
            pnlQUESTOES.SetFlowBreak(pnl, True)
        End If
    End Sub

    ''' <summary>
    ''' Shares the form's colour and font; the 10 px top padding spaces each label from what
    ''' precedes it.
    ''' </summary>
    Private Function CriaLabel(ByVal Texto As String) As Label
        Dim lbl As New Label

        lbl.Text = Texto
        lbl.AutoSize = True
        lbl.ForeColor = Me.ForeColor
        lbl.Font = Me.Font
        lbl.Padding = New Padding(0, 10, 0, 0)

        Return lbl
    End Function

    Private Function CriaCheckBox(ByVal Texto As String) As CheckBox
        Dim box As New System.Windows.Forms.CheckBox

        box.Text = Texto
        box.AutoSize = True
        box.ForeColor = Me.ForeColor
        box.Font = Me.Font
        box.Padding = New Padding(0, 5, 0, 0)

        Return box
    End Function

    Private Function CriaOptionBox(ByVal Texto As String) As RadioButton
        Dim opt As New System.Windows.Forms.RadioButton

        opt.Text = Texto
        opt.AutoSize = True
        opt.ForeColor = Me.ForeColor
        opt.Font = Me.Font
        opt.Padding = New Padding(0, 5, 0, 0)

        Return opt
    End Function

    ''' <summary>
    ''' Width allows 9 px per permitted character, so a tamanho of 20 gives a 180 px box.
    ''' </summary>
    Private Function CriaTextBox(ByVal Tamanho As Integer) As Galnelia.ControlsNet.secTEXT
        Dim txt As New Galnelia.ControlsNet.secTEXT

        txt.ForeColor = Me.ForeColor
        txt.Font = Me.Font
        txt.MaxLength = Tamanho
        txt.Width = Tamanho * 9

        Return txt
    End Function

    'EVENTOS
    Private Sub frmRESPOSTAS_ANAMNESE_DADOS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        ColocaQuestoes()

    End Sub

    Private Sub btnDATA_Click(sender As System.Object, e As System.EventArgs) Handles btnDATA.Click
        ' Adding pnlDADOS's offsets turns mskDATA's panel-relative position into the coordinates
        ' mc uses, placing the calendar just right of the date box.
        mc.Left = mskDATA.Left + mskDATA.Width + pnlDADOS.Left
        mc.Top = mskDATA.Top + pnlDADOS.Top

        ' The calendar is preset only when the typed text parses as a date.
        If IsDate(mskDATA.Text) = True Then mc.SetDate(CDate(mskDATA.Text))

        mc.Visible = True
        mc.BringToFront()
    End Sub

    Private Sub mc_DateSelected(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        mc.Visible = False
    End Sub

    Private Sub btnINSTRUTOR_LIMPAR_Click(sender As System.Object, e As System.EventArgs) Handles btnINSTRUTOR_LIMPAR.Click
        txtINSTRUTOR.Clear()
        ' Clearing Tag makes the save send InstrutorID 0.
        txtINSTRUTOR.Tag = Nothing
    End Sub

    Private Sub btnINSTRUTOR_PROCURAR_Click(sender As System.Object, e As System.EventArgs) Handles btnINSTRUTOR_PROCURAR.Click
        Dim intructor_id As Integer

        ' A result of 0 or less means nothing was chosen and the current instructor stays.
        intructor_id = AbrePessoasProcura(False, False, 0)

        If intructor_id > 0 Then
            Dim pes As New Academia.Pessoas(DLLSessao)
            txtINSTRUTOR.Text = pes.RetornaNome(intructor_id)
            txtINSTRUTOR.Tag = intructor_id
        End If
    End Sub

    Private Sub btnCANCELAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnCONCLUIR.Click

        ' The password check runs before anything is read or written.
        If Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) = False Then Exit Sub

        Dim fa As New Academia.FichaAnamnese(DLLSessao)
        Dim resgrav As Academia.FichaAnamnese.ResultadoGravacaoFichaAnamnese
        Dim itens As New Academia.FichaAnamnese.stFichaAnamnese
        Dim resposta As New Academia.FichaAnamnese.stFichaAnamneseResposta

        itens.PessoaID = pessoa_id
        ' The TryParse result is ignored; unparsable text leaves Data at its default value, which
        ' goes to the save call as is.
        Date.TryParse(mskDATA.Text, itens.Data)

        If txtINSTRUTOR.Tag Is Nothing Then
            itens.InstrutorID = 0
        Else
            itens.InstrutorID = CInt(txtINSTRUTOR.Tag)
        End If

        ' anamnese_id decides between inserting a new record and altering the loaded one.
        If anamnese_id = 0 Then
            resgrav = fa.IncluirFichaAnamnese(itens)
        Else
            resgrav = fa.AlterarFichaAnamnese(anamnese_id, itens)
        End If


        ' Every result not named below, including success, falls into Case Else, the only branch
        ' that writes answers and closes the form.
        Select Case resgrav
            Case Academia.FichaAnamnese.ResultadoGravacaoFichaAnamnese.DataVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Data") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                mskDATA.Focus()
            Case Academia.FichaAnamnese.ResultadoGravacaoFichaAnamnese.DataJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe uma") & " '" & DLLSessao.TraduzPalavra("Ficha de Anamnese") & "' " & DLLSessao.TraduzPalavra("cadastrada nesta data para essa pessoa").ToLower, MsgBoxStyle.Exclamation)
                mskDATA.Focus()
            Case Academia.FichaAnamnese.ResultadoGravacaoFichaAnamnese.PessoaVazia
                MsgBox(DLLSessao.TraduzPalavra("Seleciona uma") & " '" & DLLSessao.TraduzPalavra("Pessoa") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Case Academia.FichaAnamnese.ResultadoGravacaoFichaAnamnese.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
            Case Academia.FichaAnamnese.ResultadoGravacaoFichaAnamnese.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
            Case Else
                If anamnese_id = 0 Then
                    ' The new record's id is looked up by date and person, the pair the
                    ' DataJaExiste result refers to.
                    anamnese_id = fa.RetornaAnamneseID(itens.Data, itens.PessoaID)
                End If

                ' One structure is reused for every insert; only AlternativaID and Resposta change
                ' per control.
                resposta.AnamneseID = anamnese_id

                ' All stored answers are deleted first, then only checked boxes and non-blank text
                ' fields are inserted, so an unchecked box leaves no row.
                fa.ApagaRespostasAnamnese(anamnese_id)

                For Each ctr As Control In pnlQUESTOES.Controls
                    If TypeOf (ctr) Is FlowLayoutPanel Then
                        For Each ctr2 As Control In ctr.Controls
                            If TypeOf (ctr2) Is CheckBox Then
                                If CType(ctr2, CheckBox).Checked = True Then
                                    resposta.AlternativaID = CInt(ctr2.Tag)
                                    resposta.Resposta = "True"
                                    fa.InsereRespostaAnamnese(resposta)
                                End If
                            ElseIf TypeOf (ctr2) Is RadioButton Then
                                If CType(ctr2, RadioButton).Checked = True Then
                                    resposta.AlternativaID = CInt(ctr2.Tag)
                                    resposta.Resposta = "True"
                                    fa.InsereRespostaAnamnese(resposta)
                                End If
                            ElseIf TypeOf (ctr2) Is Galnelia.ControlsNet.secTEXT Then
                                ' Whitespace-only text is skipped, but non-blank text is stored
                                ' untrimmed.
                                If String.IsNullOrEmpty(ctr2.Text.Trim()) = False Then
                                    resposta.AlternativaID = CInt(ctr2.Tag)
                                    resposta.Resposta = ctr2.Text
                                    fa.InsereRespostaAnamnese(resposta)
                                End If
                            End If
                        Next
                    End If
                Next

                ' After closing, the list form's grid is refreshed to show the saved record.
                Me.Close()
                frmRESPOSTAS_ANAMNESE.AtualizaGrade()
        End Select

    End Sub

End Class
