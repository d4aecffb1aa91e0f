' A Windows Forms dialog that creates or edits a message for one person, with an optional date,
' two 16-character text lines, an optional popup text and an optional set of equipment. Load fills
' the equipment list first. A caller may then pass an existing ID to CarregaDados, which fills the
' controls and matches equipment against the rows already loaded. The chosen person's ID travels
' in txtPESSOA.Tag between the search, clear and save handlers. Saving packs the controls into a
' stuMensagemEspecifica, inserts or updates it depending on mensagem_id, and turns the result code
' into a message box or, on OK, a refresh and close.
Imports Galnelia.Comum.MensagensEspecificas
Imports Galnelia.Comum.Usuarios

Public Class frmMENSAGENS_ESPECIFICAS_DADOS

    ''' <summary>
    ''' Zero means a new record; any other value makes btnCONCLUIR call AlterarMensagem with it.
    ''' </summary>
    Dim mensagem_id As Integer = 0

    Public Sub CarregaDados(ByVal ID As Integer)

        ' The ID is kept even when the lookup below fails, so a later save still goes to
        ' AlterarMensagem with it.
        mensagem_id = ID
        Dim objMsg As New Galnelia.Comum.MensagensEspecificas(DLLSessao)
        Dim stuMsg As New stuMensagemEspecifica
        If objMsg.LocalizarMensagem(mensagem_id, stuMsg) Then
            Dim pessoas As New Galnelia.Academia.Pessoas(DLLSessao)
            txtPESSOA.Text = pessoas.RetornaNome(stuMsg.PessoaID)
            txtPESSOA.Tag = stuMsg.PessoaID

            ' Date.MinValue is read as "no date" and leaves the mask blank.
            If stuMsg.Data > Date.MinValue Then
                mskDATA.Text = stuMsg.Data.ToString("dd/MM/yyyy")
            End If

            ' Stored text holds line one in characters 0-15 and line two from 16 on; shorter text is
            ' padded first.
            txtMENSAGEM1.Text = stuMsg.Mensagem.PadRight(16).Substring(0, 16)
            ' Example: a 20-character stored text "ABCDEFGHIJKLMNOPQRST" gives line one
            ' "ABCDEFGHIJKLMNOP" and line two "QRST"; a 10-character text gives a padded line one
            ' and an empty line two.
            txtMENSAGEM2.Text = stuMsg.Mensagem.PadRight(16).Substring(16)
            txtMENSAGEM_POPUP.Text = stuMsg.MensagemPopup
            If txtMENSAGEM_POPUP.Text.Length <> 0 Then
                chkUSA_POPUP.Checked = True
                ' The direct call enables the popup controls even when Checked was already True,
                ' because then the assignment raises no CheckedChanged.
                chkUSA_POPUP_CheckedChanged(Nothing, Nothing)
            End If

            ' Nothing leaves the equipment box unchecked; each stored ID is searched row by row,
            ' and IDs with no matching row are skipped.
            If Not stuMsg.Equipamentos Is Nothing Then
                chkEQUIPAMENTOS.Checked = True

                For Each idEquip As Integer In stuMsg.Equipamentos
                    For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                        If CInt(DirectCast(lstEQUIPAMENTOS.Items(i), System.Data.DataRowView).Item("id")) = idEquip Then
                            lstEQUIPAMENTOS.SetItemChecked(i, True)
                            Exit For
                        End If
                    Next
                Next
            End If

            lblSubtitulo.Text = DLLSessao.TraduzPalavra("Editar", False, False)

            txtMENSAGEM1.Focus()

            Dim rest As New Galnelia.Comum.RestricoesCadastros(DLLSessao)
            ' Save is disabled when the user has an Alter restriction on this screen; this check
            ' runs only for a record that was found.
            btnCONCLUIR.Enabled = Not rest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.MensagensEspecificas, Galnelia.Comum.RestricoesCadastros.TiposAcao.Alterar)
        End If

    End Sub

    Private Sub frmMENSAGENS_ESPECIFICAS_DADOS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmMENSAGENS_ESPECIFICAS_DADOS_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        AjustaTela()
        EncheCombos()
    End Sub

#Region "Configuração Inicial"
    Private Sub AjustaTela()
        Me.Location = New Point(110, 30)

        Me.Text += " " + DLLSessao.TraduzPalavra("Mensagens Específicas", False, False)

        CentralizaObjeto(pnlEQUIPAMENTOS, Me)
    End Sub

    Private Sub EncheCombos()
        Dim consulta As New Galnelia.Comum.Consultas(DLLSessao)

        ' Each row carries "id" and a combined "codigo - descricao" text; the "id" column is read
        ' back through DataRowView when loading and saving.
        lstEQUIPAMENTOS.DataSource = consulta.RetornaTabela("select id, codigo + ' - ' + descricao as descricao from equipamentos order by codigo", 0, False)
        lstEQUIPAMENTOS.DisplayMember = "descricao"
        lstEQUIPAMENTOS.ValueMember = "id"

    End Sub
#End Region

#Region "Pessoa"

    Private Sub btnCANCELAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCANCELAR.Click
        Close()
    End Sub

    Private Sub btnPROCURA_Click(sender As System.Object, e As System.EventArgs) Handles btnPROCURA.Click
        Dim idPessoa As Integer = AbrePessoasProcura(False, False, 0)
        ' Zero or less is taken as no choice and keeps the current person.
        If idPessoa > 0 Then
            Dim pessoas As New Galnelia.Academia.Pessoas(DLLSessao)
            txtPESSOA.Text = pessoas.RetornaNome(idPessoa)
            txtPESSOA.Tag = idPessoa
        End If
    End Sub

    Private Sub btnLIMPAR_Click(sender As System.Object, e As System.EventArgs) Handles btnLIMPAR.Click
        txtPESSOA.Text = ""
        ' With Tag at Nothing the save leaves PessoaID at its default.
        txtPESSOA.Tag = Nothing
    End Sub

#End Region

#Region "Data"

    Private Sub btnDATA_Click(sender As System.Object, e As System.EventArgs) Handles btnDATA.Click

        mc.Left = 204
        mc.Top = 138

        ' The calendar opens on the typed date only when it parses; otherwise it keeps its own
        ' selection.
        If IsDate(mskDATA.Text) Then
            mc.SetDate(CDate(mskDATA.Text))
        End If
        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub mc_DateSelected(sender As Object, e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' Only the start of the selected range is used, and the calendar hides after a pick.
        mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        mc.Visible = False
    End Sub

#End Region

    Private Sub btnCONCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnCONCLUIR.Click

        ' A failed password check aborts silently, with nothing saved.
        If Not Testa_Senha(TipoSenha.Cadastro) Then
            Exit Sub
        End If

        Dim objMsg As New Galnelia.Comum.MensagensEspecificas(DLLSessao)
        Dim stuMsg As New stuMensagemEspecifica
        If txtPESSOA.Tag IsNot Nothing Then
            stuMsg.PessoaID = CInt(txtPESSOA.Tag)
        End If

        ' A blank or unparsable mask leaves Data at its default.
        If IsDate(mskDATA.Text) Then
            stuMsg.Data = CDate(mskDATA.Text)
        End If

        ' Each line is padded to at least 16 characters and never cut, so "HELLO" plus an empty
        ' line gives 32 characters. CarregaDados splits at a fixed 16, so a line one longer than
        ' 16 comes back partly in line two.
        stuMsg.Mensagem = txtMENSAGEM1.Text.PadRight(16, " "c) + txtMENSAGEM2.Text.PadRight(16, " "c)
        stuMsg.MensagemPopup = txtMENSAGEM_POPUP.Text

        Dim lstIdEquip As New List(Of Integer)
        For Each etmTMP As DataRowView In lstEQUIPAMENTOS.CheckedItems
            lstIdEquip.Add(CInt(etmTMP.Item("id")))
        Next

        ' With nothing checked this is an empty list, not Nothing.
        stuMsg.Equipamentos = lstIdEquip

        Dim Res As ResultadoGravacaoMensagem
        If mensagem_id = 0 Then
            Res = objMsg.IncluirMensagem(stuMsg)
        Else
            Res = objMsg.AlterarMensagem(mensagem_id, stuMsg)
        End If

        ' Any result not listed here shows nothing and leaves the dialog open.
        Select Case Res
            Case ResultadoGravacaoMensagem.MensagemCaracsInvalidos
                MsgBox("O campo mensagem contém caracteres inválidos", MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoMensagem.MensagemPopupCaracsInvalidos
                MsgBox("O campo mensagem popup contém caracteres inválidos", MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoMensagem.MensagemVazia
                MsgBox("Você deve preencher a mensagem", MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoMensagem.PessoaIDVazio
                MsgBox("Você deve selecionar uma pessoa", MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoMensagem.RegistroNaoEncontrado
                MsgBox("Registro não encontrado", MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoMensagem.UsuarioNaoEncontrado
                MsgBox("Usuário não encontrado", MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoMensagem.OK
                ' Refreshes the default instance of the list form before this dialog closes.
                My.Forms.frmMENSAGENS_ESPECIFICAS.AtualizaGrade()
                Close()
        End Select
    End Sub

    Private Sub btnMARCAR_Click(sender As System.Object, e As System.EventArgs) Handles btnMARCAR.Click
        Marcar(True)
    End Sub

    Private Sub btnDESMARCAR_Click(sender As System.Object, e As System.EventArgs) Handles btnDESMARCAR.Click
        Marcar(False)
    End Sub

    ''' <summary>
    ''' Sets the same check state on every row; both buttons and the equipment checkbox use it.
    ''' </summary>
    Private Sub Marcar(ByVal Marcado As Boolean)
        For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
            lstEQUIPAMENTOS.SetItemChecked(i, Marcado)
        Next

    End Sub

    Private Sub btnEQUIPS_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnEQUIPS_FECHAR.Click
        pnlEQUIPAMENTOS.Visible = False
    End Sub

    Private Sub lnkEQUIPAMENTOS_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEQUIPAMENTOS.LinkClicked
        pnlEQUIPAMENTOS.BringToFront()
        pnlEQUIPAMENTOS.Visible = True
    End Sub

    Private Sub chkEQUIPAMENTOS_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEQUIPAMENTOS.CheckedChanged
        lstEQUIPAMENTOS.Enabled = chkEQUIPAMENTOS.Checked
        btnDESMARCAR.Enabled = chkEQUIPAMENTOS.Checked
        btnMARCAR.Enabled = chkEQUIPAMENTOS.Checked

        ' Unticking clears every row, so the next save sends an empty equipment list.
        If Not chkEQUIPAMENTOS.Checked Then
            Marcar(False)
        End If
    End Sub

    Private Sub chkUSA_POPUP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUSA_POPUP.CheckedChanged
        Label2.Enabled = chkUSA_POPUP.Checked
        txtMENSAGEM_POPUP.Enabled = chkUSA_POPUP.Checked
        If Not chkUSA_POPUP.Checked Then
            ' The text is erased so a save stores no popup; CarregaDados ticks this box only when
            ' the stored popup is non-empty.
            txtMENSAGEM_POPUP.Text = ""
        End If
    End Sub
End Class
