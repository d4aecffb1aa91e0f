' Provides a dialog for creating or editing an extra release for one person, with a validity
' period, hours, notes and an optional set of equipment. The caller passes the person through
' InformaPessoa and, to edit, passes the release id through CarregaDados. Load fills the equipment
' checklist, so CarregaDados can only tick saved equipment once that list is populated. pessoa_id
' and liberacao_id are shared between these calls and btnCONCLUIR_Click, which inserts when the id
' is 0 and updates otherwise. On success, the dialog tells frmLIBERACAOEXTRA_ESPECIFICA which
' person to show and then closes.
Imports Galnelia.Comum.LiberacoesExtras

Public Class frmLIBERACAOEXTRA_ESPECIFICA_DADOS

    ''' <summary>
    ''' Person the release belongs to; it is set only by InformaPessoa and is sent as PessoaID on
    ''' every save.
    ''' </summary>
    Private pessoa_id As Integer
    ''' <summary>
    ''' Zero means a new release; CarregaDados sets it to the loaded id, which turns the save into
    ''' an update.
    ''' </summary>
    Dim liberacao_id As Integer = 0

    Public Sub InformaPessoa(ByVal id As Integer)
        pessoa_id = id
    End Sub

    ''' <summary>
    ''' Fills the fields from the stored release and records its id for the later update.
    ''' </summary>
    Public Sub CarregaDados(ByVal id As Integer)

        liberacao_id = id

        Dim banco As New Comum.LiberacoesExtras(DLLSessao)
        Dim dados As New stuLIBEXTRA

        banco.LocalizarLiberacaoExtra(id, dados)

        mskDATA_INI.Text = dados.DataInicio.ToString("dd/MM/yyyy")
        mskDATA_FIM.Text = dados.DataFim.ToString("dd/MM/yyyy")
        mskHORA_INI.Text = dados.HoraInicio
        mskHORA_FIM.Text = dados.HoraFim
        txtOBS.Text = dados.Obs

        Dim listaEquipamentos() As String
        Dim i As Integer

        ' Stored equipment is a comma-separated list of equipment ids; when there is no list, the
        ' "all equipment" option is selected instead.
        If Not dados.Equipamentos Is Nothing Then

            optSELECIONAR.Checked = True

            listaEquipamentos = dados.Equipamentos.ToString.Split(","c)

            ' For each stored id, every list item is scanned. Each item is selected in turn
            ' because SelectedValue is the only way to read its id. For example, "3,7" ticks the
            ' items whose id is 3 or 7, and ids with no matching item are ignored.
            For i = 0 To listaEquipamentos.Length - 1
                Dim j As Integer
                For j = 0 To lstEQUIPAMENTOS.Items.Count - 1
                    lstEQUIPAMENTOS.SelectedIndex = j
                    If lstEQUIPAMENTOS.SelectedValue.ToString = listaEquipamentos(i).ToString Then
                        lstEQUIPAMENTOS.SetItemChecked(j, True)
                    End If
                Next
            Next

        Else
            optTODOS.Checked = True
        End If

        ' Releases that belong to a group are only informed here, because they are edited from the
        ' group screen.
        If dados.GrupoExtraID <> 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Esta liberação extra faz parte de um grupo de liberações extras, para alterar seus dados utilize o menu Cadastros, Liberações Extras"), MsgBoxStyle.Information)
            btnCONCLUIR.Enabled = False
        End If

        Dim rest As New Comum.RestricoesCadastros(DLLSessao)
        ' The button is enabled only for a release outside a group, when the user has no Alterar
        ' restriction on the LiberacoesExtras screen.
        btnCONCLUIR.Enabled = (dados.GrupoExtraID = 0) AndAlso Not rest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, Galnelia.Comum.RestricoesCadastros.TiposAcao.Alterar)

    End Sub

    Private Sub frmLIBERACAOEXTRA_ESPECIFICA_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmLIBERACAOEXTRA_ESPECIFICA_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_tela()
        EncheCombos()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Close()
    End Sub

    ''' <summary>
    ''' One calendar control serves both date fields. It is placed over the button, offset by Panel1
    ''' because the button's coordinates are relative to that panel. It starts on the field's
    ''' current date when that date is valid.
    ''' </summary>
    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        mc.Left = btnDATA_INI.Left + Panel1.Left
        mc.Top = btnDATA_INI.Top + Panel1.Top
        If IsDate(mskDATA_INI.Text) Then
            mc.SetDate(CDate(mskDATA_INI.Text))
        End If
        mc.Visible = True
        ' Tag records which field opened the calendar, so that DateSelected writes the chosen date
        ' back to the right field.
        mc.Tag = "ini"
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        mc.Left = btnDATA_FIM.Left + Panel1.Left
        mc.Top = btnDATA_FIM.Top + Panel1.Top
        If IsDate(mskDATA_FIM.Text) Then
            mc.SetDate(CDate(mskDATA_FIM.Text))
        End If
        mc.Visible = True
        mc.Tag = "fim"
    End Sub

    ''' <summary>
    ''' Writes the picked day in the same dd/MM/yyyy format used by CarregaDados, then hides the
    ''' calendar.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Select Case mc.Tag.ToString
            Case "ini"
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        mc.Visible = False
    End Sub

    Private Sub Ajusta_tela()
        CentralizaObjeto(pnlCOLETORES, Me)
        DLLSessao.TraduzTela(Me)
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Liberações Extras")
        ' Keeps the status label 8 pixels to the right of Label1, whatever width the translated
        ' text gives Label1.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
    End Sub

    ''' <summary>
    ''' Fills the equipment checklist, showing "codigo - descricao" in codigo order with the id as
    ''' the value, which is what the saved lists hold.
    ''' </summary>
    Private Sub EncheCombos()
        Dim filtro, restricoes_equipamentos As String

        Dim V As New Comum.Consultas(DLLSessao)
        Dim vUSU As New Comum.Usuarios(DLLSessao)

        restricoes_equipamentos = vUSU.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)

        ' The user's equipment restriction is placed straight after "in", so it must already be a
        ' parenthesised SQL list such as "(1,2)". A user with no restriction sees every piece of
        ' equipment.
        If restricoes_equipamentos <> "" Then
            filtro = " where id in " & restricoes_equipamentos
        Else
            filtro = ""
        End If

        filtro = "select id, codigo + ' - ' + descricao as descricao from equipamentos" & filtro & " order by codigo"
        lstEQUIPAMENTOS.DataSource = V.RetornaTabela(filtro, 0)
        lstEQUIPAMENTOS.DisplayMember = "descricao"
        lstEQUIPAMENTOS.ValueMember = "id"
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        Dim mensagem As String
        Dim dadosLib As stuLIBEXTRA
        Dim libEXTRA As Galnelia.Comum.LiberacoesExtras

        Dim i As Integer

        ' Saving stops without any message from this form when the Testa_Senha check returns
        ' False.
        If Testa_Senha(3) = False Then Exit Sub

        libEXTRA = New Galnelia.Comum.LiberacoesExtras(DLLSessao)

        dadosLib = New stuLIBEXTRA

        dadosLib.PessoaID = pessoa_id

        ' Text that is not a date is sent as Nothing, and the library's result code then decides
        ' which message the user sees.
        If IsDate(mskDATA_INI.Text) Then
            dadosLib.DataInicio = mskDATA_INI.Text
        Else
            dadosLib.DataInicio = Nothing
        End If

        If IsDate(mskDATA_FIM.Text) Then
            dadosLib.DataFim = mskDATA_FIM.Text
        Else
            dadosLib.DataFim = Nothing
        End If

        dadosLib.HoraInicio = mskHORA_INI.Text
        dadosLib.HoraFim = mskHORA_FIM.Text

        ' Releases saved from this form never carry a group.
        dadosLib.GrupoExtraID = Nothing

        Dim equipamentosSel As New System.Text.StringBuilder

        ' Equipment is sent only when "select" is chosen. Checked ids are joined with commas and
        ' the trailing comma is removed, so checking ids 3 and 7 gives "3,7,", which becomes
        ' "3,7". With "all" chosen, Equipamentos is left unset.
        If optSELECIONAR.Checked = True Then
            For i = 0 To lstEQUIPAMENTOS.Items.Count - 1
                lstEQUIPAMENTOS.SelectedIndex = i
                If lstEQUIPAMENTOS.GetItemChecked(i) = True Then
                    equipamentosSel.Append(lstEQUIPAMENTOS.SelectedValue.ToString)
                    equipamentosSel.Append(",")
                End If
            Next

            If equipamentosSel.Length > 0 Then
                equipamentosSel.Remove(equipamentosSel.Length - 1, 1)
            End If

            dadosLib.Equipamentos = equipamentosSel.ToString
        End If

        dadosLib.Obs = txtOBS.Text

        ' Resultado
        Dim resp As Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras

        ' The same record is used for both insert and update; only liberacao_id decides which call
        ' is made.
        If liberacao_id = 0 Then
            resp = libEXTRA.IncluirLiberacaoExtra(dadosLib)
        Else
            resp = libEXTRA.AlterarLiberacaoExtra(liberacao_id, dadosLib)
        End If

        mensagem = ""

        ' Each validation result gets a translated message and moves focus to the field at fault.
        ' An equipment error also reopens the equipment panel so the list can be seen.
        Select Case resp
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.DataInicioMaiorFinal
                mensagem = DLLSessao.TraduzPalavra("A data inicial não pode ser maior que a data final")
                mskDATA_FIM.Focus()
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.DataFimVazia
                mensagem = DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Validade Fim")
                mskDATA_FIM.Focus()
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.DataInicioVazia
                mensagem = DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Validade Início")
                mskDATA_INI.Focus()
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.EquipamentosCaracsInvalidos
                mensagem = DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Equipamentos") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCr & MsgCaracteresInvalidos()
                pnlCOLETORES.Visible = True
                lstEQUIPAMENTOS.Focus()
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.HoraFimCaracsInvalidos
                mensagem = DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Hora Fim") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCr & MsgCaracteresInvalidos()
                mskHORA_FIM.Focus()
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.HoraFimVazia
                mensagem = DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Hora Fim")
                mskHORA_FIM.Focus()
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.HoraInicioCaracsInvalidos
                mensagem = DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Hora Início") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCr & MsgCaracteresInvalidos()
                mskHORA_INI.Focus()
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.HoraInicioVazia
                mensagem = DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Hora Início")
                mskHORA_INI.Focus()
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.ObsCaracsInvalidos
                mensagem = DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Obs") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCr & MsgCaracteresInvalidos()
                txtOBS.Focus()
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.RegistroNaoEncontrado
                mensagem = DLLSessao.TraduzPalavra("Registro não Encontrado")
            Case Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.UsuarioNaoEncontrado
                mensagem = DLLSessao.TraduzPalavra("Usuário não Encontrado")
        End Select

        ' A non-OK result that has no case above shows an empty message box.
        If resp <> Galnelia.Comum.LiberacoesExtras.ResultadoGravacaoLibExtras.OK Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation)
        Else
            ' Passes the person back to the listing form, then closes this dialog.
            My.Forms.frmLIBERACAOEXTRA_ESPECIFICA.InformaPessoa(pessoa_id)
            Me.Close()
        End If

    End Sub

    Private Sub lnkEQUIPAMENTOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEQUIPAMENTOS.LinkClicked
        pnlCOLETORES.BringToFront()
        pnlCOLETORES.Visible = True
    End Sub

    ''' <summary>
    ''' Leaving "select" disables the list and clears every check, so switching to "all" discards
    ''' any earlier choice.
    ''' </summary>
    Private Sub optSELECIONAR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSELECIONAR.CheckedChanged
        Dim i As Integer
        If optSELECIONAR.Checked = True Then
            lstEQUIPAMENTOS.Enabled = True
        Else
            lstEQUIPAMENTOS.Enabled = False
            For i = 0 To lstEQUIPAMENTOS.Items.Count - 1
                lstEQUIPAMENTOS.SetItemChecked(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Both panel buttons only hide the panel; the ticks stay in place until the dialog is saved.
    ''' </summary>
    Private Sub btnCOLETORES_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOLETORES_FECHAR.Click
        pnlCOLETORES.Visible = False
    End Sub

    Private Sub btnCOLETOR_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOLETOR_OK.Click
        pnlCOLETORES.Visible = False
    End Sub

    ''' <summary>
    ''' Focus is set in Shown rather than Load, because a control cannot take focus before the form
    ''' is visible.
    ''' </summary>
    Private Sub frmLIBERACAOEXTRA_ESPECIFICA_DADOS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        mskDATA_INI.Focus()
    End Sub

End Class
