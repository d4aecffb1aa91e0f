' Lets the user enter or edit the numeric answers of an evaluation sheet for one person, with a
' date and an optional instructor. On load the form builds one bold label and one numeric answer
' box per question from avaliacao_questoes, and tags each box with its question id. CarregaDados
' then fills those boxes, so it finds them only after Load has run. InformaPessoa sets the person
' who is saved with the sheet. Concluir validates the input and asks for a password, then inserts
' or updates the sheet header and replaces all of its answers.
Imports Galnelia.Comum
Imports Galnelia.ControlsNet
Imports Galnelia.AcademiaWinforms.modPRINCIPAL

Public Class frmRESPOSTAS_AVALIACAO_DADOS

    ''' <summary>
    ''' Holds 0 while the sheet is new, which makes Concluir insert. CarregaDados sets it for an
    ''' existing sheet, and Concluir sets it after a successful insert.
    ''' </summary>
    Dim avaliacao_id As Integer
    ''' <summary>
    ''' Set only by InformaPessoa and sent as PessoaID when saving, so a caller that skips
    ''' InformaPessoa saves with 0.
    ''' </summary>
    Dim pessoa_id As Integer


    ''' <summary>
    ''' Fills the form only when the sheet is found. If it is not found, avaliacao_id keeps its
    ''' value and the form stays in insert mode.
    ''' </summary>
    Public Sub CarregaDados(ByVal AvaliacaoID As Integer)
        Dim objAvaliacao As New Academia.FichaAvaliacao(DLLSessao)
        Dim stAvaliacao As New Academia.FichaAvaliacao.stFichaAvaliacao
        Dim objPessoas As New Academia.Pessoas(DLLSessao)
        Dim objUsuarios As New Usuarios(DLLSessao)

        If objAvaliacao.LocalizarFichaAvaliacao(AvaliacaoID, stAvaliacao) Then
            avaliacao_id = AvaliacaoID

            mskDATA.Text = stAvaliacao.Data.ToString("dd/MM/yyyy")

            If stAvaliacao.InstrutorID > 0 Then
                txtINSTRUTOR.Text = objPessoas.RetornaNome(stAvaliacao.InstrutorID)
                txtINSTRUTOR.Tag = stAvaliacao.InstrutorID
            End If

            ' Each FlowLayoutPanel made by ColocaQuestoes holds exactly one answer box, whose Tag
            ' is the question id used in the lookup below.
            For Each flow As Control In pnlQUESTOES.Controls
                If TypeOf flow Is FlowLayoutPanel Then
                    For Each c As Control In flow.Controls
                        c.Text = objAvaliacao.RetornaRespostaAvaliacao(AvaliacaoID, CInt(c.Tag)).ToString()
                    Next
                End If
            Next

            pnlUSUARIOS.Visible = True
            txtINCLUIDO.Text = objUsuarios.RetornaNome(stAvaliacao.ControleReg.CriacaoIDUsuario) + " - " + stAvaliacao.ControleReg.CriacaoData.ToString("dd/MM/yyyy HH:mm:ss")

            ' The altered-by line is written only when the sheet has an alteration user, so
            ' otherwise txtALTERADO keeps whatever text it had.
            If stAvaliacao.ControleReg.AlteracaoIDUsuario > 0 Then
                txtALTERADO.Text = objUsuarios.RetornaNome(stAvaliacao.ControleReg.AlteracaoIDUsuario) + " - " + stAvaliacao.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")
            End If
        End If
    End Sub

    Public Sub InformaPessoa(ByVal PessoaID As Integer)
        ' Translates the form's captions and tooltips before the person's name is shown.
        DLLSessao.TraduzTela(Me, ToolTip1)

        pessoa_id = PessoaID

        Dim objPessoas As New Academia.Pessoas(DLLSessao)
        lblNOME.Text = objPessoas.RetornaNome(pessoa_id)
    End Sub

    Private Sub AjustaTela()
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Size = New System.Drawing.Size(frmPRINCIPAL.Width - 30, frmPRINCIPAL.Height - 130)

        ' Defaults the date to today. CarregaDados overwrites it when an existing sheet is loaded
        ' afterwards.
        mskDATA.Text = Now.Date.ToString("dd/MM/yyyy")

        Dim objRestricoes As New RestricoesCadastros(DLLSessao)

        ' When the current user is restricted from altering on the Pessoas screen, the data can
        ' still be viewed but not saved.
        If objRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Alterar) Then
            btnCONCLUIR.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Widest measured question text in pixels, raised by each CriaLabel call and never reset.
    ''' AjustaTamanhoLabels uses it to give all labels one width.
    ''' </summary>
    Dim _maiorLabelLargura As Integer

    ''' <summary>
    ''' Emits controls in the order label, panel, label, panel. Each question's panel is added at
    ''' the start of the next iteration, so it lands after its own label, and its flow break starts
    ''' the next question on a new row.
    ''' </summary>
    Private Sub ColocaQuestoes()
        Dim consultas As New Consultas(DLLSessao)

        Dim lbl As Control = Nothing
        Dim txtResposta As Control
        Dim linha As Integer = 0
        Dim area As FlowLayoutPanel = Nothing

        Dim sql As New Text.StringBuilder

        sql.Append("select q.id as questao_id, q.descricao as questao ")
        sql.Append("from avaliacao_questoes q ")
        sql.Append("order by q.ordem")

        Dim dt As DataTable
        dt = consultas.RetornaTabela(sql.ToString, 0)

        Try
            For Each row As DataRow In dt.Rows

                ' Adds the previous question's answer panel, which is still pending.
                If area IsNot Nothing AndAlso area.Controls.Count > 0 Then
                    pnlQUESTOES.Controls.Add(area)
                    pnlQUESTOES.SetFlowBreak(area, True)
                End If

                lbl = CriaLabel(row("questao").ToString)
                lbl.Font = New Font(lbl.Font, FontStyle.Bold)
                pnlQUESTOES.Controls.Add(lbl)

                area = New FlowLayoutPanel
                area.AutoSize = True
                area.Height = 5

                ' 15 characters at 9 pixels each gives a 135-pixel box.
                txtResposta = CriaTextBox(15)
                txtResposta.Tag = CInt(row("questao_id"))
                area.Controls.Add(txtResposta)
            Next
        Finally
            If dt IsNot Nothing Then dt.Dispose()
        End Try

        ' Touches only labels, so it can run before the last panel is added.
        AjustaTamanhoLabels()

        ' The final question's panel has no following iteration to add it, so it is added here.
        If area IsNot Nothing AndAlso area.Controls.Count > 0 Then
            pnlQUESTOES.Controls.Add(area)
            pnlQUESTOES.SetFlowBreak(area, True)
        End If

    End Sub

    ''' <summary>
    ''' Gives every label the same width so the answer boxes line up in one column. For example, a
    ''' widest text of 200 gives 200 + 20 + 50 = 270 pixels.
    ''' </summary>
    Private Sub AjustaTamanhoLabels()
        For Each c As Control In pnlQUESTOES.Controls
            If TypeOf c Is Label Then
                CType(c, Label).AutoSize = False
                c.Width = CInt(_maiorLabelLargura + (_maiorLabelLargura * 0.1)) + 50
            End If
        Next
    End Sub

    Private Function CriaLabel(ByVal Texto As String) As Label
        Dim lbl As New Label
        lbl.Text = Texto
        lbl.AutoSize = True
        lbl.ForeColor = Me.ForeColor
        lbl.Font = Me.Font
        lbl.Padding = New Padding(0, 10, 0, 0)

        ' Measures with the form's regular font, because the caller switches the label to bold
        ' only after this returns.
        Dim gr As Graphics = Graphics.FromHwnd(lbl.Handle)
        Dim newWidth As Integer = gr.MeasureString(lbl.Text, lbl.Font).ToSize().Width
        gr.Dispose()

        If newWidth > _maiorLabelLargura Then
            _maiorLabelLargura = newWidth
        End If

        Return lbl
    End Function

    Private Function CriaTextBox(ByVal Tamanho As Integer) As secTEXT
        Dim txt As New secTEXT

        txt.ForeColor = Me.ForeColor
        txt.Font = Me.Font
        txt.MaxLength = Tamanho
        txt.Width = Tamanho * 9

        AddHandler txt.KeyPress, AddressOf txt_KeyPress
        Return txt
    End Function

    ''' <summary>
    ''' Rejects any key that is not a digit, not in CharsPermitidos, and not a comma. A comma is
    ''' accepted only while the box has none, so "12,5" can be typed but a second comma is blocked.
    ''' </summary>
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (Not Char.IsDigit(e.KeyChar) And Not CharsPermitidos(e.KeyChar)) AndAlso Not (e.KeyChar = ","c AndAlso Not CType(sender, secTEXT).Text.Contains(",")) Then e.Handled = True
    End Sub

    Private Sub frmRESPOSTAS_AVALIACAO_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AjustaTela runs before ColocaQuestoes, so the date default and the button restriction
        ' are set before the question controls exist.
        AjustaTela()
        ColocaQuestoes()
    End Sub

    Private Sub btnDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA.Click
        ' Places the calendar just right of the date box, shifting it by pnlDADOS.Left because the
        ' date box lies inside that panel.
        mc.Left = mskDATA.Left + mskDATA.Width + pnlDADOS.Left
        mc.Top = mskDATA.Top

        ' Preselects the current date only when the text parses as a date. Otherwise the calendar
        ' keeps its own selection.
        If IsDate(mskDATA.Text) Then mc.SetDate(CDate(mskDATA.Text))

        mc.Visible = True
        mc.BringToFront()
    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        mc.Visible = False
    End Sub

    Private Sub btnINSTRUTOR_LIMPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINSTRUTOR_LIMPAR.Click
        txtINSTRUTOR.Clear()
        ' Clearing the Tag makes Concluir save the sheet with InstrutorID 0.
        txtINSTRUTOR.Tag = Nothing
    End Sub

    Private Sub btnINSTRUTOR_PROCURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINSTRUTOR_PROCURAR.Click
        ' A result of 0 or less means no person was chosen, and the current instructor is kept.
        Dim instrutor_id As Integer = AbrePessoasProcura(False, False, 0)

        If instrutor_id > 0 Then
            Dim objPessoas As New Academia.Pessoas(DLLSessao)
            txtINSTRUTOR.Text = objPessoas.RetornaNome(instrutor_id)
            txtINSTRUTOR.Tag = instrutor_id
        End If
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the first box whose text is not numeric, whether blank or not, or Nothing when there
    ''' are no questions.
    ''' </summary>
    Private Function PrimeiroTextBoxVazio() As secTEXT
        For Each flow As Control In pnlQUESTOES.Controls
            If TypeOf flow Is FlowLayoutPanel Then
                For Each txt As Control In flow.Controls
                    If Not IsNumeric(txt.Text) Then Return CType(txt, secTEXT)
                Next
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns False as soon as any box holds a number. With no question boxes at all, respondida
    ''' stays False, so the result is True and saving is blocked.
    ''' </summary>
    Private Function NenhumaQuestaoRespondida() As Boolean
        Dim respondida As Boolean

        For Each flow As Control In pnlQUESTOES.Controls
            If TypeOf flow Is FlowLayoutPanel Then
                For Each txt As Control In flow.Controls
                    respondida = IsNumeric(txt.Text)

                    If respondida Then Return False
                Next
            End If
        Next

        Return Not respondida
    End Function

    Private Function ConsisteDados() As Boolean

        If NenhumaQuestaoRespondida() Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha ao menos uma resposta"), MsgBoxStyle.Exclamation)

            ' When nothing is answered this is the first box. Focus is skipped when there are no
            ' boxes.
            Dim txt = PrimeiroTextBoxVazio()
            If txt IsNot Nothing Then txt.Focus()

            Return False
        End If

        Return True
    End Function

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If Not ConsisteDados() Then
            Exit Sub
        End If

        ' The password is asked only after the answers pass validation.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then Exit Sub

        Dim objAvaliacao As New Academia.FichaAvaliacao(DLLSessao)
        Dim stAvaliacao As New Academia.FichaAvaliacao.stFichaAvaliacao
        Dim stAvaliacaoResposta As New Academia.FichaAvaliacao.stFichaAvaliacaoResposta
        Dim strRETORNO As Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacao

        ' The parse result is ignored. On failure stAvaliacao.Data is left as DateTime.MinValue,
        ' and the date outcomes below are shown to the user.
        Date.TryParseExact(mskDATA.Text, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, Globalization.DateTimeStyles.None, stAvaliacao.Data)

        stAvaliacao.PessoaID = pessoa_id

        If txtINSTRUTOR.Tag Is Nothing Then
            stAvaliacao.InstrutorID = 0
        Else
            stAvaliacao.InstrutorID = CInt(txtINSTRUTOR.Tag)
        End If

        ' Inserts when no sheet id is known yet, otherwise updates the loaded sheet.
        If avaliacao_id = 0 Then
            strRETORNO = objAvaliacao.IncluirFichaAvaliacao(stAvaliacao)
        Else
            strRETORNO = objAvaliacao.AlterarFichaAvaliacao(avaliacao_id, stAvaliacao)
        End If


        ' Every outcome other than OK shows a message and leaves the form open, so the user can
        ' correct the input and retry.
        Select Case strRETORNO
            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacao.DataInvalida
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & _
                       DLLSessao.TraduzPalavra("Data") & "' " & _
                       DLLSessao.TraduzPalavra("corretamente").ToLower, _
                       MsgBoxStyle.Exclamation)
                mskDATA.Focus()
            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacao.DataVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & _
                       DLLSessao.TraduzPalavra("Data") & "' " & _
                       DLLSessao.TraduzPalavra("corretamente").ToLower, _
                       MsgBoxStyle.Exclamation)
                mskDATA.Focus()

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacao.DataJaExiste

                MsgBox(DLLSessao.TraduzPalavra("Já existe uma") & " '" & _
                    DLLSessao.TraduzPalavra("Ficha de Avaliação") & "' " & _
                   DLLSessao.TraduzPalavra("cadastrada nesta data para essa pessoa").ToLower, _
                    MsgBoxStyle.Exclamation)

                mskDATA.Focus()

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacao.PessoaVazia
                MsgBox(DLLSessao.TraduzPalavra("Seleciona uma") & " '" & _
                       DLLSessao.TraduzPalavra("Pessoa") & "' " & _
                       DLLSessao.TraduzPalavra("corretamente").ToLower, _
                       MsgBoxStyle.Exclamation)

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacao.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), _
                       MsgBoxStyle.Exclamation)

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacao.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), _
                       MsgBoxStyle.Exclamation)

            Case Academia.FichaAvaliacao.ResultadoGravacaoFichaAvaliacao.OK

                If avaliacao_id = 0 Then
                    ' The insert returns only a status, so the new sheet's id is looked up by its
                    ' date and person.
                    avaliacao_id = objAvaliacao.RetornaAvaliacaoID(stAvaliacao.Data, stAvaliacao.PessoaID)
                End If

                stAvaliacaoResposta.AvaliacaoID = avaliacao_id

                ' Answers are replaced as a whole. The old ones are deleted, then one row is
                ' inserted per question box, including unanswered ones saved with Resposta set to
                ' Nothing.
                objAvaliacao.ApagaRespostasAvaliacao(avaliacao_id)

                For Each flow As Control In pnlQUESTOES.Controls
                    If TypeOf flow Is FlowLayoutPanel Then
                        For Each txt As Control In flow.Controls
                            stAvaliacaoResposta.QuestaoID = CInt(txt.Tag)

                            If Not IsNumeric(txt.Text) Then
                                stAvaliacaoResposta.Resposta = Nothing
                            Else
                                ' IsNumeric and CDbl follow the current culture, which lets a
                                ' comma typed in the box act as the decimal separator.
                                stAvaliacaoResposta.Resposta = CDbl(txt.Text)
                            End If

                            objAvaliacao.InsereRespostaAvaliacao(stAvaliacaoResposta)
                        Next
                    End If
                Next


                ' The grid of frmRESPOSTAS_AVALIACAO is refreshed after this form closes, so the
                ' saved sheet shows up there.
                Me.Close()
                frmRESPOSTAS_AVALIACAO.AtualizaGrade()

        End Select
    End Sub
End Class
