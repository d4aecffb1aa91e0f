' Event handlers for a configuration form, kept in a partial class. Checkboxes and combos enable
' or disable the controls that depend on them, and clear those controls' values when they are
' switched off. Several handlers call other handlers directly so that the same cascade runs again.
' One MonthCalendar, mc, serves two date fields, and its Tag records which field the picked date
' goes to. The classification list edits rows of dtConfigTelasClassif directly through
' DataRowView. ConsisteDados checks the options and returns False at the first rule that fails,
' after showing a message and moving lstOPCOES to the related page.
Imports System.Drawing.Drawing2D
Imports Galnelia.Comum.Classes
Imports Galnelia.Comum

Partial Public Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables or disables the whole block of default person fields to match the checkbox. All
    ''' values are reset whichever way it is toggled, so re-checking always starts from blank
    ''' fields.
    ''' </summary>
    Private Sub chkPessoas_Padroes_CheckedChanged(sender As Object, e As EventArgs) Handles chkPessoas_Padroes.CheckedChanged
        Me.cboCLASSIF.Enabled = Me.chkPessoas_Padroes.Checked
        Me.cboEMPRESA.Enabled = Me.chkPessoas_Padroes.Checked
        Me.cboESTADO.Enabled = Me.chkPessoas_Padroes.Checked
        Me.cboHORARIO.Enabled = Me.chkPessoas_Padroes.Checked
        Me.btnM_HORA.Enabled = Me.chkPessoas_Padroes.Checked
        Me.cboNIVEL.Enabled = Me.chkPessoas_Padroes.Checked
        Me.btnM_NIVEL.Enabled = Me.chkPessoas_Padroes.Checked
        Me.mskDATA_INI.Enabled = Me.chkPessoas_Padroes.Checked
        Me.btnVALIDADE_INICIO.Enabled = Me.chkPessoas_Padroes.Checked
        Me.mskHORA_INI.Enabled = Me.chkPessoas_Padroes.Checked
        Me.mskDATA_FIM.Enabled = Me.chkPessoas_Padroes.Checked
        Me.btnVALIDADE_FIM.Enabled = Me.chkPessoas_Padroes.Checked
        Me.mskHORA_FIM.Enabled = Me.chkPessoas_Padroes.Checked
        Me.txtOBS.Enabled = Me.chkPessoas_Padroes.Checked
        Me.chkN_DIGITAL.Enabled = Me.chkPessoas_Padroes.Checked
        Me.chkMASTER.Enabled = Me.chkPessoas_Padroes.Checked
        Me.Label36.Enabled = Me.chkPessoas_Padroes.Checked
        Me.Label38.Enabled = Me.chkPessoas_Padroes.Checked
        Me.Label40.Enabled = Me.chkPessoas_Padroes.Checked
        Me.Label42.Enabled = Me.chkPessoas_Padroes.Checked
        Me.Label43.Enabled = Me.chkPessoas_Padroes.Checked
        Me.Label39.Enabled = Me.chkPessoas_Padroes.Checked
        Me.Label37.Enabled = Me.chkPessoas_Padroes.Checked
        Me.Label44.Enabled = Me.chkPessoas_Padroes.Checked
        Me.cboCLASSIF.SelectedIndex = -1
        Me.cboEMPRESA.SelectedIndex = -1
        Me.cboESTADO.SelectedIndex = -1
        Me.cboHORARIO.SelectedIndex = -1
        Me.cboNIVEL.SelectedIndex = -1
        Me.mskDATA_FIM.Clear()
        Me.mskDATA_INI.Clear()
        Me.mskHORA_FIM.Clear()
        Me.mskHORA_INI.Clear()
        Me.chkMASTER.Checked = False
        Me.chkN_DIGITAL.Checked = False
        Me.txtOBS.Text = ""
        ' cboESTADO is now at -1, so this runs the Else branch and disables cboHORARIO and
        ' cboNIVEL again, even though they were just enabled above. They stay locked until the
        ' first estado item is picked. The call is explicit because clearing an index that is
        ' already -1 raises no SelectedIndexChanged.
        Me.cboESTADO_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub btnM_HORA_Click(sender As Object, e As EventArgs) Handles btnM_HORA.Click
        ' Exits when nothing is selected and also when the first item is selected. Only items from
        ' index 1 open the detail dialog, unlike the nivel button, which accepts index 0.
        If Me.cboHORARIO.SelectedIndex <= 0 Then Exit Sub
        Dim frm As New frmMINI_HOR
        ' SelectedValue must convert to an integer through CInt, so the combo's value member is
        ' expected to be numeric.
        frm.Carrega_horario(CInt(Me.cboHORARIO.SelectedValue))
        frm.ShowDialog()
    End Sub

    Private Sub btnM_NIVEL_Click(sender As Object, e As EventArgs) Handles btnM_NIVEL.Click
        If Me.cboNIVEL.SelectedIndex = -1 Then Exit Sub
        Dim frm As New frmMINI_NIVEL
        frm.Carrega_nivel(CInt(Me.cboNIVEL.SelectedValue))
        frm.ShowDialog()
    End Sub

    Private Sub btnVALIDADE_INICIO_Click(sender As Object, e As EventArgs) Handles btnVALIDADE_INICIO.Click
        ' The one calendar is placed at fixed coordinates for both date buttons. Tag is set last
        ' so that DateSelected knows which masked box to fill.
        mc.Left = 212
        mc.Top = 157
        ' An existing valid date is pre-selected. Otherwise the calendar keeps whatever selection
        ' it had before.
        If IsDate(Me.mskDATA_INI.Text) = True Then mc.SetDate(CDate(Me.mskDATA_INI.Text))
        mc.Visible = True
        mc.Tag = "ini"
    End Sub

    Private Sub btnVALIDADE_FIM_Click(sender As Object, e As EventArgs) Handles btnVALIDADE_FIM.Click
        mc.Left = 212
        mc.Top = 157
        If IsDate(Me.mskDATA_FIM.Text) = True Then mc.SetDate(CDate(Me.mskDATA_FIM.Text))
        mc.Visible = True
        mc.Tag = "fim"
    End Sub

    ''' <summary>
    ''' Routes the picked date by the Tag set in the button handlers. The "/" in the format is
    ''' replaced by the current culture's date separator.
    ''' </summary>
    Private Sub mc_DateSelected(sender As Object, e As DateRangeEventArgs) Handles mc.DateSelected
        Dim Cod As String = mc.Tag.ToString()
        Select Case Cod
            Case "ini"
                Me.mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                Me.mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        mc.Visible = False
    End Sub

    ''' <summary>
    ''' Raises the calendar above sibling controls on every visibility change, so it is not hidden
    ''' behind panels.
    ''' </summary>
    Private Sub mc_VisibleChanged(sender As Object, e As EventArgs) Handles mc.VisibleChanged
        mc.BringToFront()
    End Sub

    ''' <summary>
    ''' Only the first estado item unlocks the horario controls. Any other index, including -1,
    ''' clears and locks both horario and nivel.
    ''' </summary>
    Private Sub cboESTADO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboESTADO.SelectedIndexChanged
        If Me.cboESTADO.SelectedIndex = 0 Then
            Me.cboHORARIO.Enabled = True
            Me.btnM_HORA.Enabled = True
            ' Changing estado does not raise the horario event, so this call re-evaluates nivel
            ' against the current horario selection.
            Call Me.cboHORARIO_SelectedIndexChanged(Nothing, Nothing)
        Else
            Me.cboHORARIO.SelectedIndex = -1
            Me.cboHORARIO.Enabled = False
            Me.btnM_HORA.Enabled = False
            Me.cboNIVEL.SelectedIndex = -1
            Me.cboNIVEL.Enabled = False
            Me.btnM_NIVEL.Enabled = False
        End If
    End Sub

    Private Sub cboHORARIO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHORARIO.SelectedIndexChanged
        ' Nivel is unlocked only when both combos sit on their first item. For example, estado 0
        ' with horario 1 still clears and disables nivel.
        If Me.cboHORARIO.SelectedIndex = 0 And Me.cboESTADO.SelectedIndex = 0 Then
            Me.cboNIVEL.Enabled = True
            Me.btnM_NIVEL.Enabled = True
        Else
            Me.cboNIVEL.SelectedIndex = -1
            Me.cboNIVEL.Enabled = False
            Me.btnM_NIVEL.Enabled = False
        End If
    End Sub

    Private Sub lnkINST_GER_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkINST_GER.LinkClicked
        ExecutarPrograma("InstGerNet.exe", "")
    End Sub

    Private Sub lnkREM_GER_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkREM_GER.LinkClicked
        ExecutarPrograma("RemGerNet.exe", "")
    End Sub

    Private Sub lnkGER_AGENTE_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkGER_AGENTE.LinkClicked
        ' The executable path is wrapped in quotes so that spaces in CaminhoApp survive.
        ' CaminhoApp is joined directly to the file name, so it must already end with a path
        ' separator.
        Process.Start("""" & DLLSessao.CaminhoApp & "AcademiaNetGerTarefas_Agente.exe""", "1")
    End Sub

    Private Sub btnMODELOS_Click(sender As Object, e As EventArgs) Handles btnMODELOS.Click
        Abre_Form(frmEQUIPAMENTOS_MODELOS)
    End Sub

    Private Sub btnINCLUIR_Click(sender As Object, e As EventArgs) Handles btnINCLUIR.Click
        ' Brings the inclusion panel to the front before showing it, so it covers the other
        ' controls.
        pnlINCLUIR_CLASSIF.BringToFront()
        pnlINCLUIR_CLASSIF.Visible = True
    End Sub

    Private Sub btnREMOVER_Click(sender As Object, e As EventArgs) Handles btnREMOVER.Click
        If lstCLASSIFICACOES.SelectedIndex < 0 Then Exit Sub
        ' Removes the row at the list's selected index, which relies on the list showing the
        ' table's rows in the same order as dtConfigTelasClassif.Rows.
        Me.dtConfigTelasClassif.Rows.RemoveAt(lstCLASSIFICACOES.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Loads the selected classification's stored colour and five filter flags into the editor
    ''' panel. The panel is shown only while an item is selected.
    ''' </summary>
    Private Sub lstCLASSIFICACOES_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCLASSIFICACOES.SelectedIndexChanged
        If lstCLASSIFICACOES.SelectedIndex > -1 Then
            Dim linha As DataRowView = lstCLASSIFICACOES.SelectedItem

            ' The colour is stored as a single ARGB integer, so FromArgb rebuilds the Color from
            ' that column.
            pnlCOR_FUNDO.BackColor = Color.FromArgb(linha("cor_fundo_tela"))
            ' Setting these Checked values raises the filter checkbox handlers, which write the
            ' same values back into this row.
            chkBLOQUEIA_FILTRO1.Checked = linha("bloqueia_filtro1")
            chkBLOQUEIA_FILTRO2.Checked = linha("bloqueia_filtro2")
            chkBLOQUEIA_FILTRO3.Checked = linha("bloqueia_filtro3")
            chkBLOQUEIA_FILTRO4.Checked = linha("bloqueia_filtro4")
            chkBLOQUEIA_FILTRO5.Checked = linha("bloqueia_filtro5")

            pnlCLASSIF_CONFIGS.Visible = True
        Else
            pnlCLASSIF_CONFIGS.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Updates the preview panel and writes the chosen colour back to the row as an ARGB integer. A
    ''' cancelled dialog leaves both unchanged.
    ''' </summary>
    Private Sub btnSEL_COR_FUNDO_Click(sender As Object, e As EventArgs) Handles btnSEL_COR_FUNDO.Click
        If lstCLASSIFICACOES.SelectedIndex < 0 Then Exit Sub

        Using dialog As New ColorDialog
            If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                pnlCOR_FUNDO.BackColor = dialog.Color

                Dim linha As DataRowView = lstCLASSIFICACOES.SelectedItem
                linha("cor_fundo_tela") = dialog.Color.ToArgb
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Each filter checkbox writes straight into its column of the selected row. With no selection
    ''' the click changes only the checkbox.
    ''' </summary>
    Private Sub chkBLOQUEIA_FILTRO1_CheckedChanged(sender As Object, e As EventArgs) Handles chkBLOQUEIA_FILTRO1.CheckedChanged
        If lstCLASSIFICACOES.SelectedIndex < 0 Then Exit Sub

        Dim linha As DataRowView = lstCLASSIFICACOES.SelectedItem
        linha("bloqueia_filtro1") = chkBLOQUEIA_FILTRO1.Checked
    End Sub

    ''' <summary>
    ''' Same pattern as filter 1, for column bloqueia_filtro2.
    ''' </summary>
    Private Sub chkBLOQUEIA_FILTRO2_CheckedChanged(sender As Object, e As EventArgs) Handles chkBLOQUEIA_FILTRO2.CheckedChanged
        If lstCLASSIFICACOES.SelectedIndex < 0 Then Exit Sub

        Dim linha As DataRowView = lstCLASSIFICACOES.SelectedItem
        linha("bloqueia_filtro2") = chkBLOQUEIA_FILTRO2.Checked
    End Sub

    ''' <summary>
    ''' Same pattern as filter 1, for column bloqueia_filtro3.
    ''' </summary>
    Private Sub chkBLOQUEIA_FILTRO3_CheckedChanged(sender As Object, e As EventArgs) Handles chkBLOQUEIA_FILTRO3.CheckedChanged
        If lstCLASSIFICACOES.SelectedIndex < 0 Then Exit Sub

        Dim linha As DataRowView = lstCLASSIFICACOES.SelectedItem
        linha("bloqueia_filtro3") = chkBLOQUEIA_FILTRO3.Checked
    End Sub

    ''' <summary>
    ''' Same pattern as filter 1, for column bloqueia_filtro4.
    ''' </summary>
    Private Sub chkBLOQUEIA_FILTRO4_CheckedChanged(sender As Object, e As EventArgs) Handles chkBLOQUEIA_FILTRO4.CheckedChanged
        If lstCLASSIFICACOES.SelectedIndex < 0 Then Exit Sub

        Dim linha As DataRowView = lstCLASSIFICACOES.SelectedItem
        linha("bloqueia_filtro4") = chkBLOQUEIA_FILTRO4.Checked
    End Sub

    ''' <summary>
    ''' Same pattern as filter 1, for column bloqueia_filtro5.
    ''' </summary>
    Private Sub chkBLOQUEIA_FILTRO5_CheckedChanged(sender As Object, e As EventArgs) Handles chkBLOQUEIA_FILTRO5.CheckedChanged
        If lstCLASSIFICACOES.SelectedIndex < 0 Then Exit Sub

        Dim linha As DataRowView = lstCLASSIFICACOES.SelectedItem
        linha("bloqueia_filtro5") = chkBLOQUEIA_FILTRO5.Checked
    End Sub

    Private Sub btnINCLUIR_CLASSIF_FECHAR_Click(sender As Object, e As EventArgs) Handles btnINCLUIR_CLASSIF_FECHAR.Click
        ' Hides the inclusion panel without adding anything.
        pnlINCLUIR_CLASSIF.Visible = False
    End Sub

    Private Sub btnINCLUIR_CLASSIF_OK_Click(sender As Object, e As EventArgs) Handles btnINCLUIR_CLASSIF_OK.Click
        ' Adds the chosen classification unless a list item already has the same classificacao_id.
        ' A duplicate shows a warning and leaves the panel open.
        If cboCLASSIFICACAO_INCLUIR.SelectedIndex > -1 Then
            For Each linha As DataRowView In lstCLASSIFICACOES.Items
                If CInt(linha("classificacao_id")) = CInt(cboCLASSIFICACAO_INCLUIR.SelectedValue) Then
                    MsgBox("Esta classificação já está selecionada", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next

            ' Values are given in column order: id, display text, the form's own BackColor as the
            ' default background, and all five filter flags off.
            dtConfigTelasClassif.Rows.Add(CInt(cboCLASSIFICACAO_INCLUIR.SelectedValue), cboCLASSIFICACAO_INCLUIR.Text, BackColor.ToArgb, False, False, False, False, False)
            ' Selects the last item, which assumes the new row is listed at the end, and then
            ' loads its values into the editor panel.
            lstCLASSIFICACOES.SelectedIndex = lstCLASSIFICACOES.Items.Count - 1
            lstCLASSIFICACOES_SelectedIndexChanged(Nothing, Nothing)
        End If

        ' Reached after a successful add, and also when no classification was chosen, so the panel
        ' always closes here.
        pnlINCLUIR_CLASSIF.Visible = False
    End Sub

    Private Sub lnkLIB_EQUIP_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkLIB_EQUIP.LinkClicked
        ' Asks for confirmation first. The link is disabled while MarcaComunicando runs so that it
        ' cannot be clicked again.
        If MsgBox("Este procedimento irá desbloquear equipamentos que atualmente estão sendo utilizado por outros usuários. Deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            lnkLIB_EQUIP.Enabled = False
            Try
                Dim tarefas As New Equipamentos(DLLSessao)
                tarefas.MarcaComunicando(0, False)
            Catch ex As Exception
                MsgBox("Houve um erro ao executar o comando de desbloqueio", MsgBoxStyle.Critical)
                GravaErro(ex)
            End Try
            lnkLIB_EQUIP.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Turning suggestions off also unchecks both sub-options. This fires their own handlers, which
    ''' clear dependent fields such as the digit count.
    ''' </summary>
    Private Sub chkHABILITAR_SUGESTAO_CheckedChanged(sender As Object, e As EventArgs) Handles chkHABILITAR_SUGESTAO.CheckedChanged
        Me.chkSUGESTAO_N_DIGITOS.Enabled = chkHABILITAR_SUGESTAO.Checked
        Me.chkSUGESTAO_COPIAR_N_FOLHA.Enabled = chkHABILITAR_SUGESTAO.Checked
        If chkHABILITAR_SUGESTAO.Checked = False Then
            chkSUGESTAO_N_DIGITOS.Checked = False
            chkSUGESTAO_COPIAR_N_FOLHA.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checking starts the digit count at "0" and focuses it for editing. Unchecking blanks it.
    ''' </summary>
    Private Sub chkSUGESTAO_N_DIGITOS_CheckedChanged(sender As Object, e As EventArgs) Handles chkSUGESTAO_N_DIGITOS.CheckedChanged
        Me.txtSUGESTAO_N_DIGITOS.Enabled = chkSUGESTAO_N_DIGITOS.Checked
        If chkSUGESTAO_N_DIGITOS.Checked = False Then
            Me.txtSUGESTAO_N_DIGITOS.Text = ""
        Else
            Me.txtSUGESTAO_N_DIGITOS.Text = "0"
            txtSUGESTAO_N_DIGITOS.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Any text that is not an integer reverts to "0". For example "abc" becomes "0", while "12"
    ''' and "-3" stay as typed.
    ''' </summary>
    Private Sub txtSUGESTAO_N_DIGITOS_LostFocus(sender As Object, e As EventArgs) Handles txtSUGESTAO_N_DIGITOS.LostFocus
        Dim i As Integer
        If Integer.TryParse(txtSUGESTAO_N_DIGITOS.Text, i) = False Then
            txtSUGESTAO_N_DIGITOS.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure. Each failure shows a message,
    ''' usually switches lstOPCOES to the matching page, and returns False.
    ''' </summary>
    Private Function ConsisteDados() As Boolean
        Dim i As Integer = 0

        'Porta SMTP
        If txtPORTA_SMTP.Text.Trim = "" OrElse Integer.TryParse(txtPORTA_SMTP.Text, i) = True Then
            'OK
        Else
            ' Reached only when the SMTP port is neither blank nor an integer. For example "587"
            ' or "" pass and "58a" fails, which opens page 6 and focuses the box.
            MsgBox("Digite corretamente a 'Porta SMTP'", MsgBoxStyle.Critical)
            lstOPCOES.SelectedIndex = 6
            txtPORTA_SMTP.Focus()
            Return False
        End If

        ' Rejects the automatic identifiers option together with suggestions. The message is built
        ' from separately translated fragments.
        If chkHABILITAR_SUGESTAO.Checked = True And chkIDENT_AUTO.Checked = True Then
            MsgBox(DLLSessao.TraduzPalavra("Não é possível utilizar as opções", False, False) & " '" & DLLSessao.TraduzPalavra("Cadastrar Nº Identificadores automaticamente", False, False) & "' " & DLLSessao.TraduzPalavra("e", False, False) & " '" & DLLSessao.TraduzPalavra("Habilitar sugestão de Nº Identificador", False, False) & "' " & DLLSessao.TraduzPalavra("pois em conjunto são conflitantes", False, False), MsgBoxStyle.Exclamation)
            lstOPCOES.SelectedIndex = 0
            Return False
        End If

        ' The days count is checked only while the warning option is on. A failure also opens the
        ' warning settings panel so that the box can be focused.
        If chkEXIBIR_AVISO_VENCIMENTO_ANTES.Checked = True AndAlso Integer.TryParse(txtAVISO_VENCIMENTO_ANTES_DIAS.Text, i) = False Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a quantidade de dias corretamente", False, False), MsgBoxStyle.Exclamation)
            lstOPCOES.SelectedIndex = 2
            lnkCONFIGURAR_AVISOS_VENCIMENTO_LinkClicked(Nothing, Nothing)
            txtAVISO_VENCIMENTO_ANTES_DIAS.Focus()
            Return False
        End If

        ' When visualisation is allowed, an equipment must be selected. No page switch happens for
        ' this check.
        If chkPERMITEVISUALIZAR.Checked = True And cboEQUIPAMENTOS.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione o equipamento corretamente", False, False), MsgBoxStyle.Exclamation)
            Return False
        End If

        ' With ticket printing on, "select" mode needs at least one checked equipment, and a
        ' printer is always required.
        If chkFICHA_IMPRIMIRACESSO.Checked = True Then

            If optFICHA_SELECIONAR.Checked = True And lstFICHA_EQUIPAMENTOS.CheckedItems.Count = 0 Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione o equipamento corretamente", False, False), MsgBoxStyle.Exclamation)
                Return False
            End If

            If cboIMPRESSORAS.SelectedIndex = -1 Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione a impressora corretamente", False, False), MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        ' Every check passed.
        Return True
    End Function

    Private Sub txtMENSAGEM_TextChanged(sender As Object, e As EventArgs) Handles txtMENSAGEM.TextChanged
        ' Any edit to the message shows the hint panel, and nothing here hides it again.
        Me.pnlDICA.Visible = True
    End Sub

    Private Sub chkPERMITEVISUALIZAR_CheckedChanged(sender As Object, e As EventArgs) Handles chkPERMITEVISUALIZAR.CheckedChanged
        ' The selection is cleared in both directions, so re-enabling starts with no equipment
        ' chosen.
        cboEQUIPAMENTOS.Enabled = chkPERMITEVISUALIZAR.Checked
        cboEQUIPAMENTOS.SelectedIndex = -1
    End Sub

    Private Sub lnkCONFIGURAR_AVISOS_VENCIMENTO_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCONFIGURAR_AVISOS_VENCIMENTO.LinkClicked
        ' Also called from ConsisteDados when the days count is invalid.
        pnlCONFIG_AVISOS_VENCIMENTO.Visible = True
        pnlCONFIG_AVISOS_VENCIMENTO.BringToFront()
    End Sub

    Private Sub btnAVISO_VENCIMENTO_FECHAR_Click(sender As Object, e As EventArgs) Handles btnAVISO_VENCIMENTO_FECHAR.Click
        pnlCONFIG_AVISOS_VENCIMENTO.Visible = False
    End Sub

    ''' <summary>
    ''' Turning the warning off clears the days and unchecks the specific-message option. That fires
    ''' its handler, which blanks and disables the message text.
    ''' </summary>
    Private Sub chkEXIBIR_AVISO_VENCIMENTO_ANTES_CheckedChanged(sender As Object, e As EventArgs) Handles chkEXIBIR_AVISO_VENCIMENTO_ANTES.CheckedChanged

        If chkEXIBIR_AVISO_VENCIMENTO_ANTES.Checked Then

            txtAVISO_VENCIMENTO_ANTES_DIAS.Enabled = True
            chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Enabled = True
        Else
            txtAVISO_VENCIMENTO_ANTES_DIAS.Enabled = False
            txtAVISO_VENCIMENTO_ANTES_DIAS.Text = ""

            chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Enabled = False
            chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Checked = False
        End If
    End Sub

    Private Sub chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA_CheckedChanged(sender As Object, e As EventArgs) Handles chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.CheckedChanged
        If chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Checked Then
            txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Enabled = True
        Else
            txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Enabled = False
            txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same cascade as the warning option above. Unchecking the specific-message option runs its
    ''' handler, which clears its text.
    ''' </summary>
    Private Sub chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA_CheckedChanged(sender As Object, e As EventArgs) Handles chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.CheckedChanged
        If chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.Checked Then
            chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Enabled = True
        Else
            chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Enabled = False
            chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Checked = False
        End If
    End Sub

    Private Sub chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA_CheckedChanged(sender As Object, e As EventArgs) Handles chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.CheckedChanged
        If chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Checked Then
            txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Enabled = True
        Else
            txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Enabled = False
            txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Leaving "select" mode locks the equipment list and its buttons, and unchecks every item
    ''' through the uncheck handler.
    ''' </summary>
    Private Sub optFICHA_SELECIONAR_CheckedChanged(sender As Object, e As EventArgs) Handles optFICHA_SELECIONAR.CheckedChanged
        If optFICHA_SELECIONAR.Checked = True Then
            lstFICHA_EQUIPAMENTOS.Enabled = True
            btnIMP_EQUIP_MARCAR.Enabled = True
            btnIMP_EQUIP_DESMARCAR.Enabled = True
        Else
            lstFICHA_EQUIPAMENTOS.Enabled = False
            btnIMP_EQUIP_MARCAR.Enabled = False
            btnIMP_EQUIP_DESMARCAR.Enabled = False
            btnIMP_EQUIP_DESMARCAR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub chkFICHA_IMPRIMIRACESSO_CheckedChanged(sender As Object, e As EventArgs) Handles chkFICHA_IMPRIMIRACESSO.CheckedChanged
        HabilitarDesabilitarComponentes(chkFICHA_IMPRIMIRACESSO.Checked)
    End Sub

    ''' <summary>
    ''' Enables or disables all ticket print options together. When enabling, the list's state is
    ''' left to optFICHA_SELECIONAR_CheckedChanged, so the list opens only in "select" mode.
    ''' </summary>
    Private Sub HabilitarDesabilitarComponentes(Valor As Boolean)

        optFICHA_SELECIONAR.Enabled = Valor
        optFICHA_TODOS.Enabled = Valor
        cboIMPRESSORAS.Enabled = Valor
        cboFICHA_IMPRESSAOACESSO.Enabled = Valor
        cboFICHA_SENTIDO.Enabled = Valor
        cboFICHA_TIPOIMPRESSAO.Enabled = Valor

        If Valor = False Then
            lstFICHA_EQUIPAMENTOS.Enabled = False
            btnIMP_EQUIP_MARCAR.Enabled = False
            btnIMP_EQUIP_DESMARCAR.Enabled = False
        Else
            optFICHA_SELECIONAR_CheckedChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnIMP_EQUIP_MARCAR_Click(sender As Object, e As EventArgs) Handles btnIMP_EQUIP_MARCAR.Click
        ' The loop bound is Count - 1, so an empty list runs no iterations.
        For Contador As Integer = 0 To Me.lstFICHA_EQUIPAMENTOS.Items.Count - 1
            lstFICHA_EQUIPAMENTOS.SetItemChecked(Contador, True)
        Next
    End Sub

    Private Sub btnIMP_EQUIP_DESMARCAR_Click(sender As Object, e As EventArgs) Handles btnIMP_EQUIP_DESMARCAR.Click
        For Contador As Integer = 0 To Me.lstFICHA_EQUIPAMENTOS.Items.Count - 1
            lstFICHA_EQUIPAMENTOS.SetItemChecked(Contador, False)
        Next
    End Sub

    Private Sub nudSECBIO_MINIMO_CAPTURAS_Leave(sender As Object, e As EventArgs) Handles nudSECBIO_MINIMO_CAPTURAS.Leave
        ' Controls(1) is treated as the control's editable text part. If the text was erased, both
        ' the shown text and Value are reset to 3, so that they agree.
        If nudSECBIO_MINIMO_CAPTURAS.Controls(1).Text = "" Then
            nudSECBIO_MINIMO_CAPTURAS.Controls(1).Text = "3"
            nudSECBIO_MINIMO_CAPTURAS.Value = 3
        End If
    End Sub

    Private Sub nudSECBIO_TOLERANCIA_Leave(sender As Object, e As EventArgs) Handles nudSECBIO_TOLERANCIA.Leave
        ' Same restore on leaving the control as above, with a default of 70.
        If nudSECBIO_TOLERANCIA.Controls(1).Text = "" Then
            nudSECBIO_TOLERANCIA.Controls(1).Text = "70"
            nudSECBIO_TOLERANCIA.Value = 70
        End If
    End Sub

End Class
