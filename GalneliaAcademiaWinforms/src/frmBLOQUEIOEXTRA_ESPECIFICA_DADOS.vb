' Edits one extra block record for a person. The caller passes the person to InformaPessoa and,
' for an existing record, the record id to CarregaDados; if BLOQUEIO_id stays 0, saving inserts a
' new record. On load the form translates its captions and fills the equipment list and the type
' combo. The conclude button checks the password, validates the screen, packs it into a
' stuBLOQEXTRAS and inserts or updates through BloqueiosExtras, turning each result code into a
' translated message. The display message is kept as two 16-character lines joined into 32
' characters, and the chosen equipment as comma-separated ids.
Imports System.Data.SqlClient
Imports Stimulsoft.Report
Imports Galnelia.Comum.Funcoes
Imports Galnelia.Comum.Conexao
Imports Galnelia.Comum
Imports System.Collections.Generic
Imports System.Text

Public Class frmBLOQUEIOEXTRA_ESPECIFICA_DADOS
    ''' <summary>
    ''' Person the block belongs to. It is set only through InformaPessoa, written to PessoaID on
    ''' save and handed back to the list form after a successful save.
    ''' </summary>
    Dim pessoa_id As Integer
    ''' <summary>
    ''' Record being edited. 0 means conclude inserts; CarregaDados sets the loaded id so conclude
    ''' updates instead.
    ''' </summary>
    Dim BLOQUEIO_id As Integer = 0

    Public Sub InformaPessoa(id As Integer)
        Me.pessoa_id = id
    End Sub

    ''' <summary>
    ''' Relies on the Load handler having already filled the type combo and the equipment list,
    ''' because the type index and the equipment id matches below point into them.
    ''' </summary>
    Public Sub CarregaDados(id As Integer)
        Me.BLOQUEIO_id = id

        Dim objBloqExtra As Comum.BloqueiosExtras = New BloqueiosExtras(DLLSessao)

        Dim dadosBloqueio As BloqueiosExtras.stuBLOQEXTRAS = New BloqueiosExtras.stuBLOQEXTRAS
        objBloqExtra.LocalizarBloqueioExtra(id, dadosBloqueio)

        ' Tipo is used directly as the combo index (0 Período, 1 Vencimento, in the order
        ' EncheCombos adds them). Setting it fires cboTIPO_SelectedIndexChanged, which hides or
        ' shows the end fields.
        cboTIPO.SelectedIndex = dadosBloqueio.Tipo

        ' A Nothing date leaves the end date mask empty instead of showing the minimum date.
        If Not dadosBloqueio.DataFim.Equals(DBNull.Value) AndAlso _
            dadosBloqueio.DataFim <> Nothing Then
            mskDATA_FIM.Text = dadosBloqueio.DataFim.ToString("dd/MM/yyyy")
        End If

        If Not String.IsNullOrEmpty(dadosBloqueio.HoraFim) Then
            mskHORA_FIM.Text = dadosBloqueio.HoraFim.ToString
        End If

        If Not String.IsNullOrEmpty(dadosBloqueio.MsgDisplay) Then
            'Msg, caso seja menor que o tamanho de 16 que eu adimiti tratar, não deixar dar erro
            txtMSG_DISPLAY1.Text = dadosBloqueio.MsgDisplay.PadRight(32).Substring(0, 16).Trim
            txtMSG_DISPLAY2.Text = dadosBloqueio.MsgDisplay.PadRight(32).Substring(16, 16).Trim
        End If

        mskHORA_INI.Text = dadosBloqueio.HoraInicio
        mskDATA_INI.Text = dadosBloqueio.DataInicio.ToString("dd/MM/yyyy")
        txtOBS.Text = dadosBloqueio.Obs

        ' A Nothing equipment list is read as "all equipment"; otherwise it is a comma-separated
        ' id list as built by btnCONCLUIR_Click.
        If Not dadosBloqueio.Equipamentos Is Nothing Then
            Me.optSELECIONAR.Checked = True
            Dim linha() As String = dadosBloqueio.Equipamentos.ToString.Split(","c)

            ' Each row is selected in turn so SelectedValue yields its id. With "3,7", the rows
            ' with ids 3 and 7 get checked; stored ids that are absent from the list, for example
            ' because the user's restrictions filtered them out, match nothing and are skipped.
            For i As Integer = 0 To linha.Length - 1
                For a As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                    lstEQUIPAMENTOS.SelectedIndex = a
                    If lstEQUIPAMENTOS.SelectedValue.ToString = linha(i).ToString Then
                        lstEQUIPAMENTOS.SetItemChecked(a, True)
                    End If
                Next
            Next
        Else
            Me.optTODOS.Checked = True
        End If

        ' A block that belongs to a group cannot be saved or have its type changed from this form.
        If dadosBloqueio.GrupoBloqueioID <> 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Este bloqueio extra faz parte de um grupo de bloqueios extras, para alterar seus dados utilize o menu Cadastros, Bloqueios Extras", False, False), MsgBoxStyle.Information)
            Me.btnCONCLUIR.Enabled = False
            Me.cboTIPO.Enabled = False
        End If

        Dim rest As Comum.RestricoesCadastros = New RestricoesCadastros(DLLSessao)

        ' This runs after the group check, so either condition on its own leaves saving disabled.
        If rest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.BloqueiosExtras, RestricoesCadastros.TiposAcao.Alterar) Then btnCONCLUIR.Enabled = False

    End Sub

    Private Sub frmBLOQUEIOEXTRA_ESPECIFICA_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Translation and layout run before the combos are filled, and both run before any
    ''' CarregaDados call can use them.
    ''' </summary>
    Private Sub frmBLOQUEIOEXTRA_ESPECIFICA_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_tela()
        EncheCombos()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Tag set by btnDATA_INI_Click or btnDATA_FIM_Click decides which mask receives the picked
    ''' date. The calendar then hides itself.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Select Case mc.Tag.ToString
            Case "ini" : mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim" : mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        mc.Visible = False
    End Sub

    Private Sub Ajusta_tela()
        CentralizaObjeto(pnlCOLETORES, Me)
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' Appends the translated suffix to the designer caption, which TraduzTela has already
        ' translated.
        Me.Text = Me.Text + " " + DLLSessao.TraduzPalavra("Bloqueios Extras", False, False)

        ' Places lblSTATUS 8 pixels after Label1, whose width may have changed when it was
        ' translated.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8

        lblMSG_DISPLAY.Text = DLLSessao.TraduzPalavra("Msg. Display", False, False) & " (" & DLLSessao.TraduzPalavra("Linha", False, False) & "1)"
        lblMSG_DISPLAY2.Text = DLLSessao.TraduzPalavra("Msg. Display", False, False) & " (" & DLLSessao.TraduzPalavra("Linha", False, False) & "2)"

    End Sub

    Private Sub EncheCombos()
        Dim Cons As Comum.Consultas = New Comum.Consultas(DLLSessao)

        Dim Rest As String = New Comum.Usuarios(DLLSessao).RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)
        Dim Where As String
        ' The restriction text is appended right after "in", so it must already be a parenthesised
        ' id list. An empty string means no restriction, and every piece of equipment is listed.
        If Rest <> "" Then
            Where = " where id in " & Rest
        Else
            Where = ""
        End If

        Dim SQL As String = "select id, codigo + ' - ' + descricao as descricao from equipamentos" & Where & " order by codigo"
        ' id is the ValueMember so that SelectedValue yields the equipment id, which both loading
        ' and saving compare and store.
        lstEQUIPAMENTOS.DataSource = Cons.RetornaTabela(SQL, 0, False)
        lstEQUIPAMENTOS.DisplayMember = "descricao"
        lstEQUIPAMENTOS.ValueMember = "id"

        ' The order of these two adds defines the stored Tipo values: 0 for Período and 1 for
        ' Vencimento.
        Me.cboTIPO.Items.Add(DLLSessao.TraduzPalavra("Período", False, False))
        Me.cboTIPO.Items.Add(DLLSessao.TraduzPalavra("Vencimento", False, False))
        Me.cboTIPO.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Stops at the first failing check with a message and focus on the field. When it passes, both
    ''' display lines are left exactly 16 characters long.
    ''' </summary>
    Private Function ConsisteDados() As Boolean

        'Consiste a Data Inicial
        If Not IsDate(Me.mskDATA_INI.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data inicial corretamente", False, False), MsgBoxStyle.Exclamation)
            Me.mskDATA_INI.Focus()
            Return False
        End If

        'Consiste a Data Final
        If Me.mskDATA_FIM.Visible Then
            If Not IsDate(Me.mskDATA_FIM.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha a data final corretamente", False, False), MsgBoxStyle.Exclamation)
                Me.mskDATA_FIM.Focus()
                Return False
            Else
                ' For example, start 10/05/2024 and end 09/05/2024 is rejected. Equal dates pass.
                If CDate(mskDATA_INI.Text) > CDate(mskDATA_FIM.Text) Then
                    MsgBox(DLLSessao.TraduzPalavra("A data inicial não pode ser maior que a data final", False, False), MsgBoxStyle.Exclamation)
                    mskDATA_INI.Focus()
                    Return False
                End If
            End If
        End If

        'Consiste msg display
        If txtMSG_DISPLAY1.Text.Trim = "" And txtMSG_DISPLAY2.Text.Trim = "" Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha corretamente o campo Msg do Display", False, False), MsgBoxStyle.Exclamation)
            Me.txtMSG_DISPLAY1.Focus()
            Return False
        Else
            ' "ABC" becomes "ABC" followed by 13 spaces, and a 20-character text is cut to its
            ' first 16. This fixed width lets CarregaDados split the saved message at offset 16.
            If txtMSG_DISPLAY1.Text.Length < 16 Then
                txtMSG_DISPLAY1.Text = txtMSG_DISPLAY1.Text.PadRight(16, " "c)
            Else
                txtMSG_DISPLAY1.Text = txtMSG_DISPLAY1.Text.Substring(0, 16)
            End If

            If txtMSG_DISPLAY2.Text.Length < 16 Then
                txtMSG_DISPLAY2.Text = txtMSG_DISPLAY2.Text.PadRight(16, " "c)
            Else
                txtMSG_DISPLAY2.Text = txtMSG_DISPLAY2.Text.Substring(0, 16)
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' The order is password check, validation, building the record, insert or update, then mapping
    ''' the result. A failed password or validation returns before anything is saved.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        If Me.ConsisteDados = False Then
            Exit Sub
        End If

        Dim objBloqExtra As Comum.BloqueiosExtras = New BloqueiosExtras(DLLSessao)

        Dim dadosBloqueio As BloqueiosExtras.stuBLOQEXTRAS = New BloqueiosExtras.stuBLOQEXTRAS
        dadosBloqueio.PessoaID = Me.pessoa_id
        ' The combo index is stored as the block type byte.
        dadosBloqueio.Tipo = CByte(Me.cboTIPO.SelectedIndex)

        dadosBloqueio.MsgDisplay = Me.txtMSG_DISPLAY1.Text & Me.txtMSG_DISPLAY2.Text

        If IsDate(Me.mskDATA_INI.Text) Then
            dadosBloqueio.DataInicio = CDate(Me.mskDATA_INI.Text)
        Else
            dadosBloqueio.DataInicio = Nothing
        End If
        ' The end date is sent whenever the mask holds a valid date, even while it is hidden for
        ' type Vencimento; otherwise Nothing.
        If IsDate(Me.mskDATA_FIM.Text) Then
            dadosBloqueio.DataFim = CDate(Me.mskDATA_FIM.Text)
        Else
            dadosBloqueio.DataFim = Nothing
        End If

        dadosBloqueio.HoraInicio = mskHORA_INI.Text
        dadosBloqueio.HoraFim = mskHORA_FIM.Text
        ' Blocks saved from this form are never tied to a group.
        dadosBloqueio.GrupoBloqueioID = 0

        Dim equipamentos As StringBuilder = New StringBuilder

        ' With "all" chosen, Equipamentos is left unset, and CarregaDados reads that back as
        ' "all".
        If optSELECIONAR.Checked Then
            ' Each row is selected so SelectedValue gives its id. Each checked row appends "id,",
            ' and the trailing comma is dropped: ids 3 and 7 give "3,7". With no row checked, the
            ' result is an empty string, not Nothing.
            For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                lstEQUIPAMENTOS.SelectedIndex = i
                If (lstEQUIPAMENTOS.GetItemChecked(i)) Then
                    equipamentos.Append(lstEQUIPAMENTOS.SelectedValue.ToString())
                    equipamentos.Append(",")
                End If
            Next

            If equipamentos.Length > 0 Then
                equipamentos.Remove(equipamentos.Length - 1, 1)
            End If

            dadosBloqueio.Equipamentos = equipamentos.ToString()
        End If

        dadosBloqueio.Obs = txtOBS.Text

        Dim Ret As BloqueiosExtras.ResultadoGravacaoBloqueioExtra

        ' BLOQUEIO_id 0 means no record was loaded, so a new one is inserted.
        If Me.BLOQUEIO_id = 0 Then
            Ret = objBloqExtra.IncluirBloqueioExtra(dadosBloqueio)
        Else
            Ret = objBloqExtra.AlterarBloqueioExtra(Me.BLOQUEIO_id, dadosBloqueio)
        End If

        Dim Msg As String = ""
        ' Each listed result code builds a translated message and focuses the field concerned.
        Select Case Ret
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.DataFimVazia
                Msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Validade Fim", False, False)
                mskDATA_FIM.Focus()
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.DataInicioVazia
                Msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) + " " + DLLSessao.TraduzPalavra("Validade Início", False, False) + " " + DLLSessao.TraduzPalavra("corretamente", False, False)
                mskDATA_INI.Focus()
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.EquipamentosCaracsInvalidos
                Msg = DLLSessao.TraduzPalavra("O campo", False, False) + " " + "'" + DLLSessao.TraduzPalavra("Equipamentos", False, False) + "' " + DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False) + Chr(13) + MsgCaracteresInvalidos()
                ' Reopens the equipment panel so the list being focused is visible.
                pnlCOLETORES.Visible = True
                Me.lstEQUIPAMENTOS.Focus()
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.HoraFimCaracsInvalidos
                Msg = DLLSessao.TraduzPalavra("O campo", False, False) + "' " + DLLSessao.TraduzPalavra("Hora Fim", False, False) + "' " + DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False) + Chr(13) + MsgCaracteresInvalidos()
                mskHORA_FIM.Focus()
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.HoraFimVazia
                Msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) + " " + DLLSessao.TraduzPalavra("Hora Fim", False, False) + " " + DLLSessao.TraduzPalavra("corretamente", False, False)
                mskHORA_FIM.Focus()
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.HoraInicioCaracsInvalidos
                Msg = DLLSessao.TraduzPalavra("O campo", False, False) + "' " + DLLSessao.TraduzPalavra("Hora Início", False, False) + "' " + DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False) + Chr(13) + MsgCaracteresInvalidos()
                mskHORA_INI.Focus()
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.HoraInicioVazia
                Msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) + " " + DLLSessao.TraduzPalavra("Hora Início", False, False) + " " + DLLSessao.TraduzPalavra("corretamente", False, False)
                mskHORA_INI.Focus()
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.ObsVazia
                Msg = DLLSessao.TraduzPalavra("Preencha o campo", False, False) + " " + DLLSessao.TraduzPalavra("Motivo", False, False)
                txtOBS.Focus()
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.ObsCaracsInvalidos
                Msg = DLLSessao.TraduzPalavra("O campo", False, False) + "' " + DLLSessao.TraduzPalavra("Obs", False, False) + "' " + DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False) + Chr(13) + MsgCaracteresInvalidos()
                txtOBS.Focus()
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.PessoaIDVazio
                Msg = DLLSessao.TraduzPalavra("Registro não Encontrado", False, False)
            Case BloqueiosExtras.ResultadoGravacaoBloqueioExtra.UsuarioNaoEncontrado
                Msg = DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False)
        End Select

        If Ret <> BloqueiosExtras.ResultadoGravacaoBloqueioExtra.OK Then
            MsgBox(Msg, MsgBoxStyle.Exclamation)
        Else
            ' On success the list form receives the person again before this form closes.
            frmBLOQUEIOEXTRA_ESPECIFICA.InformaPessoa(Me.pessoa_id)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Switching to "all" disables the list and unchecks every row, so CarregaDados and saving
    ''' start from a clean selection.
    ''' </summary>
    Private Sub optSELECIONAR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSELECIONAR.CheckedChanged
        If optSELECIONAR.Checked Then
            lstEQUIPAMENTOS.Enabled = True
        Else
            lstEQUIPAMENTOS.Enabled = False
            For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                lstEQUIPAMENTOS.SetItemChecked(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only hides the panel; the checked rows are kept and read on save.
    ''' </summary>
    Private Sub btnCOLETORES_FECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOLETORES_FECHAR.Click
        pnlCOLETORES.Visible = False
    End Sub

    ''' <summary>
    ''' Same as the close button: the panel hides and the checks stay.
    ''' </summary>
    Private Sub btnCOLETOR_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOLETOR_OK.Click
        pnlCOLETORES.Visible = False
    End Sub

    Private Sub frmBLOQUEIOEXTRA_ESPECIFICA_DADOS_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.mskDATA_INI.Focus()
    End Sub

    ''' <summary>
    ''' Type 1 hides the end fields and moves the remaining boxes up to fixed positions, with each
    ''' label 8 pixels below its box (txtOBS at 194 puts lblOBS at 202). Any other type restores the
    ''' positions written here and shows the end fields again.
    ''' </summary>
    Private Sub cboTIPO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO.SelectedIndexChanged

        If cboTIPO.SelectedIndex = 1 Then
            lblDataInicio.Text = DLLSessao.TraduzPalavra("Data", False, False)
            lblHoraInicio.Text = DLLSessao.TraduzPalavra("Hora", False, False)

            lblHoraFim.Visible = False
            lblDataFim.Visible = False
            mskHORA_FIM.Visible = False
            mskDATA_FIM.Visible = False
            btnDATA_FIM.Visible = False

            mskHORA_INI.Location = New Point(mskHORA_INI.Location.X, 114)
            txtMSG_DISPLAY1.Location = New Point(txtMSG_DISPLAY1.Location.X, 140)
            txtMSG_DISPLAY2.Location = New Point(txtMSG_DISPLAY2.Location.X, 167)
            txtOBS.Location = New Point(txtOBS.Location.X, 194)

            lblHoraInicio.Location = New Point(lblHoraInicio.Location.X, mskHORA_INI.Location.Y + 8)
            lblMSG_DISPLAY.Location = New Point(lblMSG_DISPLAY.Location.X, txtMSG_DISPLAY1.Location.Y + 8)
            lblMSG_DISPLAY2.Location = New Point(lblMSG_DISPLAY2.Location.X, txtMSG_DISPLAY2.Location.Y + 8)
            lblOBS.Location = New Point(lblOBS.Location.X, txtOBS.Location.Y + 8)
        Else
            lblDataInicio.Text = DLLSessao.TraduzPalavra("Validade Início", False, False)
            lblHoraInicio.Text = DLLSessao.TraduzPalavra("Hora Início", False, False)

            mskHORA_INI.Location = New Point(157, 141)
            txtMSG_DISPLAY1.Location = New Point(157, 195)
            txtMSG_DISPLAY2.Location = New Point(157, 222)
            txtOBS.Location = New Point(157, 249)

            lblHoraInicio.Location = New Point(13, 149)
            lblMSG_DISPLAY.Location = New Point(13, 202)
            lblMSG_DISPLAY2.Location = New Point(13, 229)
            lblOBS.Location = New Point(13, 256)

            lblHoraFim.Visible = True
            lblDataFim.Visible = True
            mskHORA_FIM.Visible = True
            mskDATA_FIM.Visible = True
            btnDATA_FIM.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The shared calendar opens at a fixed x, level with this button inside Panel1. It starts on
    ''' the current start date when that date is valid, and the Tag routes the pick to the start
    ''' date.
    ''' </summary>
    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        mc.Left = 232
        mc.Top = Me.btnDATA_INI.Top + Panel1.Top
        If IsDate(mskDATA_INI.Text) Then
            mc.SetDate(CDate(mskDATA_INI.Text))
        End If
        mc.Visible = True
        mc.Tag = "ini"
    End Sub

    ''' <summary>
    ''' Same as for the start date, but the Tag "fim" routes the picked date to the end date mask.
    ''' </summary>
    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        mc.Left = 232
        mc.Top = Me.btnDATA_FIM.Top + Panel1.Top
        If IsDate(mskDATA_FIM.Text) Then
            mc.SetDate(CDate(mskDATA_FIM.Text))
        End If
        mc.Visible = True
        mc.Tag = "fim"
    End Sub

    Private Sub lnkEQUIPAMENTOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEQUIPAMENTOS.LinkClicked
        ' BringToFront keeps the panel above the controls it overlaps once it is shown.
        pnlCOLETORES.BringToFront()
        pnlCOLETORES.Visible = True
    End Sub
End Class
